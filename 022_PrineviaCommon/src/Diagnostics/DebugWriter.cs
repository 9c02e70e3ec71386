/*
 * A single shared LogWriter instance, created lazily by Instance, that sends each message to the
 * Debug output.
 */
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;

namespace Prinevia.Common.Diagnostics
{
    public class DebugWriter : LogWriter
    {
        private static DebugWriter _instance;

        /// <summary>
        /// Private constructor for the singleton
        /// </summary>
        protected DebugWriter()
        {
        }

        /// <summary>
        /// Singleton's accessor
        /// </summary>
        public static DebugWriter Instance
        {
            get {
                if (_instance == null)
                    _instance = new DebugWriter();
                return _instance;
            }
        }

        [SuppressMessage("Style", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        public override void WriteLine(string format, params object[] args)
        {
            // Message formats the text and prefixes either a timestamp or, with LogTimeInterval,
            // the milliseconds since the previous write; Debug.WriteLine only has effect in builds
            // with DEBUG defined.
            Debug.WriteLine(Message(format, args));
        }
    }
}
