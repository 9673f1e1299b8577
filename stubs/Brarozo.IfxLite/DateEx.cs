// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): a duration in short words for logs.
using System;
using System.Collections.Generic;

namespace Brarozo.IfxLite
{
    public static class DateEx
    {
        /// <summary>
        /// E.g. "1d 2h 3m 4s 5ms": days, hours and minutes when not zero, then seconds and milliseconds when asked
        /// for; a duration with no part to show gives "0s".
        /// </summary>
        public static string ToTimeSpanInWords_ShortForm(this TimeSpan duration, bool withSeconds, bool withMilliseconds)
        {
            var parts = new List<string>();
            if (duration.Days != 0)
            {
                parts.Add(duration.Days + "d");
            }
            if (duration.Hours != 0)
            {
                parts.Add(duration.Hours + "h");
            }
            if (duration.Minutes != 0)
            {
                parts.Add(duration.Minutes + "m");
            }
            if (withSeconds)
            {
                parts.Add(duration.Seconds + "s");
            }
            if (withMilliseconds)
            {
                parts.Add(duration.Milliseconds + "ms");
            }
            return parts.Count == 0 ? "0s" : string.Join(" ", parts);
        }
    }
}
