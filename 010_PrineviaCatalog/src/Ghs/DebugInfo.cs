/*
 * Holds a total duration plus named per-step durations, as doubles.
 */
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class DebugInfo
    {
        public double TotalDuration { get; set; }
        public Dictionary<string, double> Durations { get; set; }
    }
}
