/*
 * Adds a ForEach extension that runs an action on every element of any sequence, in enumeration
 * order.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;

namespace Prinevia.Common.Extensions
{
    public static class EnumerableFunctions
    {
        /// <summary>
        /// Shorthand like this :
        /// myErrors.ForEach(Server.Expect400);
        /// </summary>
        [SuppressMessage("Style", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        public static void ForEach<T>(this IEnumerable<T> source, Action<T> action)
        {
            // Both arguments are checked before enumeration starts, so a null throws even for an
            // empty sequence.
            if (source == null) throw new ArgumentNullException("source");
            if (action == null) throw new ArgumentNullException("action");

            foreach (var next in source)
            {
                action(next);
            }
        }
    }
}
