using System;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Linq;

namespace Prinevia.Common.Diagnostics
{
    /// <summary>
    /// Base class for loggers
    /// </summary>
    /// <remarks>
    /// DebugWriter.Instance.LogTimeInterval = true;
    /// DebugWriter.Instance.WriteLine("Logger demo Test message");
    /// DebugWriter.Instance.WriteLine("Logger demo Second message");
    /// System.Threading.Thread.Sleep(123);
    /// DebugWriter.Instance.WriteLine("Logger demo Delayed message");
    /// </remarks>
    public abstract class LogWriter
    {
        /// <summary>
        /// Write a message to the log.
        /// The format string and arguments will be translated to a message.
        /// </summary>
        public abstract void WriteLine(string format, params object[] args);

        public bool LogTimeInterval { get; set; }

        protected string Message(string format, params object[] args)
        {
            // Runs String.Format even with no args, so a literal brace in format throws
            // FormatException.
            string message = String.Format(format, args);

            if (LogTimeInterval) {
                // The time since the previous message or SetLastWrite, e.g. "123.45ms text".
                TimeSpan diff = (DateTime.Now - _lastWrite);
                message = String.Format("{0:f2}ms {1}", diff.TotalMilliseconds, message);
            } else {
                // hh is the 12-hour clock with no AM/PM marker, so morning and afternoon times
                // look the same.
                message = String.Format("{0:dd-MM-yyyy hh:mm:ss fff} {1}", DateTime.Now, message);
            }

            // Set after every message, so the next interval is measured from this write.
            _lastWrite = DateTime.Now;

            return message;
        }

        /// <summary>
        /// Write a message to the log, including information about the caller that requested logging
        /// </summary>
        /// <param name="format">Message body with format tokens</param>
        /// <param name="args">Format tokens</param>
        public void WriteLineWithCaller(string format, params object[] args)
        {
            string message = String.Format(format, args);
            // Skips two frames to reach the code that called WriteLineWithCaller.
            string caller = String.Format("{0} from {1}", message, GetCallingMethod(2));
            // The message is already formatted, so it goes to WriteLine as an argument and is
            // not formatted a second time.
            WriteLine("{0}", caller);
        }

        /// <summary>
        /// Registreer de huidige tijd als de tijd van de laatste schrijfactie. 
        /// </summary>
        /// <remark>
        /// Alle volgende Write acties zullen LogTimeInterval correct kunnen berekenen
        /// </remark>
        public void SetLastWrite()
        {
            _lastWrite = DateTime.Now;
        }

        public void SetLastWrite(DateTime lastWrite)
        {
            _lastWrite = lastWrite;
        }

        protected string GetCallingMethod(int skipFrames)
        {
            // Builds two StackFrames from the same depth. A depth past the top of the stack gives
            // a null method and a NullReferenceException.
            string method = new StackFrame(skipFrames).GetMethod().Name;
            string declaringType = new StackFrame(skipFrames).GetMethod().DeclaringType.FullName;
            return string.Format("{0} in {1}", method, declaringType);
        }


        /// <summary>
        /// Starts at the time of construction, so the first interval is measured from when the
        /// writer was made.
        /// </summary>
        protected DateTime _lastWrite = DateTime.Now;
    }
}
