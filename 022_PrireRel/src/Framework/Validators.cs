using System;
using Microsoft.VisualBasic;

using System.Windows.Forms;
using System.Text.RegularExpressions;

namespace PrireRel.Framework
{
	public class Validators
	{
        public static bool IsCPRValid(string Cpr)
        {
            // is CPR valid?
            bool rtn = true;

            // A null CPR is invalid. Dashes are removed before checking, so "010203-1234" passes
            // as ten digits.
            if (Cpr == null) { return false; }

            Cpr = Cpr.Replace("-", "");

            // This is only a format check, with no checksum. Because of IsNumeric's optional sign,
            // the check still runs Trim on a string that can only hold digits and a leading minus.
            if (!IsNumeric(Cpr) | (Cpr.Trim().Length != 10))
            {
                rtn = false;
            }

            return rtn;
        }

        /// <summary>
        /// Accepts an optional leading minus and then at least one digit. Spaces and decimals fail,
        /// and an empty string fails.
        /// </summary>
        public static bool IsNumeric(string subject)
        {
            //Don't change this regex. You only want to match digits.
            //eg: the input "-1 2 3 4" is not a number.
            return Regex.IsMatch(subject, "^-?\\d+$");
        }

        public static bool IsPositiveNumeric(string subject)
        {
            //Don't change this regex. You only want to match digits.
            //eg: the input "-1 2 3 4" is not a number.
            return Regex.IsMatch(subject, "^\\d+$");
        }

        /// <summary>
        /// Passes when the trimmed text has no inner space. An empty or all-space value is allowed.
        /// A null value throws.
        /// </summary>
        public static bool IsSchoolClassValid(string SchoolClass)
        {
            // allows for no spaces
            // is schoolclass valid?
            System.Array Parts = SchoolClass.Trim().Split(" ".ToCharArray());

            if (SchoolClass.Trim() != "")
            {
                if (Parts.Length > 1)
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// An empty string passes. A null value goes on to the formatter.
        /// </summary>
        public static bool IsDateValid(string DateString)
        {
            // allows for nulls
            if (DateString != "")
            {
                string DS = Formatter.ConvertStringToParseableDateString(DateString);
                if (DS == "")
                {
                    // return 'errorCode: Package incomplete - incorrect date in date parameter
                    return false;
                }	
            }            
            return true;
        }

        /// <summary>
        /// Both strings must be understood by the formatter, and the comparison parses the
        /// formatter's output with DateTime.Parse, using the current culture.
        /// </summary>
        public static bool IsDateBeforeOrEqual(string DateStringFrom, string DateStringTo)
        {
            string DSFrom = Formatter.ConvertStringToParseableDateString(DateStringFrom);
            if (DSFrom == "")
            {
                return false;
            }
            string DSTo = Formatter.ConvertStringToParseableDateString(DateStringTo);
            if (DSTo == "")
            {
                return false;
            }

            System.DateTime DateFrom = DateTime.Parse(DSFrom);
            System.DateTime DateTo = DateTime.Parse(DSTo);

            if (DateFrom.Equals(DateTo))
            {
                return true;
            }

            // The check compares year, then month, then day, and ignores the time of day. Equal
            // calendar dates give true.
            if (DateFrom.Year > DateTo.Year)
            {
                return false;
            }
            if (DateFrom.Year < DateTo.Year)
            {
                return true;
            }

            if (DateFrom.Month > DateTo.Month)
            {
                return false;
            }
            if (DateFrom.Month < DateTo.Month)
            {
                return true;
            }
            
            if(DateFrom.Day > DateTo.Day)
            {
                return false;
            }
                return true;
        }

        /// <summary>
        /// Dashes are removed, then the value must be ten digits that pass a mod-11 check.
        /// </summary>
        public static bool IsPatientIdValid(string PatientId)
        {
            // is patientId valid?
            bool rtn = true;

            if (PatientId == null) { return false; }

            PatientId = PatientId.Replace("-", "");

            if (!IsNumeric(PatientId) | (PatientId.Trim().Length != 10))
            {
                rtn = false;
            }
            else
            {
                // The weights 4,3,2,7,6,5,4,3,2,1 are applied to the digits in turn. For example
                // "0000000011" gives 2+1=3, which is not divisible by 11, so it is invalid.
                rtn = (4 * double.Parse(Strings.Mid(PatientId, 1, 1)) + 3 * double.Parse(Strings.Mid(PatientId, 2, 1)) + 2 * double.Parse(Strings.Mid(PatientId, 3, 1)) + 7 * double.Parse(Strings.Mid(PatientId, 4, 1)) + 6 * double.Parse(Strings.Mid(PatientId, 5, 1)) + 5 * double.Parse(Strings.Mid(PatientId, 6, 1)) + 4 * double.Parse(Strings.Mid(PatientId, 7, 1)) + 3 * double.Parse(Strings.Mid(PatientId, 8, 1)) + 2 * double.Parse(Strings.Mid(PatientId, 9, 1)) + double.Parse(Strings.Mid(PatientId, 10, 1))) % 11 == 0;
            }
            return rtn;
        }


    }
}
