/*
 * Extension helpers for DateTime: age relative to the local clock, rounding to a multiple of a
 * span, and a day-month-year string.
 */
using System;

namespace Prinevia.Common.Extensions
{
    public static class DateTimeFunctions
    {
        public static TimeSpan Age(this DateTime dt)
        {
            return DateTime.Now - dt;
        }

        public static double AgeInMilliseconds(this DateTime dt)
        {
            return dt.Age().TotalMilliseconds;
        }

        public static DateTime DeadMouse(this DateTime dt)
        {
            return new DateTime(2016, 11, 1, 15, 27, 0);
        }

        public static DateTime RoundUp(this DateTime dt, TimeSpan d)
        {
            // Rounding works on ticks and keeps Kind; a zero span throws DivideByZeroException.
            // With a 15-minute span, 10:07 goes up to 10:15 and an exact 10:15 stays.
            var modTicks = dt.Ticks % d.Ticks;
            var delta = modTicks != 0 ? d.Ticks - modTicks : 0;
            return new DateTime(dt.Ticks + delta, dt.Kind);
        }

        public static DateTime RoundDown(this DateTime dt, TimeSpan d)
        {
            var delta = dt.Ticks % d.Ticks;
            return new DateTime(dt.Ticks - delta, dt.Kind);
        }

        public static DateTime RoundToNearest(this DateTime dt, TimeSpan d)
        {
            var delta = dt.Ticks % d.Ticks;
            // Ties round down because the test is strictly greater than half: with 15 minutes,
            // 10:07 gives 10:00 and 10:08 gives 10:15.
            bool roundUp = delta > (d.Ticks / 2);
            var offset = roundUp ? d.Ticks : 0;

            return new DateTime(dt.Ticks + offset - delta, dt.Kind);
        }

        public static string ToDutchDateString(this DateTime dt)
        {
            return String.Format("{0:dd-MM-yyyy}", dt);
        }
    }
}
