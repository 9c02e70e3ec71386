using System;
using System.Text.RegularExpressions;

namespace Prinevia.EasyWork.Business.Functions
{
    /// <summary>
    /// Shared helpers with no state.
    /// </summary>
    public class GenericFunctions
    {
        /// <summary>
        /// Haal uit het volledige chassisnummer het klantwerkplaatsmeldcode op
        /// </summary>
        /// <param name="chassisnummer">Het chassisnummer als string</param>
        /// <returns>De klantwerkplaatsmeldcode</returns>
        public static string MeldcodeUitChassisnummer(string chassisnummer)
        {
            string result = "";

            if (!string.IsNullOrEmpty(chassisnummer))
            {
                // Digits are stripped out before padding, so letters in the chassis number never
                // reach the code.
                result = Regex.Replace(chassisnummer, @"[^0-9]", "").PadLeft(4, 'X');
                // After padding the length is at least 4, so this Substring cannot go out of
                // range.
                result = result.Substring(result.Length - 4);
            }

            return result;
        }
    }
}
