/*
 * Event data pairing a WarningType with message text; the parameterless constructor leaves Type at
 * its default and Message null.
 */
using System;
using Prinevia.Common.ViewModel;

namespace Prinevia.Common
{
    public class WarningEventArgs : EventArgs
    {
        public WarningType Type { get; set; }
        public string Message { get; set; }

        public WarningEventArgs() : base()
        { }

        public WarningEventArgs(WarningType type, string message) :this()
        {
            this.Type = type;
            this.Message = message;
        }
    }
}
