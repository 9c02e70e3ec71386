/*
 * Records a tree of timed steps. Each TimingObject holds an ordered list of TimingItems at one
 * depth, and any item may own a nested TimingObject. Adding an item closes the previous item's
 * open duration, then passes the new item to the attached writer, which also writes the item's
 * sub-timing. GetSubTiming opens a child level and Finish closes it, handing back the level to
 * continue with. Initialize rebuilds parent links and depths and can shift every timestamp when a
 * tree is imported. Warnings and flattening walk the tree depth first.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Prinevia.Common.Timing
{
    public class TimingObject
    {
        internal ITimingWriter _writer;
        internal TimingItem _parent;

        public List<TimingItem> Timings { get; set; }

        /// <summary>
        /// Collects the descriptions of warning-flagged items from every level, in depth-first
        /// order.
        /// </summary>
        public List<String> Warnings { get => this._flatTimings.Where(t => t.Warning).Select(t => t.Description).ToList(); }

        /// <summary>
        /// Recomputed on each access; nothing is cached.
        /// </summary>
        private List<TimingItem> _flatTimings { get => GetFlatTimings();  }

        public int Depth { get; set; } = 0;

        public TimingObject()
        {
            Timings = new List<TimingItem>();
        }

        public TimingObject(String firstTiming, ITimingWriter writer = null, int depth = 0)
        {
            AttachWriter(writer);
            Timings = new List<TimingItem>();
            this.Depth = depth;
            if (!String.IsNullOrEmpty(firstTiming))
                this.AddTiming(firstTiming);
        }

        public static TimingObject GetSubTiming(TimingObject timingObject, String description)
        {
            // With a null parent, a standalone root at depth 0 without a writer is returned, so
            // callers can time a block whether or not a parent exists.
            return timingObject?.AddSubTiming(description) ?? new TimingObject(description, null, 0);
        }

        public static TimingObject FromTimingObject(TimingObject timingObject, String description = null)
        {
            if (timingObject == null)
                timingObject = new TimingObject();
            timingObject.AttachWriter(timingObject._writer);
            // Default arguments detach the object from any parent, renumber depths from 0 and fill
            // open durations without moving timestamps.
            timingObject.Initialize();
            if (!String.IsNullOrWhiteSpace(description))
                timingObject.AddTiming(description);
            return timingObject;
        }

        /// <summary>
        /// With text, this adds a new item, which also closes the previous one; without text, it
        /// only closes the last item and returns it, or null.
        /// </summary>
        public TimingItem Split(string newTiming = null, bool warning = false)
        {
            if (!String.IsNullOrEmpty(newTiming))
                return AddTiming(newTiming, warning);
            else
                return SetDurationOfLastTiming(DateTime.Now.Ticks);
        }


        public TimingObject Finish(string lastTiming = null, bool warning = false)
        {
            Split(lastTiming, warning);
            // The owning item's duration is filled only if still open; with no parent, the
            // comparison is false and nothing happens.
            if (_parent?.Duration == 0)
                _parent.Duration = DateTime.Now.Ticks - _parent.TimeStamp;


            // An empty level is unlinked from its parent item, and the parent's TimingObject is
            // returned, so the caller continues one level up.
            if (! (Timings?.Count > 0))
            {
                // Geen tijden, dan parent maar weer gebruiken als geheel
                TimingObject oldParent = _parent._parent;
                _parent.SubTiming = null;
                return oldParent;
            }
            else
                return this;
        }

        public TimingItem AddTiming(TimingItem timingItem)
        {
            // The previous item closes at the new item's timestamp, so durations chain end to end:
            // items at 100 and 250 ticks give the first a duration of 150.
            SetDurationOfLastTiming(timingItem.TimeStamp);
            Timings.Add(timingItem);
            WriteTiming(timingItem);
            return timingItem;
        }

        public TimingItem AddTiming(string description, bool warning = false)
        {
            TimingItem timingItem = new TimingItem(description, this, this.Depth) { Warning = warning };
            return AddTiming(timingItem);
        }

        public void AddWarning(string description, Exception ex = null)
        {
            // The exception message follows as a separate unflagged item at the same depth.
            AddTiming(new TimingItem(description, this, this.Depth) { Warning = true });
            if (ex != null)
                AddTiming(new TimingItem(ex.Message, this, this.Depth));
        }


        private TimingObject AddSubTiming(string description)
        {
            // The child shares this writer and sits one level deeper.
            TimingObject sub = new TimingObject(null, _writer, this.Depth + 1);
            long timeStamp = DateTime.Now.Ticks;
            // The opening item is written before the child has any items, so output shows the
            // parent step first.
            TimingItem timingItem = AddTiming(new TimingItem(description, this, this.Depth) { TimeStamp = timeStamp, SubTiming = sub } );
            sub._parent = timingItem;
            return sub;
        }


        internal void Initialize(TimingItem parent = null, int depth = 0, long deltaTimestamp = 0)
        {
            InitializeRecursive(parent, depth);

            List<TimingItem> flatTimings = GetFlatTimings();
            if (flatTimings.Count > 0)
            {
                // The last item has no successor and only gets shifted. For each earlier item, a
                // zero duration becomes the positive gap to the next flattened item.
                for (int i = 0; i < flatTimings.Count() - 1; i++)
                {
                    flatTimings[i].TimeStamp += deltaTimestamp;
                    // The next item is not shifted yet, so the delta is added to it here: delta
                    // 600 with items at 100 and 250 moves the first to 700 and gives it 250 + 600
                    // - 700 = 150.
                    if (flatTimings[i].Duration == 0 && flatTimings[i + 1].TimeStamp + deltaTimestamp > flatTimings[i].TimeStamp)
                        flatTimings[i].Duration = flatTimings[i + 1].TimeStamp + deltaTimestamp - flatTimings[i].TimeStamp;
                }
                flatTimings.Last().TimeStamp += deltaTimestamp;
            }

        }

        private void InitializeRecursive(TimingItem parent, int depth)
        {
            this._parent = parent;
            this.Depth = depth;

            foreach (TimingItem timingItem in Timings)
            {
                // The back-link lets items created before an import find this object again.
                timingItem._parent = this;
                if (timingItem.SubTiming != null)
                    timingItem.SubTiming.InitializeRecursive(timingItem, depth + 1);
            }

        }

        internal void AttachWriter(ITimingWriter writer)
        {
            this._writer = writer;
        }

        private void WriteTiming(TimingItem timingItem)
        {
            if (_writer!=null)
            {
                _writer.Write(timingItem);
                // Sub-timings are written right after their owning item, and recursively, which
                // keeps the output in tree order.
                if (timingItem.SubTiming!=null)
                    timingItem.SubTiming.WriteTimings();
            }
        }

        internal void WriteTimings()
        {
            foreach (TimingItem timingItem in Timings)
            {
                WriteTiming(timingItem);
            }
        }

        private TimingItem SetDurationOfLastTiming(long timeStamp)
        {
            // Only a zero duration counts as open, so an item already closed keeps its value; an
            // empty list returns null.
            if (Timings?.Count>0 && Timings.LastOrDefault().Duration == 0)
            {
                Timings.Last().Duration = timeStamp - Timings.Last().TimeStamp;
                return Timings.Last();
            }
            return null;
        }


        /// <summary>
        /// Depth first: each item is followed by its whole sub-tree before its next sibling.
        /// </summary>
        private List<TimingItem> GetFlatTimings()
        {
            List<TimingItem> list = new List<TimingItem>();

            foreach (TimingItem timing in Timings)
            {
                list.Add(timing);
                if (timing.SubTiming != null)
                    list.AddRange(timing.SubTiming.GetFlatTimings());
            }
            return list;
        }


    }
}
