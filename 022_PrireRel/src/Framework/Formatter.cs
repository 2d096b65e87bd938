namespace PrireRel.Framework
{
	using System;

	/// <summary>
	/// Formats CPR numbers and dates as the user interface shows and the parsers expect them.
	/// </summary>
	public class Formatter
	{
		/// <summary>
		/// A ten-character CPR number gets its dash, "0102031234" becomes "010203-1234". Other
		/// input is returned unchanged.
		/// </summary>
		public static string MassageCPRString(string S)
		{
			if (S == null)
			{
				return S;
			}
			if (S.Length == 10)
			{
				return S.Substring(0, 6) + "-" + S.Substring(6, 4);
			}
			return S;
		}

		/// <summary>
		/// Turns a day-month-year text ("5/9/76", "05.09.1976", "5-9-1976") into
		/// "1976-09-05T00:00:00.0". Two-digit years from 50 up are 19xx, below 50 20xx. Returns
		/// "" for text that is not such a valid date.
		/// </summary>
		public static string ConvertStringToParseableDateString(string s)
		{
			if (s == null || s == "")
			{
				return "";
			}
			string day, month, year;
			try
			{
				s = s.Trim();
				s = s.Replace("/", "-");
				s = s.Replace(".", "-");
				s = s.Replace(",", "-");
				s = s.Replace(" ", "-");

				day = s.Substring(0, s.IndexOf("-", 0));
				s = s.Remove(0, day.Length + 1);
				if (day.Length == 1) day = "0" + day;

				month = s.Substring(0, s.IndexOf("-", 0));
				s = s.Remove(0, month.Length + 1);
				if (month.Length == 1) month = "0" + month;

				year = s;
				if (year.Length == 1 || year.Length == 3)
				{
					return "";
				}
				else if (year.Length == 2)
				{
					year = (Int32.Parse(year) >= 50 ? "19" : "20") + year;
				}

				s = year + "-" + month + "-" + day + "T00:00:00.0";
				DateTime.Parse(s, System.Globalization.CultureInfo.InvariantCulture);
				return s;
			}
			catch (Exception)
			{
				return "";
			}
		}
	}
}
