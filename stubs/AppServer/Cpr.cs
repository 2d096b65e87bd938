// Stand-in for the application server's reading of a Danish CPR number (ddmmyy-ssss): the birth date
// it holds, which the server gives a stored person.
using System;
using System.Globalization;

namespace AppServer
{
    public static class Cpr
    {
        /// <summary>
        /// The birth date of a CPR number, dashes left out: day, month and two-digit year, the
        /// century from the first digit of the serial number and the year (0-3: 1900s; 4 and 9: 2000s
        /// up to year 36, else 1900s; 5-8: 2000s up to year 57, else 1800s); a temporary number has
        /// 60 added to its day. Null when the number is not ten digits or holds no date.
        /// </summary>
        public static DateTime? BirthDate(string cpr)
        {
            cpr = (cpr ?? "").Replace("-", "").Trim();
            if (cpr.Length != 10 || !long.TryParse(cpr, NumberStyles.None, CultureInfo.InvariantCulture, out _))
            {
                return null;
            }
            int day = int.Parse(cpr.Substring(0, 2), CultureInfo.InvariantCulture);
            int month = int.Parse(cpr.Substring(2, 2), CultureInfo.InvariantCulture);
            int year = int.Parse(cpr.Substring(4, 2), CultureInfo.InvariantCulture);
            int serial = cpr[6] - '0';
            if (day > 60)
            {
                day -= 60;
            }
            int century = serial <= 3 ? 1900
                : serial == 4 || serial == 9 ? (year <= 36 ? 2000 : 1900)
                : (year <= 57 ? 2000 : 1800);
            if (month < 1 || month > 12 || day < 1 || day > DateTime.DaysInMonth(century + year, month))
            {
                return null;
            }
            return new DateTime(century + year, month, day);
        }
    }
}
