/*
 * A single shared LogWriter instance, created lazily by Instance, whose WriteLine discards every
 * message.
 */
namespace Prinevia.Common.Diagnostics
{
    public class DatabaseWriter : LogWriter
    {
        private static DatabaseWriter _instance;

        /// <summary>
        /// Private constructor for the singleton
        /// </summary>
        protected DatabaseWriter()
        {
        }

        /// <summary>
        /// Singleton's accessor
        /// </summary>
        public static DatabaseWriter Instance
        {
            get {
                if (_instance == null)
                    _instance = new DatabaseWriter();
                return _instance;
            }
        }

        /// <summary>
        /// Empty body: calls through this writer, including WriteLineWithCaller, produce no output
        /// and do not update the last-write time used by LogTimeInterval.
        /// </summary>
        public override void WriteLine(string format, params object[] args)
        {
        }
    }
}
