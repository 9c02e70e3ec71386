// Stands in for the eVR SDK's EVR.Utils.Helper: the text helpers the card is drawn with.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace EVR.Utils
{
    public static class Helper
    {
        /// <summary>"20001009" (century, year, month, day) becomes "09-10-2000"; other text comes back as it is.</summary>
        public static string EEYYMMDDToNLDate(string value)
        {
            return DateTime.TryParseExact(value, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, out var d) ? d.ToString("dd-MM-yyyy") : value;
        }

        /// <summary>The report code: the last four characters of the vehicle identification number.</summary>
        public static string ExtractMeldcode(string vin)
        {
            vin = (vin ?? "").Trim();
            return vin.Length > 4 ? vin.Substring(vin.Length - 4) : vin;
        }

        public static List<string> StringSplitSpace(string value)
        {
            return (value ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).ToList();
        }

        /// <summary>Lines of at most width characters, broken between words; a longer word is cut.</summary>
        public static List<string> StringSplitWrap(string value, int width)
        {
            var lines = new List<string>();
            var line = "";
            foreach (var w in StringSplitSpace(value))
            {
                var word = w;
                if (line.Length > 0 && line.Length + 1 + word.Length <= width) { line += " " + word; continue; }
                if (line.Length > 0) lines.Add(line);
                for (; word.Length > width; word = word.Substring(width)) lines.Add(word.Substring(0, width));
                line = word;
            }
            if (line.Length > 0) lines.Add(line);
            return lines;
        }

        /// <summary>The address lines, each wrapped at width.</summary>
        public static List<string> ToAdres(string value, int width)
        {
            return (value ?? "").Split('\r', '\n').SelectMany(l => StringSplitWrap(l, width)).ToList();
        }
    }
}
