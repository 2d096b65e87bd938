/*
 * Provides static checks for CPR numbers, email addresses, zip codes, phone numbers, whole numbers
 * and decimal values; each takes the text and returns true or false. The CPR check is split in two
 * stages. IsValidPartialCPR tests which characters appear and where, and IsCPRValid then tests the
 * length, the digits and a weighted checksum.
 */
using System;
using System.Text.RegularExpressions;

namespace PrireRel.Controls
{
	/// <summary>
	/// Summary description for Validators.
	/// </summary>
	public class Validators
	{
        #region Cpr

        public static bool IsValidCPR(string cpr)
        {
            // An X or Y as the eighth digit (after a dash at the seventh place) marks a new number.
            int eighth = cpr.IndexOf('-') == 6 ? 8 : 7;
            // An X or Y is turned into 0 only for the character test, and IsCPRValid still gets
            // the original string. For example, "010101-1X34" has its dash at index 6, so index 8
            // is the one checked.
            if (!IsValidPartialCPR(cpr.Length > eighth && (cpr[eighth] == 'X' || cpr[eighth] == 'Y') ? cpr.Remove(eighth, 1).Insert(eighth, "0") : cpr))
                return false;

            return (IsCPRValid(cpr));
        }


        private static bool IsCPRValid(string cpr)
        {
            bool isValid = true;

            if (cpr != null)
            {
                cpr = cpr.Replace("-", "");

                if (cpr.Trim().Length != 10)
                {
                    isValid = false;
                }
                else
                {
                    // With the dash removed, the eighth digit is at index 7, so "0101011X34"
                    // returns true here without the checksum.
                    if (cpr.Substring(7, 1) == "X" ||
                        cpr.Substring(7, 1) == "Y")
                    {
                        //It is one of the new cprs. Just approve it immediatly!
                        return true;
                    }

                    try
                    {
                        Int64.Parse(cpr);
                    }
                    catch
                    {
                        return false;
                    }

                    try
                    {
                        // Weights 4,3,2,7,6,5,4,3,2,1 over the ten digits. For "0101011232" the
                        // sum is 0+3+0+7+0+5+4+6+6+2 = 33, and 33 % 11 = 0, so it passes.
                        double num_0_a = 4 * int.Parse(cpr.Substring(0, 1));
                        double num_1_a = 3 * int.Parse(cpr.Substring(1, 1));
                        double num_2_a = 2 * int.Parse(cpr.Substring(2, 1));
                        double num_3_a = 7 * int.Parse(cpr.Substring(3, 1));
                        double num_4_a = 6 * int.Parse(cpr.Substring(4, 1));
                        double num_5_a = 5 * int.Parse(cpr.Substring(5, 1));
                        double num_6_a = 4 * int.Parse(cpr.Substring(6, 1));
                        double num_7_a = 3 * int.Parse(cpr.Substring(7, 1));
                        double num_8_a = 2 * int.Parse(cpr.Substring(8, 1));
                        double num_9_a = int.Parse(cpr.Substring(9, 1));

                        double check = (num_0_a + num_1_a + num_2_a + num_3_a + num_4_a + num_5_a + num_6_a + num_7_a + num_8_a + num_9_a);

                        return (check % 11 == 0);
                    }
                    catch
                    {
                        isValid = false;
                    }
                }
            }
            else
            {
                isValid = false;
            }
            return (isValid);
        }

        /// <summary>
        /// Tests characters only: digits anywhere, a dash only at the seventh position, and an
        /// empty string passes.
        /// </summary>
        public static bool IsValidPartialCPR(string cpr)
        {
            if (cpr.Length == 0)
                return true;

            System.Collections.IEnumerator myEnumerator = cpr.GetEnumerator();

            int pos = 0;
            bool allMatch = true;
            bool dash = false;
            while (myEnumerator.MoveNext())
            {
                Char c = (Char)myEnumerator.Current;
                pos++;
                allMatch = ((c >= '0' && c <= '9') || (c == '-' && pos == 7));

                if (pos == 7)
                    dash = c == '-';

                if (!allMatch)
                {
                    return false;
                }
            }

            // An 11-character input must have its dash at the seventh position: "010101-1232"
            // passes, but eleven digits fail.
            if (!dash && cpr.Length == 11)
                return false;

            return true;
        }
        #endregion

		public static bool IsValidEmail(string email)
		{
			// Requires word characters, optionally joined by -, + or ., then @, then domain parts
			// that contain at least one dot before the last part.
			Regex re = new Regex(@"^\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$");

			return re.IsMatch(email);
		}

		/// <summary>
		/// Only null or an empty string count as blank; whitespace such as " " does not.
		/// </summary>
		public static bool IsBlank(string text)
		{
			if (text == null)
			{
				return true;
			}

			if (text.Length == 0)
				return true;

			return false;
		}

		public static bool IsValidZip(string zipcode)
		{
			// Requires exactly four characters that Convert.ToInt32 can parse, as in "2100".
			if (zipcode.Length != 4)
				return false;

			try
			{
				int i = Convert.ToInt32(zipcode);
				return true;
			}
			catch
			{
				return false;
			}
		}

		public static bool IsValidPhone(string text)
		{

			System.Collections.IEnumerator myEnumerator = text.GetEnumerator();

			// Requires at least eight characters, each a digit, space, dash or plus; "12 34 56 78"
			// passes.
			if (text.Length < 8)
				return false;

			bool allMatch = true;
			while (myEnumerator.MoveNext())
			{
				Char c = (Char)myEnumerator.Current;

				allMatch = (c >= '0' && c <= '9') ||
					c == ' ' || c == '-' || c == '+';

				if (!allMatch)
				{
					return false;
				}
			}
			return true;
		}

		public static bool IsValidNumber(string text)
		{
			Int64 i;
			// Uses Int64.TryParse, so "12.5" or a value beyond the 64-bit range fails.
			return Int64.TryParse(text, out i);
		}

		public static bool IsValidCurrency(string text)
		{
			double d;
			// Double.TryParse uses the current culture, so the decimal separator it accepts
			// depends on the machine's settings.
			return Double.TryParse(text, out d);
		}
	}
}
