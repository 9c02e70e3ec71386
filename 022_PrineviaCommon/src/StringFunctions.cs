/*
 * Static string helpers with no shared state. They truncate and strip text, parse "key=value;..."
 * and "COMMAND:param" strings, word-wrap text into lines, and turn dates into fixed day words.
 * They also shift characters with a repeating key and back, build MD5 hex digests and
 * reflection-based cache keys, and run small regex checks. Every HaalParameter* reader first calls
 * HaalParameter and then converts its string, so all of them share its matching rules. Only
 * GetHumanDag, GetHumanDateTime and DebugStr read the clock, and GetMD5Hash gets its bytes from
 * SerializationFunctions.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Diagnostics;
using System.Security.Cryptography;
using System.Linq;
using System.Security.Policy;
using System.Reflection;
using System.Collections;

namespace Prinevia.Common
{
    /// <summary>
    /// Has only static members, so callers use it without an instance.
    /// </summary>
    public class StringFunctions
    {
        /// <summary>
        /// Returns the first length characters when tekst is longer, otherwise tekst itself; e.g.
        /// ("abcdef", 3) gives "abc". A negative length always makes Substring throw, because every
        /// length is greater than it.
        /// </summary>
        public static string MaxLength(string tekst, int length)
        {
            if (tekst.Length > length)
            {
                return tekst.Substring(0, length);
            }
            else
                return tekst;
        }

        /// <summary>
        /// char.IsWhiteSpace also matches tabs and line breaks, so "a b\tc" becomes "abc".
        /// </summary>
        public static string RemoveWhiteSpace(string input)
        {
            return new string(input.ToCharArray()
                .Where(s => !char.IsWhiteSpace(s)).ToArray());
        }

        /// <summary>
        /// The parenthesised form is removed first so no empty "()" is left behind; e.g. text "12
        /// (kg)" with filter "kg" gives "12 ". Replace is case-sensitive, and a null or empty text
        /// or filter returns text unchanged.
        /// </summary>
        public static string Filter(string text, string filter)
        {
            if (!string.IsNullOrEmpty(text) && !string.IsNullOrEmpty(filter))
            {
                return text.Replace($"({filter})", "").Replace(filter, "");
            }

            return text;
        }


        /// <summary>
        /// Splits at the first colon only: "set:a:b" gives Command "SET" and Parameter "a:b".
        /// Without a colon the whole string becomes Command, not upper-cased, with an empty
        /// Parameter.
        /// </summary>
        public static CommandAndValue GetCommandAndParamFromString(string data)
        {
            int eq = data.IndexOf(":");
            if (eq == -1)
                return new CommandAndValue { Command = data, Parameter = String.Empty };

            string command = data.Substring(0, eq).ToUpper();
            string parameter = data.Substring(eq + 1);
            return new CommandAndValue { Command = command, Parameter = parameter };
        }

        public static bool HaalParameterBoolean(string param, string paramstring)
        {
            return HaalParameterBoolean(param, paramstring, false);
        }
        /// <summary>
        /// A missing key gives an empty string from HaalParameter, so String2Boolean returns
        /// defaultWaarde; unrecognised text does the same.
        /// </summary>
        public static bool HaalParameterBoolean(string param, string paramstring, bool defaultWaarde)
        {
            return String2Boolean(HaalParameter(param, paramstring), defaultWaarde);
        }

        public static double HaalParameterNumeriek(string param, string paramstring)
        {
            string numWaarde = HaalParameter(param, paramstring);
            try
            {
                return Convert.ToDouble(numWaarde);
            }
            catch
            {
                return 0;
            }
        }

        public static int HaalParameterAsInteger(string param, string paramstring)
        {
            return ConvertFunctions.Val(HaalParameter(param, paramstring));
        }

        public static int[] HaalParameterAsIntegerArray(string param, string paramstring)
        {
            // A missing key yields an empty string, which Split turns into one element, so the
            // array then has length 1, not 0.
            string[] strAr = HaalParameter(param, paramstring).Split(',');
            int[] intAr = new int[strAr.Length];
            for (int i = 0; i < strAr.Length; i++)
            {
                intAr[i] = ConvertFunctions.Val(strAr[i]);
            }

            return intAr;

        }


        /// <summary>
        /// Finds param at the start of paramstring or right after a ';', case-insensitively, with
        /// optional whitespace before and after the key. The value runs from that '=' to the next
        /// ';' or the end, untrimmed. E.g. "B" in "a=1; b = 2;c=3" gives " 2". "b" in "ab=1" does
        /// not match, because the key must follow the start or a ';'. A missing key gives an empty
        /// string.
        /// </summary>
        public static string HaalParameter(string param, string paramstring)
        {
            string result = string.Empty;

            // Regex.Escape makes characters such as '.' or '+' in param match literally.
            Match m = Regex.Match(paramstring, @"(^|;)\s*" + Regex.Escape(param) + @"\s*=", RegexOptions.IgnoreCase);
            int pos = m.Success ? m.Index : -1;
            if (pos >= 0)
            {
                result = paramstring.Substring(pos);
                // The match ends with the key's '=', so unless param itself contains '=', the
                // first '=' in the tail is that one.
                pos = result.IndexOf("=");
                if (pos >= 0)
                {
                    result = result.Substring(pos + 1);
                    pos = result.IndexOf(";");
                    if (pos >= 0)
                    {
                        result = result.Substring(0, pos);
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// Trims and lower-cases, then compares against fixed words: "1", "true", "ja" and "aan"
        /// give true; "0", "false", "nee" and "uit" give false. Anything else, null or empty keeps
        /// defaultWaarde; e.g. " JA " gives true and "yes" gives the default.
        /// </summary>
        public static bool String2Boolean(string tekst, bool defaultWaarde = false)
        {
            bool res = defaultWaarde;
            if (!string.IsNullOrEmpty(tekst))
            {
                var tekstLower = tekst.Trim().ToLower();
                if (tekstLower == "1")
                    res = true;
                if (tekstLower == "true")
                    res = true;
                if (tekstLower == "ja")
                    res = true;
                if (tekstLower == "aan")
                    res = true;
                if (tekstLower == "0")
                    res = false;
                if (tekstLower == "false")
                    res = false;
                if (tekstLower == "nee")
                    res = false;
                if (tekstLower == "uit")
                    res = false;
            }
            return res;
        }

        /// <summary>
        /// Splits tekst into lines at lineBreak, then word-wraps every piece longer than maxTekens.
        /// Wrapping moves whole words into the current line, cuts words longer than maxTekens hard,
        /// and flushes a line when the next word would overflow it. E.g. "aaa bbb ccc" with
        /// maxTekens 8 gives "aaa bbb " and "ccc". Null or empty tekst gives an empty list.
        /// </summary>
        public static List<string> VerdeelTekst(string tekst, int maxTekens, string lineBreak)
        {
            List<string> result = new List<string>();
            if (!string.IsNullOrEmpty(tekst))
            {

                // lineBreak is used as a regex pattern, so characters such as '|' or '.' in it act
                // as regex syntax.
                string[] delen = Regex.Split(tekst, lineBreak);

                foreach (var deel in delen)
                {
                    if (deel.Length<=maxTekens)
                    {
                        result.Add(deel);
                    }
                    else
                    {
                        string restTekst = string.Copy(deel);
                        StringBuilder sb = new StringBuilder();
                        // Each pass either moves one word into sb or emits a hard-cut chunk. The
                        // loop runs while the pending line plus the unprocessed text still exceed
                        // maxTekens.
                        while ((restTekst.Length + sb.Length) > maxTekens)
                        {
                            // Lengte OK, kijken waar een woordscheiding is
                            int spacePos = restTekst.IndexOf(" ");
                            // A first space at or beyond maxTekens cannot end a line in time, so
                            // that case falls through to hard cutting.
                            if ((spacePos >= 0) && (spacePos < maxTekens))
                            {
                                // Spatie gevonden
                                if (sb.Length + spacePos > maxTekens)
                                {
                                    // Het woord + rest van de tekst is te lang, in de lijst zetten en rest naar een nieuwe lijn
                                    result.Add(sb.ToString());
                                    sb = new StringBuilder();
                                }
                                // The word moves together with its trailing space, so wrapped
                                // lines keep a trailing space.
                                sb.Append(restTekst.Substring(0, spacePos + 1));
                                restTekst = restTekst.Substring(spacePos + 1);

                            }
                            else
                            {
                                // Geen spatie gevonden, nu hard knippen, vorige gegeven in de lijst zetten
                                if (sb.Length > 0)
                                {
                                    result.Add(sb.ToString());
                                    sb = new StringBuilder();
                                }

                                // En stuk tekst toevoegen aan STB en aan de lijst
                                if (restTekst.Length > maxTekens)
                                {
                                    result.Add(restTekst.Substring(0, maxTekens));
                                    // When the first space sits exactly at the cut, it is skipped
                                    // so the next chunk does not start with a space.
                                    restTekst = restTekst.Substring(spacePos == maxTekens ? maxTekens + 1 : maxTekens);
                                }
                                else
                                {
                                    result.Add(restTekst);
                                    restTekst = string.Empty;
                                }

                            }
                        }
                        // The pending line and any remaining text are each added as their own
                        // entry when non-empty.
                        if (sb.Length > 0)
                            result.Add(sb.ToString());
                        if (restTekst.Length > 0)
                            result.Add(restTekst);
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Parses exactly against format with the invariant culture and no whitespace allowance;
        /// input that does not match gives null instead of throwing.
        /// </summary>
        public static DateTime? String2DateTime(string format, string datumtijd)
        {
            DateTime datum;
            if (DateTime.TryParseExact(datumtijd, format, CultureInfo.InvariantCulture, DateTimeStyles.None, out datum))
            {
                return datum;
            }
            return null;
        }

        /// <summary>
        /// Compares only the date part with today's date. Today, one and two days ahead, and one
        /// and two days back each get a fixed word. A date on the last day DateTime can hold
        /// returns maxDagTekst, and any other date is formatted dd-MM-yyyy.
        /// </summary>
        public static string GetHumanDag(DateTime dt, string maxDagTekst)
        {
            DateTime now = DateTime.Now;
            if (dt.Date == now.Date)
            {
                return "Vandaag";
            }
            else
            if (dt.Date == now.AddDays(1).Date)
            {
                return "Morgen";
            }
            else if (dt.Date == now.AddDays(2).Date)
            {
                return "Overmorgen";
            }
            else if (dt.Date == now.AddDays(-1).Date)
            {
                return "Gisteren";
            }
            else if (dt.Date == now.AddDays(-2).Date)
            {
                return "Eergisteren";
            }
            else if (dt.Date > DateTime.MaxValue.AddDays(-1))
            {
                return maxDagTekst;
            }
            else
            {
                return string.Format("{0:dd-MM-yyyy}", dt);
            }
        }

        /// <summary>
        /// Builds the day text, a space, extraTekstTussenDatumEnTijd, the 24-hour time and the
        /// fixed suffix " uur"; e.g. today at 14:05 with extra "om " gives "Vandaag om 14:05 uur".
        /// The repeated max-date check returns maxDateTekst alone, without a time.
        /// </summary>
        public static string GetHumanDateTime(DateTime dt, string extraTekstTussenDatumEnTijd, string maxDateTekst)
        {
            if (dt.Date > DateTime.MaxValue.AddDays(-1))
            {
                return maxDateTekst;
            }
            else
            {
                return string.Format("{0} {1}{2:HH:mm} uur", GetHumanDag(dt, maxDateTekst), extraTekstTussenDatumEnTijd, dt);
            }
        }

        /// <summary>
        /// Uses a fixed built-in key; Decodeer uses the same key to reverse it.
        /// </summary>
        public static string Codeer(string input)
        {
            return CodeerMetSleutel(input, "Dit is een redelijk lange string die eigenlijk helemaal niet zo erg lang is");
        }

        /// <summary>
        /// Adds each input character to the key character at the same position (cycling the key),
        /// takes the sum mod 256 and writes it as two letters. The high nibble is offset from 'F'
        /// and the low nibble from 'I', so the output is twice the input length. E.g. 'A' (65) with
        /// key char 'B' (66) gives 131, i.e. nibbles 8 and 3, i.e. "NL".
        /// </summary>
        public static string CodeerMetSleutel(string input, string sleutel)
        {
            StringBuilder sb = new StringBuilder();
            if (!string.IsNullOrEmpty(input))
            {
                for (int i = 0; i < input.Length; i++)
                {
                    int num = (input.Substring(i, 1)[0] + sleutel.Substring(i % sleutel.Length, 1)[0]) % 256;
                    sb.Append((char)(num / 16 + 'F'));
                    sb.Append((char)(num % 16 + 'I'));
                }
            }

            return sb.ToString();

        }

        public static string Decodeer(string input)
        {
            return DecodeerMetSleutel(input, "Dit is een redelijk lange string die eigenlijk helemaal niet zo erg lang is");
        }

        /// <summary>
        /// An odd trailing letter is dropped. Each letter pair is turned back into a number and the
        /// key character for that position is subtracted; (i + 1) / 2 equals i / 2 for the even i
        /// used here. E.g. "NL" gives (78 - 70) * 16 + (76 - 73) = 131, and 131 - 66 = 65, which is
        /// 'A'.
        /// </summary>
        public static string DecodeerMetSleutel(string input, string sleutel)
        {
            StringBuilder sb = new StringBuilder();
            if (input.Length % 2 == 1)
            {
                input = input.Substring(0, input.Length - 1);
            }
            if (!string.IsNullOrEmpty(input))
            {
                for (int i = 0; i < input.Length; i += 2)
                {
                    int num = (input.Substring(i, 1)[0] - 'F') * 16 + input.Substring(i + 1, 1)[0] - 'I';
                    sb.Append((char)Math.Abs((num - sleutel.Substring((i + 1) / 2 % sleutel.Length, 1)[0]) % 256));
                }
            }
            return sb.ToString();

        }

        /// <summary>
        /// Writes two lower-case hex digits per byte; e.g. {0x0A, 0xFF} gives "0aff".
        /// </summary>
        public static string GetHexString(byte[] bytes)
        {
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i <= bytes.Length - 1; i++)
            {
                sb.Append(bytes[i].ToString("x2"));
            }
            return sb.ToString();
        }


        /// <summary>
        /// Hashes the bytes from SerializationFunctions.SerializeByteArray, so two objects get the
        /// same hash when their serialized bytes are equal; the result is 32 lower-case hex
        /// characters.
        /// </summary>
        public static string GetMD5Hash(object o)
        {
            byte[] myBytes = SerializationFunctions.SerializeByteArray(o);

            using (var md5 = MD5.Create())
            {
                return GetHexString(md5.ComputeHash(myBytes));
            }
        }

        /// <summary>
        /// Hashes the UTF-8 bytes of input. BitConverter yields "AB-CD-..."; removing the dashes
        /// and lower-casing gives the same form as GetHexString.
        /// </summary>
        public static string GetMD5HashFromString(string input)
        {
            byte[] data = new UTF8Encoding().GetBytes(input);

            byte[] hash = ((HashAlgorithm)CryptoConfig.CreateFromName("MD5"))
                                         .ComputeHash(data);

            return BitConverter.ToString(hash).Replace("-", string.Empty).ToLower();
        }

        /// <summary>
        /// Value types and strings give "propName_value|". For other objects each public property
        /// gives prefix, name, '_', ToString value and '|'. Properties assignable to
        /// IEnumerable&lt;object&gt; are instead enumerated, with every item recursed using the
        /// property name as prefix. E.g. an object with Id 5 and Name "x" gives "Id_5|Name_x|".
        /// </summary>
        public static string GetCacheKey(object obj, string propName = null)
        {
            StringBuilder sb = new StringBuilder();

            if (obj.GetType().IsValueType || obj is string)
                sb.AppendFormat("{0}_{1}|", propName, obj);
            else
            {
                // Obj is no valuetype, get proeprties
                foreach (var prop in obj.GetType().GetProperties())
                {
                    // String is IEnumerable<char> and List<int> has value-type items, so neither
                    // matches IEnumerable<object>; both are formatted through ToString instead.
                    if (typeof(IEnumerable<object>).IsAssignableFrom(prop.PropertyType))
                    {
                        var getter = prop.GetGetMethod();
                        // Static getters and indexers (getters with parameters) are skipped for
                        // enumerable properties.
                        if (getter.IsStatic || getter.GetParameters().Length != 0)
                        {
                            continue;
                        }
                        var list = (IEnumerable<object>)getter.Invoke(obj, null);
                        if (list != null)
                        {
                            foreach (var listItem in list)
                                sb.Append(GetCacheKey(listItem, prop.Name));
                        }
                    }
                    else
                    {
                        sb.AppendFormat("{0}{1}_{2}|", propName, prop.Name, prop.GetValue(obj, null));
                    }
                }
            }

            return sb.ToString();
        }

        /// <summary>
        /// Replaces each listed character code with the character or text shown, where 234 becomes
        /// the three letters "Ohm", and copies every other character unchanged.
        /// </summary>
        public static string VervangVreemdeTekens(string tekst)
        {
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < tekst.Length; i++)
            {
                char s = tekst.Substring(i, 1)[0];
                switch ((int)s)
                {
                    case 130:
                        sb.Append('é');
                        break;
                    case 137:
                        sb.Append('ë');
                        break;
                    case 139:
                        sb.Append('ï');
                        break;
                    case 162:
                        sb.Append('ó');
                        break;
                    case 234:
                        sb.Append("Ohm");
                        break;
                    case 241:
                        sb.Append('±');
                        break;
                    case 248:
                        sb.Append('º');
                        break;
                    default:
                        sb.Append(s);
                        break;
                }
            }
            return sb.ToString();
        }

        public static void DebugStr(string text)
        {
            // text becomes part of the format string, so any '{' or '}' in it is read as format
            // syntax.
            Debug.WriteLine(string.Format("{0:HH:mm:ss fff}: " + text, DateTime.Now));
        }

        /// <summary>
        /// Turns each {n} in template into a lazy capture group, anchors the pattern at both ends
        /// and returns the captures in order; e.g. "{0}-{1}" against "ab-cd" gives ["ab", "cd"].
        /// Other template characters are used as regex syntax.
        /// </summary>
        public static List<string> reverseStringFormat(string template, string str)
        {
            string pattern = "^" + Regex.Replace(template, @"\{[0-9]+\}", "(.*?)") + "$";

            Regex r = new Regex(pattern);
            Match m = r.Match(str);
            List<string> ret = new List<string>();

            for (int i = 1; i < m.Groups.Count; i++)
            {
                ret.Add(m.Groups[i].Value);
            }

            return ret;
        }

        public static bool IsValidEmailAddress(string input)
        {
            if (string.IsNullOrEmpty(input)) return false;

            string MatchEmailPattern =
                @"^[A-Z0-9._%+-]+@[A-Z0-9.-]+\.[A-Z]+$";

            return Regex.IsMatch(input, MatchEmailPattern, RegexOptions.IgnoreCase);
        }

        /// <summary>
        /// Upper-cases, then removes everything outside A–Z and 0–9, so "ab-12 é" gives "AB12".
        /// </summary>
        public static string GetVerkortNummer(string value)
        {
            return Regex.Replace(value.ToUpper(), @"[^A-Z0-9]+", "", RegexOptions.Compiled);
        }

        /// <summary>
        /// Every DayOfWeek has a case, so a real date never returns the empty initial value.
        /// </summary>
        public static string GetWeekdagVerkort(DateTime controleDatum)
        {
            string dag = string.Empty;
            switch (controleDatum.DayOfWeek)
            {
                case DayOfWeek.Monday:
                    dag = "Ma";
                    break;
                case DayOfWeek.Tuesday:
                    dag = "Di";
                    break;
                case DayOfWeek.Wednesday:
                    dag = "Wo";
                    break;
                case DayOfWeek.Thursday:
                    dag = "Do";
                    break;
                case DayOfWeek.Friday:
                    dag = "Vr";
                    break;
                case DayOfWeek.Saturday:
                    dag = "Za";
                    break;
                case DayOfWeek.Sunday:
                    dag = "Zo";
                    break;
            }
            return dag;
        }
    }
}
