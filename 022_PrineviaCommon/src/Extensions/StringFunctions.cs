using System;
using System.Globalization;
using System.IO;
using System.Runtime.Serialization.Json;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Serialization;

namespace Prinevia.Common.Extensions
{
    /// <summary>
    /// Extension methods for the .NET String class
    /// </summary>
    public static class StringFunctions
    {
        public static T DeserializeJson<T>(this String input)
        {
            // Null or empty input returns default(T), which is null for reference types and zero
            // for value types.
            if (input == null || String.IsNullOrEmpty(input))
                return default(T);

            var serializer = new DataContractJsonSerializer(typeof(T));
            // Input is encoded as UTF-8 bytes for the JSON reader.
            using (var ms = new MemoryStream(Encoding.UTF8.GetBytes(input))) {
                return (T)serializer.ReadObject(ms);
            }
        }

        /// <summary>
        /// Unlike SerializeXml, the default serializer is built from T, because there is no
        /// instance to take a type from.
        /// </summary>
        public static T DeserializeXml<T>(this String input, XmlSerializer serializer = null)
        {
            if (input == null || String.IsNullOrEmpty(input)) return default(T);

            if (serializer == null)
                serializer = new XmlSerializer(typeof(T));

            using (var sr = new StringReader(input)) {
                return (T)serializer.Deserialize(sr);
            }
        }

        /// <summary>
        /// Extension method for String.IsNullOrEmpty
        /// http://www.extensionmethod.net/Details.aspx?ID=64
        /// </summary>
        public static bool IsNullOrEmpty(this String s)
        {
            return String.IsNullOrEmpty(s);
        }

        public static bool String2Boolean(this String s, bool defaultWaarde = false)
        {
            return Prinevia.Common.StringFunctions.String2Boolean(s, defaultWaarde);
        }

        /// <summary>
        /// Check if the string is a valid email address or not
        /// </summary>
        public static bool IsValidEmailAddress(this String input)
        {
            if (String.IsNullOrEmpty(input))
                return false;

            String pattern = "^[A-Z0-9._%+-]+@[A-Z0-9.-]+\\.[A-Z]+$";
            return Regex.IsMatch(input, pattern, RegexOptions.IgnoreCase);
        }

        /// <summary>
        /// Keeps only numbers, letters, spaces and hyphens
        /// </summary>
        public static string OnlyKeepAlphanumeric(this String input)
        {
            // Null input throws ArgumentNullException from Regex.Replace.
            Regex rgx = new Regex("[^a-zA-Z0-9 -]");
            return rgx.Replace(input, "");
        }

        /// <summary>
        /// Convert a string to a decimal value using current culture
        /// Alternative decimal separators are accepted
        /// </summary>
        /// <param name="s">The value</param>
        /// <param name="defaultValue">Default value in case of errors</param>
        /// <returns>The value converted to a decimal</returns>
        public static decimal ToDecimal(this string s, decimal defaultValue = 0)
        {
            if (String.IsNullOrEmpty(s))
                return defaultValue;

            // Both comma and dot become the decimal separator of the current culture, so "1,5"
            // and "1.5" both parse as 1.5. A thousands separator turns into a second decimal
            // separator, so "1.234,5" fails and returns the default.
            string separator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
            string s1 = s.Replace(",", separator).Replace(".", separator);

            decimal d;
            // TryParse uses the current culture, the same culture the separator is taken from.
            if (Decimal.TryParse(s1, out d))
                return d;
            else
                return defaultValue;
        }

        /// <summary>
        /// Convert a string to an int value using the current culture
        /// </summary>
        /// <param name="s">The value</param>
        /// <param name="defaultValue">Default value in case of errors</param>
        /// <returns>The value converted to an int</returns>
        public static int ToInt32(this string s, int defaultValue = 0)
        {
            int r;
            // Null, empty or out-of-range input gives the default.
            if (Int32.TryParse(s, out r))
                return r;
            return defaultValue;
        }

        public static byte[] ToByteArray(this String s)
        {
            // Null or empty returns a one-byte array holding zero, not an empty array.
            if (String.IsNullOrEmpty(s))
                return new byte[1];

            // ASCII encoding turns every character above 127 into '?'.
            return Encoding.ASCII.GetBytes(s);
        }
    }
}
