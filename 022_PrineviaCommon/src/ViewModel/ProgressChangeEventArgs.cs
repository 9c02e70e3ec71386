using System;

namespace Prinevia.Common.ViewModel
{
    public class ProgressChangeEventArgs : EventArgs
    {
        /// <summary>
        /// MinValue.
        /// </summary>
        public int MinValue { get; set; }

        /// <summary>
        /// MaxValue.
        /// </summary>
        public int MaxValue { get; set; }

        /// <summary>
        /// Value.
        /// </summary>
        public int Value { get; set; }

        /// <summary>
        /// Message.
        /// </summary>
        public string Message { get; set; }

        /// <summary>
        /// Started.
        /// </summary>
        public bool Started { get; set; }

        /// <summary>
        /// Ended.
        /// </summary>
        public bool Ended { get; set; }

        public ProgressChangeEventArgs()
            : base()
        {
            Started = false;
            Ended = false;
        }

    }
}
