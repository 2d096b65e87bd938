using System;
using System.Text.RegularExpressions;
using PrireRel.CybeTor.Data;
using PrireRel.Data.Filters;



namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Static text checks shared by ValidationSchema and the ValidationMethod dispatch below, each
	/// returning true when the text passes.
	/// </summary>
	public class Validators
	{

		public static bool IsValid(string s, ValidationMethod method)
		{
			switch (method)
			{
				case ValidationMethod.CPR:
					return IsValidCPR(s);
                case ValidationMethod.PartialCPR:
                    return IsValidPartialCPR(s);
                case ValidationMethod.Email:
					return IsValidEmail(s);
				case ValidationMethod.Blank:
					// Returns IsBlank's result, which is true for empty or whitespace text.
					return IsBlank(s);
				case ValidationMethod.Integer:
					return IsValidInt(s);
				case ValidationMethod.ZIPCode:
					return IsValidZip(s);
				case ValidationMethod.Phone:
					return IsValidPhone(s);
				case ValidationMethod.ToothLocation:
					return IsValidToothLocation(s);
				case ValidationMethod.Undefined:
					return true;
				default:
					// Any enum value not listed above throws, in both this switch and
					// GetErrorMessage.
					throw new Exception("Unsupported Validation method "+method.ToString());
			}
		}

		public static string GetErrorMessage(ValidationMethod method)
		{
			switch (method)
			{
				case ValidationMethod.CPR:
					return "Ugyldigt CPR";
                case ValidationMethod.PartialCPR:
                    return "Ugyldigt CPR";
                case ValidationMethod.Email:
					return "Ugyldigt Email";
				case ValidationMethod.Blank:
					return "Du skal angive en værdi!";
				case ValidationMethod.Integer:
					return "Ugyldigt nummer";
				case ValidationMethod.ZIPCode:
					return "Ugyldigt Zip";
				case ValidationMethod.Phone:
					return "Ugyldigt phone";
				case ValidationMethod.ToothLocation:
					return "Ugyldigt lok";
				case ValidationMethod.Undefined:
					return "";
				default:
					throw new Exception("Unsupported Validation method "+method.ToString());
			}
		}

		/// <summary>
		/// Check that the string is a valid CPR-number. This method just checks the form of the string and doesn't go agains any chache or database
		/// </summary>
		public static bool IsValidCPR(string cpr)
		{
			// The format check runs first, so the full check is applied only to text in CPR shape.
			if (!IsValidPartialCPR(cpr))
				return false;
            return PrireRel.Framework.Validators.IsCPRValid(cpr);
        }

        /// <summary>
        /// Check if it is a valid format CPR
        /// </summary>
        public static bool IsValidPartialCPR(string cpr)
        {
            // Accepts partial input: each character must be a digit, except that position 7 may be
            // '-'. "010203-1234" and "0102" pass; "01020312345" fails because 11 characters
            // require the dash. A null string throws.
            if (cpr.Length == 0)
                return true;
            System.Collections.IEnumerator e = cpr.GetEnumerator();
            int i = 0;
            bool signsignInThere=false;
            while (e.MoveNext())
            {
                char c = (char)e.Current;
                ++i;
                bool digit = (c >= '0' && c <= '9') || (c == '-' && i == 7);
                if (i == 7)
                    signsignInThere=(c == '-');
                if (!digit)
                    return false;
            }
            if (!signsignInThere && cpr.Length == 11) // it is 11 and the signsign is not in there
                return false;
            return true;
        }

		public static bool IsValidEmail(string email)
		{
			Regex r = new Regex(    @"^\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$"        );

			return r.IsMatch(email);
		}

		public static bool IsBlank(string text)
		{
			if (text == null) return true;
			return (text.Trim().Length == 0);
		}

		public static bool IsValidInt(string strint)
		{
			try
			{
				// Null, non-numeric or out-of-range text such as "2147483648" makes Parse throw,
				// and that yields false.
				int.Parse(strint);
				return true;
			}
			catch (Exception)
			{
			}
			return false;
		}

		public static bool IsValidZip(string zipcode)
		{
			int temp;
			if (!int.TryParse(zipcode,out temp))
				return false;

            // Valid only when exactly one zip record has this number. Leading zeros are dropped,
            // so "0800" is looked up as "800".
            if (DataManagerFactory.ZipDataManager.GetDataList(new SingleFieldFilter("zipId",temp.ToString())).ToArrayList().Count==1)
				return true;
			return false;
		}
        		
		public static bool IsValidPhone(string text)
		{
			if (text == null) return false;
			// Any non-empty text passes, including spaces.
			return (text.Length != 0);
		}

        public static bool IsValidMoney(string strm)
        {
            // One leading minus is removed before matching. The pattern allows dot-grouped
            // thousands ("1.234,56"), plain integers without a leading zero ("1234,5"), "0,25", a
            // bare fraction (",5"), and the empty string, so "-" alone also passes.
            if (strm.StartsWith("-")) strm=strm.Substring(1);
            Regex r = new Regex(@"^([1-9]{1}[\d]{0,2}(\.[\d]{3})*(\,[\d]{0,2})?|[1-9]{1}[\d]{0,}(\,[\d]{0,2})?|0(\,[\d]{0,2})?|(\,[\d]{1,2})?)$");
            return r.IsMatch(strm);
        }

	    public static bool IsValidToothLocation(string loc)
	    {
	        try
	        {
	            // Exactly two characters, a sign then a digit from 1 to 8 or a digit then a sign:
	            // "+3" and "5-" pass, "+9" fails, and "++" fails when Parse throws inside the try.
	            if (loc.Length!=2) return false;
	            if (loc.StartsWith("+")||loc.StartsWith("-"))
	            {
	                int iloc = int.Parse(loc.Substring(1,1));
	                if (iloc>0 && iloc <9) return true;
	            }
	            if (loc.EndsWith("+")||loc.EndsWith("-"))
	            {
	                int iloc = int.Parse(loc.Substring(0,1));
	                if (iloc>0 && iloc <9) return true;
	            }
	        }
	        catch (Exception)
	        {
	        }
	        return false;
	    }
	}
}
