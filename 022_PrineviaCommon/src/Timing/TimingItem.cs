/*
 * One timestamped step in a TimingObject. Its timestamp is set from DateTime.Now ticks on
 * construction, and it can also carry a duration, a depth and a nested sub-timing. ImportSubTiming
 * grafts a separately recorded TimingObject under this step. It shifts the imported timestamps so
 * that their first item lines up with this step, and writes them through the owning object's
 * writer.
 */
using System;
using System.Linq;

namespace Prinevia.Common.Timing
{
    public class TimingItem
    {
        internal TimingObject _parent;

        public long TimeStamp { get; set; }
        public long Duration { get; set; }
        public String Description { get; set; }
        public int Depth { get; set; }
        public TimingObject SubTiming { get; set; }
        public bool Warning { get; set; }
        public object DebugObject { get; set; }
        public bool DontWrite { get; set; }

        /// <summary>
        /// Leaves _parent null, and ImportSubTiming reads the writer through _parent.
        /// </summary>
        public TimingItem()
        {
            this.TimeStamp = DateTime.Now.Ticks;
            this.Description = String.Empty;
        }

        public TimingItem(string description = "", TimingObject parent = null, int depth = 0)
        {
            _parent = parent;
            this.TimeStamp = DateTime.Now.Ticks;
            this.Description = description;
            this.Depth = depth;
        }

        public void SetDescription(string description)
        {
            this.Description = description;
        }

        public void ImportSubTiming(TimingObject timingObject, string description = null)
        {
            if (timingObject != null && timingObject.Timings.Count > 0)
            {
                this.SubTiming = timingObject;
                timingObject.AttachWriter(_parent._writer);
                // The delta is this step's time minus the imported first time: this step at 1000
                // ticks with the import starting at 400 gives +600, so 400 becomes 1000.
                timingObject.Initialize(this, this.Depth + 1, this.TimeStamp - timingObject.Timings.First().TimeStamp);
                timingObject.WriteTimings();
            }
            // The description is replaced even when the import is skipped for being null or empty.
            if (!String.IsNullOrEmpty(description))
                Description = description;
        }
    }
}
