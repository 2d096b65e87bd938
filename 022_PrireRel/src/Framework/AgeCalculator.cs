/*
 * Turns a CPR-style string, ddmmyy or ddmmyyxxxx, into a birth date, and works out ages and spans
 * from it. CprToDate does the core work: it strips hyphens, picks a century from the two-digit
 * year and the last four digits, clamps an out-of-range month or day, and builds the DateTime.
 * CalcAge, AgeToString and the CprTo* helpers all call it and then measure up to a given or
 * current date using the span helpers, which accept any two dates. Exceptions from CprToDate
 * propagate to callers, except through CprToDateNoExceptions and AgeToString.
 */
using System;

namespace PrireRel.Framework
{
    /// <summary>
    /// Used to calculate a single persons age.
    /// </summary>
    public class AgeCalculator
    {
        /// <summary>
        /// Logger named after the declaring type, found by reflection.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Converts a cpr number to a date.
        /// <b>NOTE : This function may throw exceptions. Exceptions will occur if no date can be
        /// extracted from the passed string!
        /// <b>Cpr number can be 6 or 10 characters. T</b>he first format is being 'ddmmyy' the second format
        /// being 'ddmmyyxxxx' (which is the conventional). If the 10 char version is used, this method
        /// will attempt to find out if the birtyear is 20xx or 19xx based on the last four numbers.
        /// </summary>
        public static DateTime CprToDate(string cpr) {
            // Hyphens are removed first, so "010190-1234" counts as the 10-character form.
            cpr = cpr.Replace("-", "");

            // A wrong length returns DateTime.MinValue instead of throwing, so callers must
            // compare against it.
            if (!((cpr.Length == 6) || (cpr.Length == 10))) {
                if (log.IsDebugEnabled) 
                    log.DebugFormat("CPR-number \'{0}\' is not in a parsable format. Must be at least 6 characters in the format \'ddmmyy\' or 10 characters in the format \'ddmmyyxxxx\'. Returning minimum value of DateTime.", cpr);
                return DateTime.MinValue;
            }

            string day, month, year;
            int centuryInt;
            day = cpr.Substring(0, 2);
            month = cpr.Substring(2, 2);
            year = cpr.Substring(4, 2);
            try {
                // centuryInt holds the two-digit year (0–99); a non-numeric year falls back to 0,
                // giving year 2000 with the default century.
                centuryInt = int.Parse(year);
            } catch {
                if (log.IsDebugEnabled) 
                    log.DebugFormat("Hmm, odd. Year part of cpr number was not a number : {0}. Setting to 0 to avoid crashing program.", year);
                centuryInt = 0;
            }
            // 2000 stays the century for the 6-character form and for any 10-character input where
            // no branch below matches, for example a last part of "0000".
            int century = 2000;
            if (cpr.Length == 10) {
                int xxxx;
                // A non-numeric year skips every century rule and keeps 2000.
                if (IsNumeric(year)) {
                    string xxxxstring = cpr.Substring(6, 4);
                    bool parseresult = int.TryParse(xxxxstring, out xxxx);

                    // Last part starting with X or Y, or not parsing as an int: years below 80 go
                    // to the 1900s only from 80 up, e.g. "010185X123" becomes 1985 and
                    // "010175X123" becomes 2075.
                    if (xxxxstring.StartsWith("Y") || xxxxstring.StartsWith("X") || !parseresult) {
                        //A pseudo/fake cpr
                        if (centuryInt < 80) {
                            century = 2000;
                        } else {
                            century = 1900;
                        }
                    } else if (xxxx >= 5000 && xxxx < 9000 && centuryInt > 57) {
                        century = 1800;
                    } else if ((((xxxx > 0 && xxxx < 4000) || ((xxxx >= 4000 && xxxx < 5000) && centuryInt > 36)) || (((xxxx >= 9000 && xxxx < 10000) && centuryInt > 36)))) {
                        century = 1900;
                    } else if ((((xxxx >= 4000 && xxxx < 10000) && centuryInt < 37))) {
                        century = 2000;
                    }
                }
                //Sanity checks
                int parsedMonth;
                // Month is clamped to 1–12. A non-numeric month is left as it is and makes
                // int.Parse throw a FormatException further down.
                if (int.TryParse(month, out parsedMonth)) {
                    if (parsedMonth > 12) {
                        if (log.IsDebugEnabled) 
                            log.DebugFormat("hmm, odd. The month part of cpr is not representing a valid month - setting the month to \'12\'");
                        month = "12";
                    } else if (parsedMonth < 1) {
                        if (log.IsDebugEnabled) 
                            log.DebugFormat("hmm, odd. The month part of cpr is not representing a valid month - setting the month to \'1\'");
                        month = "1";
                    }
                }

                //Sanity checks
                int parsedDay;
                if (int.TryParse(day, out parsedDay)) {
                    // Days above 60 are reduced by 60, so 65 becomes 5, before the range check.
                    if (parsedDay > 60) {
                        day = (parsedDay - 60).ToString();
                        parsedDay = parsedDay - 60;
                    }
                    // The limit uses the century chosen above and the clamped month, so
                    // "310287-1234" becomes 28 Feb 1987.
                    int maxDaysInMonth = DateTime.DaysInMonth(century + centuryInt, int.Parse(month));
                    if (parsedDay > maxDaysInMonth) {
                        if (log.IsDebugEnabled) 
                            log.DebugFormat("hmm, odd. The day part of cpr is not representing a valid day - setting the day to \'" + maxDaysInMonth + "\'");
                        day = "" + maxDaysInMonth;
                    } else if (parsedDay < 1) {
                        if (log.IsDebugEnabled) 
                            log.DebugFormat("hmm, odd. The day part of cpr is not representing a valid day - setting the day to \'1\'");
                        day = "1";
                    }
                }
            } else {
                // The 6-character form always lands in the 2000s and gets no clamping, so an
                // invalid day or month there throws ArgumentOutOfRangeException from the
                // constructor.
                century = 2000;
            }
            // int.Parse accepts the unpadded "1" or "5" written by the clamping above.
            return new DateTime(century + centuryInt, int.Parse(month), int.Parse(day));
        }

        /// <summary>
        /// @see CprToDate
        /// </summary>
        /// <param name="cpr"> Tthe cpr. </param>
        /// <returns> Returns the date of the CPR or (if not possible) <see cref="DateTime.MinValue"/> </returns>
        public static DateTime CprToDateNoExceptions(string cpr) {
            // Any exception from CprToDate, including a null input failing on Replace, becomes
            // DateTime.MinValue.
            try {
                return CprToDate(cpr);
            } catch (Exception) {
                return DateTime.MinValue;
            }
        }

        /// <summary>
        /// True for any string Convert.ToInt32 accepts; overflow or a bad format gives false.
        /// </summary>
        public static bool IsNumeric(string s) {
            try {
                Convert.ToInt32(s);
            } catch (Exception) {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Formats the object with ToString and parses it back; a result equal to MinValue or
        /// MaxValue counts as not a date.
        /// </summary>
        public static bool IsDate(object obj) {
            string strDate = obj.ToString();
            try {
                DateTime dt = DateTime.Parse(strDate);
                if ((dt != DateTime.MinValue) && (dt != DateTime.MaxValue))
                    return true;
                return false;
            } catch {
                return false;
            }
        }

        public static long CalcAge(string Cpr) {
            return CalcAge(Cpr, DateTime.Now);
        }

        public static long CalcAge(string Cpr, DateTime AtDate) {
            // -1 is returned when IsDate rejects the birth date, such as the MinValue produced by
            // a wrong-length input.
            long Age = -1;
            DateTime birthdate = CprToDate(Cpr);

            if (IsDate(birthdate)) {
                // DateDiff by year counts calendar-year boundaries, i.e. the difference in years;
                // the checks below subtract one if the birthday has not yet come. Example: born 15
                // Jun 1990, at 10 Jun 2020 gives 30, then 29.
                Age = Microsoft.VisualBasic.DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Year, birthdate, AtDate, Microsoft.VisualBasic.FirstDayOfWeek.Monday, Microsoft.VisualBasic.FirstWeekOfYear.FirstFourDays);
                if (AtDate.Month < birthdate.Month) {
                    Age--;
                } else {
                    if ((AtDate.Day < birthdate.Day) & AtDate.Month == birthdate.Month) {
                        Age--;
                    }
                }
            }
            return Age;
        }

        /// <summary>
        /// Whole years, minus one when secondDate's month/day is before firstDate's; e.g. 15 Jun
        /// 1990 to 14 Jun 2020 gives 29.
        /// </summary>
        public static int YearsBetween(DateTime firstDate, DateTime secondDate) {
            int Age = secondDate.Year - firstDate.Year;
            if (secondDate.Month < firstDate.Month) {
                Age--;
            } else {
                if (secondDate.Month == firstDate.Month) {
                    if (secondDate.Day < firstDate.Day) {
                        Age--;
                    }
                }
            }
            return Age;
        }

        public static int MonthsBetween(DateTime firstDate, DateTime secondDate) {
            // Month-index difference, minus one if the day has not been reached; e.g. 31 Jan to 28
            // Feb gives 0.
            int timepassed = ((secondDate.Year * 12) + secondDate.Month) - ((firstDate.Year * 12) + firstDate.Month);
            if (secondDate.Day < firstDate.Day) {
                timepassed--;
            }
            return timepassed;
        }

        public static int DaysBetween(DateTime firstDate, DateTime secondDate) {
            // TimeSpan.Days truncates toward zero, so 1.9 days gives 1.
            TimeSpan time = secondDate.Subtract(firstDate);
            return time.Days; //Loss of days precission!
        }

        public static double WeeksBetween(DateTime firstDate, DateTime secondDate) {
            int days = DaysBetween(firstDate, secondDate);
            // Example: 10 days gives about 1.43 weeks.
            return days / 7.0;
        }

        public static double MonthsIn4dot33WeeksBetween(DateTime firstDate, DateTime secondDate) {
            double weeks = WeeksBetween(firstDate, secondDate);
            // Example: 30 days gives 4.2857 weeks, then about 0.99.
            return weeks / 4.33;
        }

        public static string AgeToString(string cpr, DateTime atDate) {
            string ageText = "";
            try {
                DateTime birthdate = CprToDate(cpr);
                // Leftover months after whole years; e.g. born 15 Mar 2010, at 20 May 2015: 62 %
                // 12 = 2, giving "5 år og 2 mdr".
                int agemonths = MonthsBetween(birthdate, atDate) % 12;

                ageText = CalcAge(cpr, atDate) + " år og " + agemonths;
                if (agemonths == 1)
                    ageText += " md";
                else
                    ageText += " mdr";
            } catch {
                // Any exception while parsing or computing yields an empty string.
                ageText = "";
            }
            return ageText;
        }

        public static int CprToAgeInMonths(string cpr, DateTime atDate) {
            return MonthsBetween(CprToDate(cpr), atDate);
        }

        public static int CprToAgeInDays(string cpr, DateTime atDate) {
            return DaysBetween(CprToDate(cpr), atDate);
        }

        public static int CprToAge(string cpr) {
            DateTime bd = CprToDate(cpr);
            DateTime today = DateTime.Now;
            int age = today.Year - bd.Year;
            // for leap years we need this 
            if (today < bd.AddYears(age)) {
                age--;
            }
            return age;
        }
    }
}
