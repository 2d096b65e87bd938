/*
 * Turns record values into display strings for print data sets, and loads the journal schema data
 * a print needs for a child or parent. The value formatters map bools, ints, the NullableTypes
 * wrappers, choices values and dates to text. Set values become the check mark "X" or Danish
 * yes/no words, and missing or false values usually become an empty string. The lookup formatters
 * fetch dentists, languages, zip codes, classes and institutions by string ID through the static
 * DataManagerFactory managers, and fall back to "" or "?" when nothing is found. Each schema
 * getter builds a business manager from an ID and the shared journal managers, takes the first
 * active course, reads one or more of its headers, and casts the data object stored for each
 * header. The helpers at the end create and fill the DataTable columns the print data sets use.
 */
using System;
using System.Linq;

using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// Has only static members and one constant, so callers use it without an instance and no state
	/// is shared between calls.
	/// </summary>
	internal class FormatHelper
	{
		/// <summary>
		/// The check mark text returned by GetString, GetCheckMark and GetStringFromTristat* when a
		/// value counts as set. GetCheckYes, GetCheckNo and GetCheckDontKnow write a literal "X"
		/// instead, so changing this constant does not change their output.
		/// </summary>
		public const string CONST_CHECK = "X";

		#region Convert values to strings static

		/// <summary>
		/// Gives the check mark only for a nullable bool that holds true. Null and false both print
		/// as empty.
		/// </summary>
		public static string GetString(bool? value)
		{
			return GetCheckMark(value);
		}

		/// <summary>
		/// Gives the check mark for true and "" for false, so a printed field is either "X" or
		/// blank.
		/// </summary>
		public static string GetString(bool value)
		{
			return GetCheckMark(value);
		}

		/// <summary>
		/// Checks IsTrue first, then IsFalse, and falls through to the null case. False and null
		/// both give "", so this output cannot tell them apart. GetStringYesNo(NullableBoolean)
		/// prints "Nej" for false when that difference matters.
		/// </summary>
		public static string GetString(NullableTypes.NullableBoolean Value)
		{
			if (Value.IsTrue)
				return CONST_CHECK;
			else if (Value.IsFalse)
				return "";
			else
				return "";
		}

        /// <summary>
        /// Finds the person by the integer ID turned into text and returns that person's initials.
        /// The result is cast straight to DentistObject, so the ID must refer to a dentist record.
        /// </summary>
        public static string GetDentistInitials(int DocumentedBy)
        {
            PrireRel.General.DentistObject Dentist = (PrireRel.General.DentistObject)(Data.DataManagerFactory.personDataManager.GetObjectByID(DocumentedBy.ToString()));
            // A missing person gives "?" rather than blank, so the printed field shows that the
            // lookup failed rather than looking unfilled.
            if(Dentist == null)
                return "?";
            return Dentist.Initials;
        }

		/// <summary>
		/// Replaces null with "" so report fields never receive a null reference. Any other string,
		/// including whitespace, is returned unchanged.
		/// </summary>
		public static string GetString(string s)
		{
			if (s == null)
			{
				return "";
			}
			else
			{
				return s;
			}
		}

		/// <summary>
		/// A null value is treated as 0, which selects the empty first entry. Numbers 1 to 12 give
		/// Danish month names, for example 3 gives "Marts". Negative numbers and numbers above 12
		/// give "".
		/// </summary>
		public static string GetMonth(NullableTypes.NullableInt32 Value)
		{
			int value = 0;
			if (!Value.IsNull)
			{
				value = Value.Value;
			}
			// Slot 0 is empty so that a month number indexes the array directly, with no
			// subtraction of one.
			string[] month = { "", "Januar", "Februar", "Marts", "April", "Maj", "Juni", "Juli", "August", "September", "Oktober", "November", "December" };
			// This range check keeps the index inside the 13-entry array. Without it, 13 or -1
			// would throw IndexOutOfRangeException.
			if (value >= 0 && value <= 12)
			{
				return month[value];
			}
			else
			{
				return "";
			}
		}

        /// <summary>
        /// Follows the same rules as the NullableInt32 overload: null and 0 give "", 1 to 12 give a
        /// month name, and anything else gives "".
        /// </summary>
        public static string GetMonth(int? Value)
        {
            int value = 0;
            if (Value != null)
            {
                value = Value.Value;
            }
            string[] month = { "", "Januar", "Februar", "Marts", "April", "Maj", "Juni", "Juli", "August", "September", "Oktober", "November", "December" };
            if (value >= 0 && value <= 12)
            {
                return month[value];
            }
            else
            {
                return "";
            }
        }

		/// <summary>
		/// Looks up the language whose ID is the value's text and returns its Name. A null value
		/// and an unknown ID both give "".
		/// </summary>
		public static string GetLanguage(NullableTypes.NullableInt32 Value)
		{
			if (!Value.IsNull)
			{
                // The key is built from the wrapper's own ToString(), while the int? overload
                // calls ToString() on the unwrapped int.
                PrireRel.ObdeRa.Language.DL.LanguageObject language = (PrireRel.ObdeRa.Language.DL.LanguageObject)Data.DataManagerFactory.languageDataManager.GetObjectByID(Value.ToString());
				if (language != null)
				{
                    return language.Name;
				}
				else
				{
					return "";
				}
			}
			else
			{
				return "";
			}
		}

        /// <summary>
        /// Looks up the language by the unwrapped int as text and returns its Name, or "" when the
        /// value is null or no language matches.
        /// </summary>
        public static string GetLanguage(int? Value)
        {
            if (Value != null)
            {
                PrireRel.ObdeRa.Language.DL.LanguageObject language = (PrireRel.ObdeRa.Language.DL.LanguageObject)Data.DataManagerFactory.languageDataManager.GetObjectByID(Value.Value.ToString());
                if (language != null)
                {
                    return language.Name;
                }
                else
                {
                    return "";
                }
            }
            else
            {
                return "";
            }
        }

		/// <summary>
		/// Returns the zip number, or 9999 when it is null. Callers receive an int in every case,
		/// never an empty value.
		/// </summary>
		public static int GetZip(NullableTypes.NullableInt32 zip)
		{
			if (!zip.IsNull)
			{
				return zip.Value;
			}
			else
			{
				return 9999;
			}
		}

        /// <summary>
        /// Returns the same 9999 fallback as the NullableInt32 overload, so both input forms print
        /// alike.
        /// </summary>
        public static int GetZip(int? zip)
        {
            if (zip != null)
            {
                return zip.Value;
            }
            else
            {
                return 9999;
            }
        }

        /// <summary>
        /// Looks up the zip record by the zip number as text and returns its City as a string. A
        /// null zip or an unknown code gives "".
        /// </summary>
        public static string GetCity(NullableTypes.NullableInt32 zip)
        {
            if (!zip.IsNull)
            {
                PrireRel.General.ZipObject zipObj = (PrireRel.General.ZipObject)Data.DataManagerFactory.zipDataManager.GetObjectByID(zip.ToString());
                if (zipObj != null)
                {
                    return zipObj.City.ToString();
                }
                else
                {
                    return "";
                }
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// Gives the same results as the NullableInt32 overload, but builds the lookup key from the
        /// unwrapped int.
        /// </summary>
        public static string GetCity(int? zip)
        {
            if (zip != null)
            {
                PrireRel.General.ZipObject zipObj = (PrireRel.General.ZipObject)Data.DataManagerFactory.zipDataManager.GetObjectByID(zip.Value.ToString());
                if (zipObj != null)
                {
                    return zipObj.City.ToString();
                }
                else
                {
                    return "";
                }
            }
            else
            {
                return "";
            }
        }

		/// <summary>
		/// Prints the number with int.ToString(), or "" for null, so a 0 still prints as "0" and
		/// does not vanish.
		/// </summary>
		public static string GetInt(NullableTypes.NullableInt32 Value)
		{
			if (!Value.IsNull)
			{
				return Value.Value.ToString();
			}
			else
			{
				return "";
			}
		}

        /// <summary>
        /// Prints the number, or "" for null. Unlike GetString(int?), which gives a check mark,
        /// this keeps the actual value.
        /// </summary>
        public static string GetInt(int? Value)
        {
            if (Value != null)
            {
                return Value.Value.ToString();
            }
            else
            {
                return "";
            }
        }

		/// <summary>
		/// Maps yes, no and dontknow to "Ja", "Nej" and "Ved ikke". The other value and anything
		/// not listed give "".
		/// </summary>
		public static string GetString(PrireRel.ObdeRa.Framework.choices Value)
		{
			switch (Value)
			{
				case PrireRel.ObdeRa.Framework.choices.yes:
					return "Ja";
				case PrireRel.ObdeRa.Framework.choices.no:
					return "Nej";
				case PrireRel.ObdeRa.Framework.choices.dontknow:
					return "Ved ikke";
				default:
					return "";
			}
		}

		/// <summary>
		/// Lets the caller replace the text for each choice. A null replacement falls back to the
		/// default text from GetString(choices). For example, no with No = null gives "Nej", and
		/// other with Other = null gives "". Undetermined covers every value outside the four named
		/// cases.
		/// </summary>
		public static string GetString(PrireRel.ObdeRa.Framework.choices Value, string Undetermined, string Yes, string No, string DontKnow, string Other)
		{
			switch (Value)
			{
				case PrireRel.ObdeRa.Framework.choices.yes:
					// C# does not allow falling into the next case, so break leaves the switch and
					// the default text is used below.
					if (Yes != null) return Yes; else break;
				case PrireRel.ObdeRa.Framework.choices.no:
					if (No != null) return No; else break;
				case PrireRel.ObdeRa.Framework.choices.dontknow:
					if (DontKnow != null) return DontKnow; else break;
				case PrireRel.ObdeRa.Framework.choices.other:
					if (Other != null) return Other; else break;
				default:
					if (Undetermined != null) return Undetermined; else break;
			}
			// This is reached only when the matching replacement text was null.
			return GetString(Value);
		}

		/// <summary>
		/// A null choice gives "". Otherwise the text comes from the non-nullable overload.
		/// </summary>
		public static string GetString(PrireRel.ObdeRa.Framework.choices? Value)
		{
			if (Value != null)
			{
				return GetString(Value.Value);
			}
			else
			{
				return "";
			}
		}


		/// <summary>
		/// Prints a check mark, not the number. Any value of 1 or more gives "X", and null or a
		/// value below 1 gives "".
		/// </summary>
		public static string GetString(NullableTypes.NullableInt32 Value)
		{
			return GetCheckMark(Value);
		}

		/// <summary>
		/// Prints a check mark, not the number, and only for exactly 1. For example, 2 gives ""
		/// here but "X" from the int? and NullableInt32 overloads. GetStringExact prints the number
		/// itself.
		/// </summary>
		public static string GetString(int value)
		{
			return GetCheckMark(value);
		}

		/// <summary>
		/// Prints a check mark for any value of 1 or more. Null gives "".
		/// </summary>
		public static string GetString(int? Value)
		{
			return GetCheckMark(Value);
		}

		/// <summary>
		/// Uses the threshold 1 or more. For example, 3 gives "X" and 0 or -1 gives "".
		/// </summary>
		public static string GetCheckMark(int? value)
		{
			if (value != null && value.Value >= 1)
				return GetCheckMark(true);
			else
				return GetCheckMark(false);
		}

		/// <summary>
		/// Uses the same 1-or-more threshold as the int? overload. A null wrapper gives "".
		/// </summary>
		public static string GetCheckMark(NullableTypes.NullableInt32 value)
		{
			if (!value.IsNull && value.Value >= 1)
				return GetCheckMark(true);
			else
				return GetCheckMark(false);
		}


		/// <summary>
		/// A null date gives "". Otherwise the date goes through the dd-MM-yyyy formatter below.
		/// </summary>
		public static string GetString(NullableTypes.NullableDateTime value)
		{
			if (!value.IsNull)
				return GetString(value.Value);
			return "";
		}

		/// <summary>
		/// A null date gives "". Otherwise the date goes through the dd-MM-yyyy formatter below.
		/// </summary>
		public static string GetString(DateTime? value)
		{
			if (value != null)
				return GetString(value.Value);
			return "";
		}


		/// <summary>
		/// Writes the day and month as two digits and the year as four digits, separated by
		/// hyphens. The time of day is dropped, and the hyphens are literal characters, so the
		/// culture does not change them.
		/// </summary>
		public static string GetString(DateTime value)
		{
			return value.ToString("dd-MM-yyyy");
		}

		/// <summary>
		/// Only exactly 1 counts as set. Any other value, including 2 or a negative number, gives
		/// "".
		/// </summary>
		public static string GetCheckMark(int value)
		{
			if (value == 1)
				return GetCheckMark(true);
			else
				return GetCheckMark(false);
		}

		// Added because FormatHelper would otherwise give a checkmark for a count of at least one.
		public static string GetStringExact(int value)
		{
			// Prints the count as a number, so a value of 5 gives "5" and not a check mark.
			return value.ToString();
		}

		/// <summary>
		/// Prints the number, or "" for null.
		/// </summary>
		public static string GetStringExact(int? value)
		{
			if (value != null)
				return value.Value.ToString();
			else
				return "";
		}

		/// <summary>
		/// The basic check mark rule that most other check-mark overloads reach in the end: true
		/// gives the constant and false gives "".
		/// </summary>
		public static string GetCheckMark(bool Value)
		{
			if (Value)
				return CONST_CHECK;
			else
				return "";
		}

		/// <summary>
		/// Gives the mark only when the value holds true. Null gives "".
		/// </summary>
		public static string GetCheckMark(bool? value)
		{
			if (value != null && value.Value)
				return CONST_CHECK;
			else
				return "";
		}

		/// <summary>
		/// Gives the mark only when IsTrue. False and null give "".
		/// </summary>
		public static string GetCheckMark(NullableTypes.NullableBoolean value)
		{
			if (value.IsTrue)
				return CONST_CHECK;
			else
				return "";
		}

		/// <summary>
		/// Exactly 1 gives "Ja". Every other value, including 0 and negative numbers, gives "Nej",
		/// so this never returns an empty string.
		/// </summary>
		public static string GetStringYesNo(int Value)
		{
			if (Value == 1)
			{
				return "Ja";
			}
			else
			{
				return "Nej";
			}
		}

		/// <summary>
		/// The tristate int is turned into a choices value by UIHelper.TristateToChoice. Only yes
		/// and no give text, and every other result gives "".
		/// </summary>
		public static string GetStringFromTristate(int tristate)
		{
			PrireRel.ObdeRa.Framework.choices var = PrireRel.ObdeRa.Framework.UIHelper.TristateToChoice(tristate);
			switch (var)
			{
				case PrireRel.ObdeRa.Framework.choices.yes:
					return "Ja";
				case PrireRel.ObdeRa.Framework.choices.no:
					return "Nej";
				default:
					return "";
			}
		}

		/// <summary>
		/// Has three outcomes, which keeps false ("Nej") apart from null ("").
		/// GetString(NullableBoolean) prints both as "".
		/// </summary>
		public static string GetStringYesNo(NullableTypes.NullableBoolean Value)
		{
			if (Value.IsTrue)
			{
				return "Ja";
			}
			else if (Value.IsFalse)
			{
				return "Nej";
			}
			else
			{
				return "";
			}
		}

		/// <summary>
		/// Used for a "yes" box: the mark appears only when the tristate maps to yes.
		/// </summary>
		public static string GetStringFromTristatYes(int tristate)
		{
			PrireRel.ObdeRa.Framework.choices var = PrireRel.ObdeRa.Framework.UIHelper.TristateToChoice(tristate);
			switch (var)
			{
				case PrireRel.ObdeRa.Framework.choices.yes:
					return CONST_CHECK;
				default:
					return "";
			}
		}

		/// <summary>
		/// Used for a "no" box paired with GetStringFromTristatYes. At most one of the two gets the
		/// mark, and neither does when the tristate maps to anything other than yes or no.
		/// </summary>
		public static string GetStringFromTristatNo(int tristate)
		{
			PrireRel.ObdeRa.Framework.choices var = PrireRel.ObdeRa.Framework.UIHelper.TristateToChoice(tristate);
			switch (var)
			{
				case PrireRel.ObdeRa.Framework.choices.yes:
					return "";
				case PrireRel.ObdeRa.Framework.choices.no:
					return CONST_CHECK;
				default:
					return "";
			}
		}

		/// <summary>
		/// Checks the "yes" box only for a value of true. Null leaves both this box and
		/// GetCheckNo(bool?) empty.
		/// </summary>
		public static string GetCheckYes(bool? nullable)
		{
			if (nullable.HasValue && nullable.Value == true)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only when IsTrue, so null and false both leave the box empty.
		/// </summary>
		public static string GetCheckYes(NullableTypes.NullableBoolean nullable)
		{
			if (nullable.IsTrue == true)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only for exactly 1, which mirrors GetCheckNo(int).
		/// </summary>
		public static string GetCheckYes(int value)
		{
			if (value == 1)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Any value other than 1 checks the "no" box, including 0 and negative numbers. For the
		/// same int, exactly one of GetCheckYes(int) and GetCheckNo(int) returns "X".
		/// </summary>
		public static string GetCheckNo(int value)
		{
			if (value != 1)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only for choices.no. Null, yes, dontknow and other leave the box empty.
		/// </summary>
		public static string GetCheckNo(PrireRel.ObdeRa.Framework.choices? nullable)
		{
			if (nullable.HasValue && nullable.Value == PrireRel.ObdeRa.Framework.choices.no)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only for a value of false. Null gives "", unlike the int overload where every
		/// value other than 1 checks the box.
		/// </summary>
		public static string GetCheckNo(bool? nullable)
		{
			if (nullable.HasValue && nullable.Value == false)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only when IsFalse, so a null wrapper leaves both the yes and no boxes empty.
		/// </summary>
		public static string GetCheckNo(NullableTypes.NullableBoolean nullable)
		{
			if (nullable.IsFalse == true)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only for choices.yes. Null and every other choice give "".
		/// </summary>
		public static string GetCheckYes(PrireRel.ObdeRa.Framework.choices? nullable)
		{
			if (nullable.HasValue && nullable.Value == PrireRel.ObdeRa.Framework.choices.yes)
				return "X";
			else
				return "";
		}

		/// <summary>
		/// Checks only for choices.dontknow, which completes the yes, no and don't-know box set for
		/// a nullable choice.
		/// </summary>
		public static string GetCheckDontKnow(PrireRel.ObdeRa.Framework.choices? nullable)
		{
			if (nullable.HasValue && nullable.Value == PrireRel.ObdeRa.Framework.choices.dontknow)
				return "X";
			else
				return "";
		}

		#endregion

		/// <summary>
		/// Finds the child's class relations, where the child is the slave and a class is the
		/// master. It builds "School ClassLevelClassBranch" for each class found. For example,
		/// School "Nord", ClassLevel 3 and ClassBranch "b" give "Nord 3b".
		/// </summary>
		public static string GetSchoolName(Child.DL.ChildObject _objChild)
		{
            PrireRel.Data.DataFilterList masterFilter = new PrireRel.Data.DataFilterList();
            masterFilter.Add(new PrireRel.Data.Filters.SingleFieldFilter("slaveId", _objChild.ChildId));
            masterFilter.Add(new PrireRel.Data.Filters.SingleFieldFilter("masterType", PrireRel.Interfaces.EntityType.CLASS));
			System.Collections.ArrayList array = PrireRel.ObdeRa.Data.DataManagerFactory.entityRelationDataManager.GetDataList(masterFilter).ToArrayList();
			string schoolname = "";
			// Each class found overwrites the previous text, so the last relation in list order
			// decides the result. No relations, or no class objects found, gives "".
			foreach (PrireRel.ObdeRa.Relation.DL.EntityRelationObject curEntityRelation in array)
			{
                PrireRel.ObdeRa.Class.DL.ClassObject classObj = (PrireRel.ObdeRa.Class.DL.ClassObject)PrireRel.ObdeRa.Data.DataManagerFactory.classDataManager.GetObjectByID(curEntityRelation.MasterId.ToString());
				// A relation whose class ID no longer resolves is skipped and does not clear a
				// name already found.
				if (classObj != null)
				{
                    schoolname = classObj.School + " " + classObj.ClassLevel + classObj.ClassBranch;
				}
			}
			return schoolname;
		}

        /// <summary>
        /// Filters on the INSTITUTION master type and builds the institution name. The institution
        /// type text is added when the keyword list exists. As with GetSchoolName, the last
        /// institution found wins, and "" means none was found.
        /// </summary>
        public static string GetInstitutionName(Child.DL.ChildObject _objChild)
        {
            PrireRel.Data.DataFilterList masterFilter = new PrireRel.Data.DataFilterList();
            masterFilter.Add(new PrireRel.Data.Filters.SingleFieldFilter("slaveId", _objChild.ChildId));
            masterFilter.Add(new PrireRel.Data.Filters.SingleFieldFilter("masterType", PrireRel.Interfaces.EntityType.INSTITUTION));
            System.Collections.ArrayList array = PrireRel.ObdeRa.Data.DataManagerFactory.entityRelationDataManager.GetDataList(masterFilter).ToArrayList();
            string schoolname = "";
            foreach (PrireRel.ObdeRa.Relation.DL.EntityRelationObject curEntityRelation in array)
            {
                PrireRel.ObdeRa.Institution.DL.InstitutionObject inst = (PrireRel.ObdeRa.Institution.DL.InstitutionObject)PrireRel.ObdeRa.Data.DataManagerFactory.institutionDataManager.GetObjectByID(curEntityRelation.MasterId.ToString());
                if (inst != null)
                {
                    schoolname = inst.Name;

                    // The keyword list is looked up once for every institution found. When it is
                    // missing, only the bare name is returned.
                    PrireRel.General.Keyword keyword = PrireRel.ObdeRa.Data.DataManagerFactory.keywordManager.GetKeyword("institutionType");
                    if (keyword != null)
                    {
                        // Concatenating with "" turns InstitutionType into its string form, which
                        // is the key GetItemText is given.
                        schoolname += " - " + keyword.GetItemText(inst.InstitutionType + "");
                    }
                }
            }
            return schoolname;
        }

		/// <summary>
		/// Builds the health chart manager for this child from the shared journal managers. It
		/// returns null when the child has no active course or the course has no headers, so
		/// callers must handle null.
		/// </summary>
		public static PrireRel.ObdeRa.Child.BM.HealthChart.JournalSchemaHealthChartDataObject GetHealthChart(PrireRel.ObdeRa.Child.DL.ChildObject co)
		{

            PrireRel.ObdeRa.Child.BM.HealthChart.HealthChartBusinessManager obj
                = new PrireRel.ObdeRa.Child.BM.HealthChart.HealthChartBusinessManager(
					co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );

			// Only the first active course is read. Other active courses are ignored.
			PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
			PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
			if (courses.Length > 0)
			{
				PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
				// The header is taken from the last position in the returned array, so which entry
				// is chosen depends on the order getHeaders returns.
				if (headers.Length > 0)
					header = headers[headers.Length - 1];
				else
					return null;
			}
			else
			{
				return null;
			}

			// The cast expects the health chart manager to return a
			// JournalSchemaHealthChartDataObject for this header.
			PrireRel.ObdeRa.Child.BM.HealthChart.JournalSchemaHealthChartDataObject healthChart = 
                (PrireRel.ObdeRa.Child.BM.HealthChart.JournalSchemaHealthChartDataObject)obj.getDataObject(header);
			// Stores the chosen header on the data object so the print code can read it together
			// with the data.
			healthChart.Header = header;
			return healthChart;
		}

        /// <summary>
        /// Reads the diet schema data of the last header in the first active course. It returns
        /// null when there is no course or no header.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.DietSchema.JournalSchemaDietDataObject GetDietSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {

            PrireRel.ObdeRa.Child.BM.DietSchema.DietBusinessManager obj  = new PrireRel.ObdeRa.Child.BM.DietSchema.DietBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.DietSchema.JournalSchemaDietDataObject dietSchema = (PrireRel.ObdeRa.Child.BM.DietSchema.JournalSchemaDietDataObject)obj.getDataObject(header);
            dietSchema.Header = header;
            return dietSchema;
        }

        /// <summary>
        /// Reads the four-to-six-month visit data in the same way, from the last header of the
        /// first active course, or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject GetFourToSixMonthVisitSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {

            PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.FourToSixMonthVisitBusinessManager obj = new PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.FourToSixMonthVisitBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject FourToSixMonthVisitSchema = (PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject)obj.getDataObject(header);
            FourToSixMonthVisitSchema.Header = header;
            return FourToSixMonthVisitSchema;
        }

        /// <summary>
        /// Reads the two-to-three-month visit data from the last header of the first active course,
        /// or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.JournalSchemaTwoToThreeMonthVisitDataObject GetTwoToThreeMonthVisitSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {

            PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.TwoToThreeMonthVisitBusinessManager obj = new PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.TwoToThreeMonthVisitBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.JournalSchemaTwoToThreeMonthVisitDataObject TwoToThreeMonthVisitSchema = (PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema.JournalSchemaTwoToThreeMonthVisitDataObject)obj.getDataObject(header);
            TwoToThreeMonthVisitSchema.Header = header;
            return TwoToThreeMonthVisitSchema;
        }

		/// <summary>
		/// Collects the children of the child's father and mother. It leaves out children already
		/// in the list from RelationHelper.Relations, and the child itself. The father's children
		/// come first in the result, followed by the mother's.
		/// </summary>
		public static System.Collections.ArrayList GetRelations(Child.DL.ChildObject thisCO)
		{
            System.Collections.ArrayList coChildren = Relation.DL.RelationHelper.Relations(thisCO.ChildId);
			System.Collections.ArrayList amis = new System.Collections.ArrayList();
			PrireRel.ObdeRa.Parent.DL.ParentObject father = PrireRel.ObdeRa.Relation.DL.RelationHelper.Father(thisCO.ChildId);
			// A missing father or mother is skipped, so a child with no recorded parents gives an
			// empty list and not null.
			if (father != null)
			{
				foreach (PrireRel.ObdeRa.Child.DL.ChildObject curChild in father.ChildrenObjects)
				{
					// ArrayList.Contains compares with Equals, so this exclusion depends on how
					// ChildObject defines equality.
					if (!coChildren.Contains(curChild) && curChild != thisCO)
					{
						amis.Add(curChild);
					}
				}
			}
			PrireRel.ObdeRa.Parent.DL.ParentObject mother = PrireRel.ObdeRa.Relation.DL.RelationHelper.Mother(thisCO.ChildId);
			if (mother != null)
			{
				foreach (PrireRel.ObdeRa.Child.DL.ChildObject curChild in mother.ChildrenObjects)
				{
					if (!coChildren.Contains(curChild) && curChild != thisCO)
					{
						amis.Add(curChild);
					}
				}
			}
			return amis;
		}

        /// <summary>
        /// Uses the parent's Id, not a child ID, as the manager key. Otherwise it follows the same
        /// rules: first active course, last header, and null when either is missing.
        /// </summary>
        public static PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaDataObject GetPregnancy(PrireRel.ObdeRa.Parent.DL.ParentObject po)
        {
            PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaBusinessManager obj
                    = new PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaBusinessManager(
                        po.Id,
                        Data.DataManagerFactory.journalInterventionResultManager,
                        Data.DataManagerFactory.journalEntryManager
                    );

            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaDataObject PregnancySchema
                    = (PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaDataObject)obj.getDataObject(header);
            PregnancySchema.Header = header;
            return PregnancySchema;
        }

        /// <summary>
        /// Reads the maternity visit data from the last header of the first active course, or
        /// returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.JournalSchemaMaternityVisitDataObject GetMaternityVisitSchema(PrireRel.ObdeRa.Child.DL.ChildObject childObject)
        {

            PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.MaternityVisitBusinessManager obj = new PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.MaternityVisitBusinessManager(
                    childObject.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.JournalSchemaMaternityVisitDataObject maternitySchema = 
                    (PrireRel.ObdeRa.Child.BM.MaternityVisitSchema.JournalSchemaMaternityVisitDataObject)obj.getDataObject(header);
            maternitySchema.Header = header;
            return maternitySchema;
        }

        /// <summary>
        /// Returns one development entry for each control visit type, in four fixed slots, instead
        /// of only the last header. It reads every header of the first active course and returns
        /// null when there is no course or no header.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject[] GetJournalSchemaDevelopmentSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.DevelopmentSchema.DevelopmentSchemaBusinessManager obj = new PrireRel.ObdeRa.Child.BM.DevelopmentSchema.DevelopmentSchemaBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject developmentSchema = null;
            if (courses.Length <= 0)
                return null;

            PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
            if (headers.Length == 0)
                return null;

            // Slots that no header fills stay null, so callers must check each of the four
            // entries.
            PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject[] _developmentSchema = 
                new PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject[4];
            PrireRel.Journal.JournalSchemaDataHeaderObject[] header = new PrireRel.Journal.JournalSchemaDataHeaderObject[4];

            if (headers.Length > 0)
            {
                foreach (PrireRel.Journal.JournalSchemaDataHeaderObject curHeader in headers)
                {
                    developmentSchema = (PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject)obj.getDataObject(curHeader);
                    developmentSchema.Header = curHeader;
                    // Each of the four visit codes goes to its own slot, 0 to 3. A header with any
                    // other code is loaded but not stored. When two headers share a code, the
                    // later one in array order replaces the earlier.
                    switch (developmentSchema.ControlVisitType)
                    {
                        case "TMSAEB001A":
                            _developmentSchema[0] = developmentSchema;
                            header[0] = curHeader;
                            break;
                        case "TMSAEB001B":
                            _developmentSchema[1] = developmentSchema;
                            header[1] = curHeader;
                            break;
                        case "TMSAEB001C":
                            _developmentSchema[2] = developmentSchema;
                            header[2] = curHeader;
                            break;
                        case "TMSAEB001D":
                            _developmentSchema[3] = developmentSchema;
                            header[3] = curHeader;
                            break;
                    }
                }
            }
            else
                return null;

            return _developmentSchema;
       }

        /// <summary>
        /// Reads the eight-to-ten-month visit data from the last header of the first active course,
        /// or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.JournalSchemaEightToTenMonthVisitDataObject GetEightToTenMonthVisitSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {

            PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.EightToTenMonthVisitBusinessManager obj = new PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.EightToTenMonthVisitBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.JournalSchemaEightToTenMonthVisitDataObject eightToTenMonthSchema = (PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.JournalSchemaEightToTenMonthVisitDataObject)obj.getDataObject(header);
            eightToTenMonthSchema.Header = header;
            return eightToTenMonthSchema;
        }

        /// <summary>
        /// Returns up to two BOEL entries, one for each BOEL type, from every header of the first
        /// active course. It returns null when there is no course or no header.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject[] GetJournalSchemaBOELSchema(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.BOEL.BOELBusinessManager obj = new PrireRel.ObdeRa.Child.BM.BOEL.BOELBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );

            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            if (courses.Length <= 0)
                return null;

            PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
            if (headers.Length == 0)
                return null;

            PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject boelSchema;
            PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject[] _boelSchema =
                new PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject[2];
            PrireRel.Journal.JournalSchemaDataHeaderObject[] header = new PrireRel.Journal.JournalSchemaDataHeaderObject[2];

            if (headers.Length > 0)
            {
                foreach (PrireRel.Journal.JournalSchemaDataHeaderObject curHeader in headers)
                {
                    boelSchema = (PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject)obj.getDataObject(curHeader);
                    // This data object takes its header through HeaderObject, not Header.
                    boelSchema.HeaderObject = curHeader;
                    // The slot is the BOEL type's enum value cast to int, so only values 0 and 1
                    // fit. Any other value throws IndexOutOfRangeException. A later header of the
                    // same type replaces an earlier one.
                    _boelSchema[ (int)(boelSchema.BOELTypeAsEnum) ] = boelSchema;
                    header[ (int)(boelSchema.BOELTypeAsEnum) ] = curHeader;
                }
            }
            else
                return null;

            return _boelSchema;
        }

        /// <summary>
        /// Reads the establishing visitation data from the last header of the first active course,
        /// or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject GetEstablishingVisitation(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {

            PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.EstablishingVisitationBusinessManager obj = new PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.EstablishingVisitationBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject establishingVisitation = (PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema.JournalSchemaEstablishingVisitationDataObject)obj.getDataObject(header);
            establishingVisitation.Header = header;
            return establishingVisitation;
        }

        /// <summary>
        /// Reads the introductory schooling data from the last header of the first active course,
        /// or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject GetIntroductorySchoolingDataObject(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingBusinessManager obj = new PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject introductorySchooling = (PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject)obj.getDataObject(header);
            introductorySchooling.Header = header;
            return introductorySchooling;
        }

        /// <summary>
        /// Reads the preschool health data from the last header of the first active course, or
        /// returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema.PreSchoolHealthDataObject GetPreSchoolHealthDataObject(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema.PreSchoolHealthBusinessManager obj = new PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema.PreSchoolHealthBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema.PreSchoolHealthDataObject preSchoolHealthObj = (PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema.PreSchoolHealthDataObject)obj.getDataObject(header);
            preSchoolHealthObj.Header = header;
            return preSchoolHealthObj;
        }

        /// <summary>
        /// Uses PreSchoolBusinessManager to read the preschool question data from the last header
        /// of the first active course, or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema.PreSchoolQuestionDataObject GetPreSchoolQuestionDataObject(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema.PreSchoolBusinessManager obj = new PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema.PreSchoolBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema.PreSchoolQuestionDataObject preSchoolQuestion = (PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema.PreSchoolQuestionDataObject)obj.getDataObject(header);
            preSchoolQuestion.Header = header;
            return preSchoolQuestion;
        }

        /// <summary>
        /// Reads the preschool sight and hearing data from the last header of the first active
        /// course, or returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingDataObject GetPreSchoolSightHearingDataObject(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingBusinessManager obj = new PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingDataObject preHearingSightSchema = (PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingDataObject)obj.getDataObject(header);
            preHearingSightSchema.Header = header;
            return preHearingSightSchema;
        }

        /// <summary>
        /// The row must belong to a table prepared by CreateSchoolDataBasicInfoColumns. Writing a
        /// column name the table lacks throws ArgumentException.
        /// </summary>
        internal static void FillSchoolDataBasicInfo(PrireRel.ObdeRa.Child.BM.IJournalSchemaInfo obj, System.Data.DataRow row)
        {
            // The created pair and the changed pair are both filled from Documented and
            // DocumentedBy. The dentist is looked up once for each initials column, and a missing
            // dentist prints "?".
            row["OprettetDato"] = obj.Documented;
            row["Oprettet"] = GetDentistInitials(obj.DocumentedBy);
            row["AendretDato"] = obj.Documented;
            row["AendretAf"] = GetDentistInitials(obj.DocumentedBy);
        }

        /// <summary>
        /// Adds exactly the four column names that FillSchoolDataBasicInfo writes. The two date
        /// columns are typed DateTime, so the values put into them must convert to DateTime.
        /// Calling this twice on one table throws DuplicateNameException.
        /// </summary>
        internal static void CreateSchoolDataBasicInfoColumns(System.Data.DataTable dt)
        {
            dt.Columns.Add("Oprettet", typeof(string));
            dt.Columns.Add("OprettetDato", typeof(DateTime));
            dt.Columns.Add("AendretAf", typeof(string));
            dt.Columns.Add("AendretDato", typeof(DateTime));
        }



        /// <summary>
        /// Reads the leaving school data from the last header of the first active course, or
        /// returns null.
        /// </summary>
        public static PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema.LeavingSchoolSchemaDataObject GetLeavingSchoolSchemaDataObject(PrireRel.ObdeRa.Child.DL.ChildObject co)
        {
            PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema.LeavingSchoolSchemaBusinessManager obj = new PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema.LeavingSchoolSchemaBusinessManager(
                    co.ChildId,
                    Data.DataManagerFactory.journalInterventionResultManager,
                    Data.DataManagerFactory.journalEntryManager
                );


            PrireRel.Journal.JournalSchemaCourseObject[] courses = obj.getActiveCourses();
            PrireRel.Journal.JournalSchemaDataHeaderObject header = null;
            if (courses.Length > 0)
            {
                PrireRel.Journal.JournalSchemaDataHeaderObject[] headers = obj.getHeaders(courses[0]);
                if (headers.Length > 0)
                    header = headers[headers.Length - 1];
                else
                    return null;
            }
            else
            {
                return null;
            }

            PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema.LeavingSchoolSchemaDataObject leavingSchoolSchema = (PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema.LeavingSchoolSchemaDataObject)obj.getDataObject(header);
            leavingSchoolSchema.Header = header;
            return leavingSchoolSchema;
        }

        /// <summary>
        /// Adds one string column for each public property of the type that has both a public
        /// getter and a public setter. Read-only properties and properties whose setter is not
        /// public are skipped. Column order follows Type.GetProperties, which does not promise any
        /// particular order. A column name already in the table throws DuplicateNameException.
        /// </summary>
        public static void AddColumnsByProperties(System.Data.DataTable dataTable, Type type)
        {
            foreach (System.Reflection.PropertyInfo propInfo in from propInfo in type.GetProperties()
                                            where propInfo.GetGetMethod() != null && propInfo.GetSetMethod() != null
                                            select propInfo)
            {
                dataTable.Columns.Add(propInfo.Name, typeof(string));
            }
        }
	}
}
