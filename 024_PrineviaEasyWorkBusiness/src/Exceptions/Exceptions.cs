/*
 * Declares three exception types that add no members of their own. Each forwards either a message,
 * or a message plus a causing exception, to the base constructor, so callers can catch failures by
 * type.
 */
using System;

namespace Prinevia.EasyWork.Business.Exceptions
{
    public class BpmBepalingException: Exception
    {
        public BpmBepalingException(string message)
            : base(message)
        {
        }

        /// <summary>
        /// Pass the caught exception here when rethrowing, so it stays reachable through
        /// InnerException.
        /// </summary>
        public BpmBepalingException(string message, Exception innerException)
            : base (message, innerException)
        {
        }
    }

    public class LeverancierException: Exception
    {
        public LeverancierException(string message)
            : base(message)
        {
        }

        public LeverancierException(string message, Exception innerException)
            : base (message, innerException)
        {
        }
    }

    public class KlantException: Exception
    {
        public KlantException(string message)
            : base(message)
        {
        }

        public KlantException(string message, Exception innerException)
            : base (message, innerException)
        {
        }
    }
}
