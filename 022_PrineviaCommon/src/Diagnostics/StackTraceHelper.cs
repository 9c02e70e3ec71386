/*
 * Keeps an exception and builds a StackTrace from it on request, asking for file and line
 * information where available.
 */
using System;
using System.Diagnostics;

namespace Prinevia.Common.Diagnostics
{
    public class StackTraceHelper
    {
        private Exception Ex;

        public StackTraceHelper(Exception ex)
        {
            Ex = ex;
        }

        public StackTrace GetStackTrace()
        {
            return new StackTrace(Ex, true);
        }

        
    }
}
