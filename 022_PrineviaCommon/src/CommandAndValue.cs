/*
 * Holds a command string paired with one parameter string.
 */
namespace Prinevia.Common
{
    public class CommandAndValue
    {
        public string Command { get; set; }

        public string Parameter { get; set; }
    }
}
