/*
 * Writes each timing item to the console as time elapsed since a fixed start tick, indented two
 * spaces per depth. It skips null items, items flagged DontWrite and items at or beyond the depth
 * limit.
 */
using System;

namespace Prinevia.Common.Timing
{
    public class ConsoleWriter : ITimingWriter
    {
        private long _timeStampStart;
        private int _maxDepth = 0;

        public ConsoleWriter(long timeStampStart, int maxDepth)
        {
            _maxDepth = maxDepth;
            _timeStampStart = timeStampStart;
        }

        public void Write(TimingItem timingItem)
        {
            if (timingItem!=null && ! timingItem.DontWrite)
            {
                int depth = timingItem.Depth;
                // A maxDepth of 0 means no limit; with maxDepth 2, depths 0 and 1 print and depth
                // 2 does not.
                if (_maxDepth == 0 || depth < _maxDepth)
                {
                    // Ticks are 100 ns units, so a difference of 15,000,000 ticks prints as
                    // 00:00:01.500.
                    TimeSpan t = new TimeSpan(timingItem.TimeStamp - _timeStampStart);
                    Console.WriteLine(String.Format("{0:hh\\:mm\\:ss\\.fff} : {1}{2}", t, new String(' ', depth * 2), timingItem.Description));
                }
            }
        }
    }
}
