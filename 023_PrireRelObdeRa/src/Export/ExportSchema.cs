/*
 * Builds the text fields of a separator-delimited export record from single values such as enum
 * choices, nullable ints and booleans, dates and free text. Most helpers map a value, or its null
 * case, to a caller-chosen text and append the current `separator`, so a concrete subclass can
 * build a record by joining their results in sequence. Overloads taking `NullableInt32?` or
 * `NullableBoolean?` turn a missing value into the library's `Null` and delegate to the
 * non-nullable overload. The helpers that return raw text or numbers without a trailing separator
 * are `handleString`, `alderIÅr`, `alderIMaaneder`, `henvisningsTekst`, the person lookups and the
 * counters. `alder` puts a separator only between its two parts.
 */
using System;
using PrireRel.ObdeRa.Framework;
using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Export;
namespace PrireRel.ObdeRa.Export
{
	public abstract class ExportSchema
	{
        /// <summary>
        /// Field delimiter read at call time by every appending helper and by `handleString`.
        /// Changing it on an instance changes all output produced after the change.
        /// </summary>
        public string separator = ";";
        #region HANDLE FUNCTIONS

        /// <summary>
        /// Returns the text the caller gave for the matching choice. Any enum value not listed in
        /// the switch, including `other` in this overload, leaves `cs` empty, so the output is just
        /// the separator.
        /// </summary>
        public string handleChoices(PrireRel.ObdeRa.Framework.choices ch, string yes, string no, string dontknow, string undetermined)
        {
            string cs = "";
            switch (ch)
            {
                case PrireRel.ObdeRa.Framework.choices.yes:
                    cs = yes;
                    break;
                case PrireRel.ObdeRa.Framework.choices.no:
                    cs = no;
                    break;
                case PrireRel.ObdeRa.Framework.choices.dontknow:
                    cs = dontknow;
                    break;
                case PrireRel.ObdeRa.Framework.choices.undetermined:
                    cs = undetermined;
                    break;
            }
            return cs + separator;
        }
        /// <summary>
        /// Same mapping as the four-text overload, but `other` gets its own text. Unlisted values
        /// still produce an empty field.
        /// </summary>
        public string handleChoices(PrireRel.ObdeRa.Framework.choices ch, string yes, string no, string dontknow, string other, string undetermined)
        {
            string cs = "";
            switch (ch)
            {
                case PrireRel.ObdeRa.Framework.choices.yes:
                    cs = yes;
                    break;
                case PrireRel.ObdeRa.Framework.choices.no:
                    cs = no;
                    break;
                case PrireRel.ObdeRa.Framework.choices.dontknow:
                    cs = dontknow;
                    break;
                case PrireRel.ObdeRa.Framework.choices.other:
                    cs = other;
                    break;
                case PrireRel.ObdeRa.Framework.choices.undetermined:
                    cs = undetermined;
                    break;
            }
            return cs + separator;
        }
        public string handleChoices(PrireRel.ObdeRa.Framework.choices? ch, string yes, string no, string dontknow, string undetermined)
        {
            string cs = "";
            if (ch.HasValue)
            {
                switch (ch.Value)
                {
                    case PrireRel.ObdeRa.Framework.choices.yes:
                        cs = yes;
                        break;
                    case PrireRel.ObdeRa.Framework.choices.no:
                        cs = no;
                        break;
                    case PrireRel.ObdeRa.Framework.choices.dontknow:
                        cs = dontknow;
                        break;
                    case PrireRel.ObdeRa.Framework.choices.undetermined:
                        cs = undetermined;
                        break;
                }
            }
            else
                cs = undetermined;

            return cs + separator;
        }
        /// <summary>
        /// Maps a nullable int to a two-way code. Exactly 1 gives `one`, and every other non-null
        /// value, including 2 or negatives, gives `zero`.
        /// </summary>
        public string handleIntNullable(NullableInt32 intValue, string zero, string one, string nulls)
        {
            string cs = "";
            if (!intValue.IsNull)
            {
                if (intValue == 1)
                {
                    cs = one;
                }
                else
                {
                    cs = zero;
                }
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        public string handleIntNullableBoolean(NullableInt32 intValue, string nulls)
        {
            // The "0" default covers both zero and negative values. Only the branches below
            // replace it.
            string cs = "0";
            if (!intValue.IsNull)
            {
                // Any value of 1 or more counts as true. For example, 3 gives "1;" and -2 gives
                // "0;".
                if ((intValue >= 1))
                {
                    cs = "1";
                }
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }

        public string handleIntNullableBoolean(Int32? intValue, string nulls)
        {
            string cs = "0";
            if (intValue.HasValue)
            {
                if (intValue.Value >= 1)
                {
                    cs = "1";
                }
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        /// <summary>
        /// True gives "1", false keeps "0", and null gives the caller's `nulls` text.
        /// </summary>
        public string handleNullableBoolean(Boolean? nullableBooleanValue, string nulls)
        {
            string cs = "0";
            if (nullableBooleanValue.HasValue)
            {
                if (nullableBooleanValue.Value == true)
                {
                    cs = "1";
                }
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        public string handleIntNullableValue(NullableInt32 intValue, string nulls)
        {
            string cs = "";
            if (!intValue.IsNull)
            {
                cs = intValue.ToString();
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        public string handleIntNullableValue(Int32? intValue, string nulls)
        {
            string cs = "";
            if (intValue.HasValue)
            {
                cs = intValue.Value.ToString();
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        /// <summary>
        /// `Nullable&lt;int&gt;.ToString()` returns the value's text when `HasValue` is true, so
        /// the output matches `handleIntNullableValue(Int32?, string)`.
        /// </summary>
        public string handleIntNullableValueProper(Int32? intValue, string nulls)
        {
            string cs = "";
            if (intValue.HasValue)
            {
                cs = intValue.ToString();
            }
            else
            {
                cs = nulls;
            }
            return cs + separator;
        }
        /// <summary>
        /// Left-pads the text with zeros up to `length`. For example, 7 with length 3 gives "007;".
        /// Text already at or over `length` is left unchanged.
        /// </summary>
        public string handleIntNullableValue(NullableInt32 intValue, string nulls, int length)
        {
            string cs = "";
            if (!intValue.IsNull)
            {
                cs = intValue.ToString();
            }
            else
            {
                cs = nulls;
            }
            // An empty field is not padded, so an empty `nulls` text stays empty. A non-empty
            // `nulls` text is zero-padded just like a number.
            if (!cs.Equals(""))
            {
                while (cs.Length < length)
                {
                    cs = "0" + cs;
                }
            }

            return cs + separator;
        }
        /// <summary>
        /// Treats a missing wrapper as the library's null value, so the `nulls` text is used and
        /// then padded.
        /// </summary>
        public string handleIntNullableValue(NullableInt32? intValue, string nulls, int length)
        {
            return handleIntNullableValue(intValue ?? NullableInt32.Null, nulls, length);
        }
        public string handleIntNullableValue(Int32? intValue, string nulls, int length)
        {
            string cs = "";
            if (intValue.HasValue)
            {
                cs = intValue.Value.ToString();
            }
            else
            {
                cs = nulls;
            }
            if (!cs.Equals(""))
            {
                while (cs.Length < length)
                {
                    cs = "0" + cs;
                }
            }

            return cs + separator;
        }


        public string handleIntNullableValueProper(Int32? intValue, string nulls, int length)
        {
            string cs = "";
            if (intValue.HasValue)
            {
                cs = intValue.ToString();
            }
            else
            {
                cs = nulls;
            }
            if (!cs.Equals(""))
            {
                while (cs.Length < length)
                {
                    cs = "0" + cs;
                }
            }
            return cs + separator;
        }
        /// <summary>
        /// Returns a plain int with no separator, giving `nulls` as the fallback number for a
        /// missing value.
        /// </summary>
        public int handleIntNullableIntValue(NullableInt32 intValue, int nulls)
        {
            int cs = 0;
            if (!intValue.IsNull)
            {
                cs = (int)intValue;
            }
            else
            {
                cs = nulls;
            }

            return cs;
        }
        public int handleIntNullableIntValue(Int32? intValue, int nulls)
        {
            int cs = 0;
            if (intValue.HasValue)
            {
                cs = intValue.Value;
            }
            else
            {
                cs = nulls;
            }
            return cs;
        }
        /// <summary>
        /// Dates are written as two-digit day, two-digit month and four-digit year with no inner
        /// delimiters. A null date writes `nulls` followed by the separator.
        /// </summary>
        public string handleDateTimeNullable(NullableDateTime NullDateTime, string nulls)
        {
            string st = nulls;
            if (!NullDateTime.IsNull)
                st = NullDateTime.Value.ToString("ddMMyyyy");

            st = st + separator;
            return st;
        }
        public string handleDateTime(DateTime dt)
        {
            return dt.ToString("ddMMyyyy") + separator;
        }
        /// <summary>
        /// Unlike `handleDateTime`, the two listed placeholder values become an empty field
        /// followed by only the separator.
        /// </summary>
        public string handleDateTimeTrim(DateTime dt)
        {
            string s = "";
            s = dt.ToString("ddMMyyyy");

            // A date that formats as 01010101 (1 January 0101) or 01010001 (the unset minimum
            // date) is written as an empty field. Every other date is written in full.
            if (s.Equals("01010101") || s.Equals("01010001"))
            {
                s = "";
            }
            s = s + separator;
            return s;
        }
        /// <summary>
        /// The separator is appended in both branches, so a null value still occupies one field.
        /// </summary>
        public string handleBooleanNullable(NullableBoolean nb, string trueValue, string falseValue, string nullValue)
        {
            string rs = "";
            if (!nb.IsNull)
            {
                if (nb.IsTrue) rs = trueValue; else rs = falseValue;
                rs += separator;
            }
            else
                rs = nullValue + separator;

            return rs;
        }
        public string handleBooleanNullable(NullableBoolean? nb, string trueValue, string falseValue, string nullValue)
        {
            return handleBooleanNullable(nb ?? NullableBoolean.Null, trueValue, falseValue, nullValue);
        }
        public string handleBooleanNullable(Boolean? nb, string trueValue, string falseValue, string nullValue)
        {
            string rs = "";
            if (nb.HasValue)
            {
                if (nb.Value) rs = trueValue; else rs = falseValue;
                rs += separator;
            }
            else
                rs = nullValue + separator;

            return rs;
        }
        /// <summary>
        /// Default codes are true "1" and false or null "0", so false and null cannot be told apart
        /// in the output.
        /// </summary>
        public string handleBooleanNullable(NullableBoolean nb)
        {
            return handleBooleanNullable(nb, "1", "0", "0");
        }
        public string handleBooleanNullable(NullableBoolean? nb)
        {
            return handleBooleanNullable(nb ?? NullableBoolean.Null, "1", "0", "0");
        }
        public string handleBooleanNullable(Boolean? nb)
        {
            return handleBooleanNullable(nb, "1", "0", "0");
        }
        public string handleBooleanNullable100(NullableBoolean nb)
        {
            return handleBooleanNullable(nb, "1", "0", "0");
        }

        public string handleBooleanNullable100(NullableBoolean? nb)
        {
            return handleBooleanNullable(nb ?? NullableBoolean.Null);
        }
        /// <summary>
        /// This variant writes false as "2", so it stays distinct from null, which is written as
        /// "0".
        /// </summary>
        public string handleBooleanNullable120(NullableBoolean nb)
        {
            return handleBooleanNullable(nb, "1", "2", "0");
        }
        public string handleBooleanNullable120(NullableBoolean? nb)
        {
            return handleBooleanNullable(nb ?? NullableBoolean.Null, "1", "2", "0");
        }
        /// <summary>
        /// Folds three flags into one code. Later flags win, so if the first and third are both
        /// true the result is "3". If none is true, the result is "0".
        /// </summary>
        public string handle3BooleanNullable(NullableBoolean bool1, NullableBoolean bool2, NullableBoolean bool3)
        {
            string res = "0";
            if (bool1.IsTrue) res = "1";
            if (bool2.IsTrue) res = "2";
            if (bool3.IsTrue) res = "3";
            return res + separator;
        }
        /// <summary>
        /// Only 1 and 0 are mapped. Any other int, such as 5, is written as a literal "0" whatever
        /// `zeroValue` is.
        /// </summary>
        public string handleIntBoolean(Int32 value, string oneValue, string zeroValue)
        {
            string res = "0";
            if (value == 1) res = oneValue;
            if (value == 0) res = zeroValue;
            res += separator;
            return res;
        }
        public string handleIntBoolean(Int32? value, string oneValue, string zeroValue, string nullValue)
        {
            // Lifted comparisons with null are false, so a null value, like any value other than 0
            // or 1, keeps `nullValue`.
            string res = nullValue;
            if (value == 1) res = oneValue;
            if (value == 0) res = zeroValue;
            res += separator;
            return res;
        }
        /// <summary>
        /// Returns the cleaned text without appending a separator, so the caller must add one. A
        /// null input gives an empty string.
        /// </summary>
        public string handleString(string stringValue, string replaceSeparator)
        {
            string res = "";
            if (replaceSeparator == null) replaceSeparator = "";
            if (stringValue != null)
            {
                // Every occurrence of the current separator is replaced, so free text cannot split
                // the record into extra fields. Line breaks and tabs are then removed so the
                // record stays on one line.
                res = stringValue.Replace(separator, replaceSeparator);
                res = res.Replace("\n", "");
                res = res.Replace("\r", "");
                res = res.Replace("\t", "");
            }
            return res;
        }

        public string GetDentistInitials(string DentistID)
        {
            // Looks the person up by id through the shared person data manager. The explicit cast
            // throws if the returned object is not a `DentistObject`.
            General.DentistObject dent = (General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(DentistID);
            // A missing person is written as "?" instead of failing.
            if (dent == null)
            {
                return "?";
            }
            else
            {
                return dent.Initials;
            }
        }

        public string handleBool(bool boolValue, string trueValue, string falseValue)
        {
            string res = "";
            if (boolValue)
            {
                res += trueValue + separator;
            }
            else
            {
                res += falseValue + separator;
            }
            return res;
        }
        /// <summary>
        /// A null flag is treated as false.
        /// </summary>
        public string handleBool(bool? boolValue, string trueValue, string falseValue)
        {
            return handleBool(boolValue ?? false, trueValue, falseValue);
        }
        public string handleBool(bool boolValue)
        {
            string res = "";
            if (boolValue)
            {
                res += "1" + separator;
            }
            else
            {
                res += "0" + separator;
            }
            return res;
        }
        public string handleBool(bool? boolValue)
        {
            return handleBool(boolValue ?? false);
        }
        /// <summary>
        /// Writes `entries` fields that each hold "0". For example, 3 gives "0;0;0;". Zero or a
        /// negative count gives an empty string.
        /// </summary>
        public string generateFalse(int entries)
        {
            string res = "";
            for (int i = 0; i < entries; i++)
            {
                res += "0" + separator;
            }
            return res;
        }

        /// <summary>
        /// Gives age as whole years and months from the month and day numbers, joined by the
        /// separator with none after. Example: birth month 3 day 15, target month 1 day 10, years
        /// ten apart. The target month is earlier, so years = 9, and day 10 is not after 15, so
        /// months = 12 - 3 + 1 - 2 = 8, giving "9;8".
        /// </summary>
        public string alder(DateTime DOB, DateTime OnDate)
        {
            // nye opfindelser
            int m1 = DOB.Month;
            int m2 = OnDate.Month;

            int year1 = DOB.Year;
            int year2 = OnDate.Year;

            double months;
            double years;

            // Years are reduced by one only when the target month comes before the birth month.
            // Days are not compared here.
            if (m2 >= m1)
                years = year2 - year1;
            else
                years = year2 - year1 - 1;

            // When the target month is the same as or later than the birth month, months is the
            // plain month difference and the day of month is not used.
            if (m2 >= m1)
                months = m2 - m1;
            else
            {
                if (OnDate.Day > DOB.Day)
                    months = 12 - m1 + m2 - 1;
                else
                    months = 12 - m1 + m2 - 2;
            }

            // A double concatenates to its whole-number text here, for example "9" rather than
            // "9.0".
            return years + separator + months;
        }
        /// <summary>
        /// Whole years by the same month-only rule as `alder`, returned without a separator.
        /// </summary>
        public string alderIÅr(DateTime DOB, DateTime OnDate)
        {
            // nye opfindelser
            int m1 = DOB.Month;
            int m2 = OnDate.Month;

            int year1 = DOB.Year;
            int year2 = OnDate.Year;

            double years;

            if (m2 >= m1)
                years = year2 - year1;
            else
                years = year2 - year1 - 1;

            return years + "";
        }
        /// <summary>
        /// Delegates to `AgeCalculator.MonthsBetween` and returns its text without a separator.
        /// </summary>
        public string alderIMaaneder(DateTime DOB, DateTime OnDate)
        {
            return PrireRel.Framework.AgeCalculator.MonthsBetween(DOB, OnDate).ToString();
        }

            /// <summary>
            /// Maps three booking type ids to fixed referral texts. Any other id gives an empty
            /// string.
            /// </summary>
            public string henvisningsTekst(int bookingTypeId)
            {
                string res = "";
                switch (bookingTypeId)
                {
                    case 600000006: //henvisning af egen indsats [1]
                        res = "Henvisning til egen indsats";
                        break;
                    case 600000007: //henvisning til anden [2]
                        res = "Henvisning til andre";
                        break;
                    case 600000008: //henvisning til tværfaglig aktivitet [3]
                        res = "Henvisning til tværfaglig gruppe";
                        break;
                    default:
                        break;
                }
                return res;
            }

            public string iDanmarkSiden(DateTime DOB)
            {
                // nye opfindelser
                int m1;
                int m2;

                int year1;
                int year2;

                double months;
                double years;

                DateTime dd;

                // Measures up to the current local clock, so the result depends on when the export
                // runs.
                dd = DateTime.Now;

                m1 = DOB.Month;
                m2 = dd.Month;

                year1 = DOB.Year;
                year2 = dd.Year;

                // Uses the same year and month arithmetic as `alder`, with the current time as the
                // target date.
                if (m2 >= m1)
                    years = year2 - year1;
                else
                    years = year2 - year1 - 1;

                if (m2 >= m1)
                    months = m2 - m1;
                else
                {
                    if (dd.Day > DOB.Day)
                        months = 12 - m1 + m2 - 1;
                    else
                        months = 12 - m1 + m2 - 2;
                }

                string st = "";

                // Single-digit values get a leading zero, so 5 years and 8 months become "05;08;".
                // Values of 10 or more are written as they are.
                if (years <= 9)
                    st = st + "0" + years;
                else
                    st = st + years;

                st = st + separator;

                if (months <= 9)
                    st = st + "0" + months;
                else
                    st = st + months;

                st = st + separator;

                return st;
            }

            /// <summary>
            /// Counts how often `c` occurs in `s`. Each search restarts one past the last match, so
            /// every occurrence is counted once. An empty string gives 0.
            /// </summary>
            public int CountChar(char c, string s)
            {
                int offset = 0;
                int count = 0;

                while ((offset = s.IndexOf(c, offset)) != -1)
                {
                    count++;
                    offset++;
                }

                return count;
            }

            public int CountDays(DateTime dateFrom, DateTime dateTo, bool including)
            {
                // `TimeSpan.Days` counts only whole days. For example, a span of 2 days and 5
                // hours counts as 2, or 3 when `including` adds the end day. A `dateTo` earlier
                // than `dateFrom` gives a negative count.
                return (dateTo - dateFrom).Days + (including ? 1 : 0);
            }

        /// <summary>
        /// Uses the same lookup as `GetDentistInitials`, with the numeric id converted to a string,
        /// and returns "?" for a missing person.
        /// </summary>
        public string GetLoginId(int personId)
        {
            General.DentistObject dent = (General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(personId.ToString());
            if (dent == null)
            {
                return "?";
            }
            else
            {
                return dent.LoginId;
            }
        }
        #endregion HANDLE FUNCTIONS

    }
}
