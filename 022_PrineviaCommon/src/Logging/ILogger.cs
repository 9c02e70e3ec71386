/*
 * Minimal logging contract that takes one message string per call.
 */
namespace Prinevia.Common.Logging
{
    public interface ILogger
    {
        void Log(string message);
    }
}
