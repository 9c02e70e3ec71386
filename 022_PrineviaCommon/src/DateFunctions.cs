using System;
using System.Globalization;

namespace Prinevia.Common
{
    public sealed class DateFunctions
    {
        /// <summary>
        /// Laatste dag van de maand
        /// </summary>
        public static bool IsLastDayOfMonth(DateTime checkDate)
        {
            // Return whether tomorrow is a different month.
            return checkDate.Month != checkDate.AddDays(1).Month;
        }

        /// <summary>
        /// Bepaal weeknummer op basis van cultur
        /// </summary>
        public static int GetWeekNumber(DateTime date, string culture = "NL-nl")
        {
            CultureInfo ci = CultureInfo.CreateSpecificCulture(culture);
            Calendar cal = ci.Calendar;
            return cal.GetWeekOfYear(date, ci.DateTimeFormat.CalendarWeekRule, ci.DateTimeFormat.FirstDayOfWeek);
        }

        /// <summary>
        /// Bepaal laatste dag van maand  van de datum
        /// </summary>
        public static bool IsLastDayOfMonth(DateTime date, string culture = "NL-nl")
        {
            CultureInfo ci = CultureInfo.CreateSpecificCulture(culture);
            Calendar cal = ci.Calendar;
            return cal.GetDayOfMonth(date) == cal.GetDaysInMonth(date.Year, date.Month);
        }

        /// <summary>
        /// Verkrijg locale naam van de dag van de week op basis van culture
        /// </summary>
        public static string GetDayNameByCulture(DateTime date, string culture = "NL-nl")
        {
            return date.ToString("dddd", new CultureInfo(culture));
        }

        /// <summary>
        /// Verkrijg maandnaam op basis van meegegeven culture
        /// </summary>
        public static string GetMonthNameByCulture(DateTime date, string culture = "NL-nl", bool shortName = false)
        {
            if (shortName)
            {
                return date.ToString("MMM", new CultureInfo(culture));
            }

            return date.ToString("MMMM", new CultureInfo(culture));
        }

        /// <summary>
        /// Verkrijg de datum van de maandag in de week waarvan __date__ deel uitmaakt. Doet first day in week niet per culture, maar gebruikt hardcoded maandag als eerste dag in de week.
        /// </summary>
        public static DateTime GetMondayOfWeek(DateTime date)
        {
            int dayOfWeek = Convert.ToInt32(date.DayOfWeek);

            if (dayOfWeek == 0)
            {
                return date.AddDays(-6);
            }
            else
            {
                return date.AddDays(-(dayOfWeek - 1));
            }
        }
    }
}
