/*
 * Event data carrying the key that was looked up, set through the constructor or the property.
 */
using System;

namespace Prinevia.Common.ViewModel
{
    public class DataNotFoundEventArgs : EventArgs
    {

        public object Key { get; set; }

        public DataNotFoundEventArgs() : base()
        {
        }

        public DataNotFoundEventArgs(object key)
            : base()
        {
            Key = key;
        }
    }
}
