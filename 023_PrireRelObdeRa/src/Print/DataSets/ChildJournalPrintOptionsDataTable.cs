using System.Data;
using System.Reflection;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// Holder styr på UDskrivningsmuligheder for hovedjournalen
	/// </summary>
	public class ChildJournalPrintOptionsDataTable : DataTable
	{
		private const string CONST_COLUMN_BASIC_INFO = "BasicInfo";
		private const string CONST_COLUMN_FAMILY_INFO = "FamilyInfo";
		private const string CONST_COLUMN_DIET = "Diet";
		private const string CONST_COLUMN_HEALTH = "Health";
		private const string CONST_COLUMN_GROWTH = "Growth";
		private const string CONST_COLUMN_CONTINUATION = "Continuation";
		private const string CONST_COLUMN_MEDCOM_MESSAGES = "MedComMessages";
		private const string CONST_COLUMN_MATERNITYVISIT = "MaternityVisit";
		private const string CONST_COLUMN_ESTABLISHINGVISITATION = "EstablishingVisitation";
		private const string CONST_COLUMN_TWOTOTHREEMONTHVISIT = "TwoToThreeMonthVisit";
		private const string CONST_COLUMN_FOURTOSIXMONTHVISIT = "FourToSixMonthVisit";
		private const string CONST_COLUMN_EIGHTTOTENMONTHVISIT = "EightToTenMonthVisit";
		private const string CONST_COLUMN_DEVELOPMENT = "Development";
		private const string CONST_COLUMN_INTRODUCTORYSCHOOLING = "IntroductorySchooling";
		private const string CONST_COLUMN_PRESCHOOLHEALTH = "PreSchoolHealth";
		private const string CONST_COLUMN_PRESCHOOLQUESTION = "PreSchoolQuestion";
		private const string CONST_COLUMN_PRESCHOOLSIGHTHEARING = "PreSchoolSightHearing";
		private const string CONST_COLUMN_LEAVINGSCHOOL = "LeavingSchool";

		/// <summary>
		/// Default constructor initializing columns and one empty row
		/// </summary>
		public ChildJournalPrintOptionsDataTable() : base("PrintOptions")
		{
			// Every column is typed bool and each name must match the field the report reads, so
			// renaming a constant renames the report field too.
			Columns.Add(CONST_COLUMN_BASIC_INFO, typeof(bool));
			Columns.Add(CONST_COLUMN_FAMILY_INFO, typeof(bool));
			Columns.Add(CONST_COLUMN_DIET, typeof(bool));
			Columns.Add(CONST_COLUMN_HEALTH, typeof(bool));
			Columns.Add(CONST_COLUMN_GROWTH, typeof(bool));
			Columns.Add(CONST_COLUMN_CONTINUATION, typeof(bool));
			// Columns are added in an order different from the constant declarations; a report
			// that binds by name is unaffected, but anything reading by index follows this order.
			Columns.Add(CONST_COLUMN_MATERNITYVISIT, typeof(bool));
			Columns.Add(CONST_COLUMN_ESTABLISHINGVISITATION, typeof(bool));
			Columns.Add(CONST_COLUMN_TWOTOTHREEMONTHVISIT, typeof(bool));
			Columns.Add(CONST_COLUMN_FOURTOSIXMONTHVISIT, typeof(bool));
			Columns.Add(CONST_COLUMN_EIGHTTOTENMONTHVISIT, typeof(bool));
			Columns.Add(CONST_COLUMN_DEVELOPMENT, typeof(bool));
			Columns.Add(CONST_COLUMN_INTRODUCTORYSCHOOLING, typeof(bool));
			// PreSchoolQuestion is added before PreSchoolHealth, the reverse of the declaration
			// order, so index-based reads see them in this order.
			Columns.Add(CONST_COLUMN_PRESCHOOLQUESTION, typeof(bool));
			Columns.Add(CONST_COLUMN_PRESCHOOLHEALTH, typeof(bool));
			Columns.Add(CONST_COLUMN_PRESCHOOLSIGHTHEARING, typeof(bool));
			Columns.Add(CONST_COLUMN_LEAVINGSCHOOL, typeof(bool));
			// MedComMessages is declared with the schema constants but added last, so it is the
			// final column of the row.
			Columns.Add(CONST_COLUMN_MEDCOM_MESSAGES, typeof(bool));

			// The table always holds exactly one row, and every setter writes to Rows[0]; removing
			// this row makes every setter throw.
			DataRow row = NewRow();
			// Columns start as DBNull until a setter runs, so a section whose setter is never
			// called stays DBNull rather than false.
			Rows.Add(row);
		}

		/// <summary>
		/// Setter for flag if basic information is to be printed
		/// </summary>
		public bool BasicInfo
		{
			// Setters are write-only; the values are read back only through the table itself, as
			// its single row.
			set { Rows[0][CONST_COLUMN_BASIC_INFO] = value; }
		}

		/// <summary>
		/// Setter for flag if family information is to be printed
		/// </summary>
		public bool FamilyInfo
		{
			set { Rows[0][CONST_COLUMN_FAMILY_INFO] = value; }
		}

		/// <summary>
		/// Setter for flag if diet schema is to be printed
		/// </summary>
		public bool Diet
		{
			set { Rows[0][CONST_COLUMN_DIET] = value; }
		}

		/// <summary>
		/// Setter for flag if health schema is to be printed
		/// </summary>
		public bool Health
		{
			set { Rows[0][CONST_COLUMN_HEALTH] = value; }
		}

		/// <summary>
		/// Setter for flag if growth schema is to be printed
		/// </summary>
		public bool Growth
		{
			set { Rows[0][CONST_COLUMN_GROWTH] = value; }
		}

		/// <summary>
		/// Setter for flag if continuation schema is to be printed
		/// </summary>
		public bool Continuation
		{
			set { Rows[0][CONST_COLUMN_CONTINUATION] = value; }
		}

		/// <summary>
		/// Setter for flag if maternity visit is to be printed
		/// </summary>
		public bool MaternityVisit
		{
			// Each setter overwrites the previous value in the single row rather than adding a
			// row, so repeated calls keep only the last value.
			set { Rows[0][CONST_COLUMN_MATERNITYVISIT] = value; }
		}

		/// <summary>
		/// Setter for flag if established visit is to be printed
		/// </summary>
		public bool EstablishingVisitation
		{
			set { Rows[0][CONST_COLUMN_ESTABLISHINGVISITATION] = value; }
		}

		/// <summary>
		/// Setter for flag if two to three month visit is to be printed
		/// </summary>
		public bool TwoToThreeMonthVisit
		{
			set { Rows[0][CONST_COLUMN_TWOTOTHREEMONTHVISIT] = value; }
		}

		/// <summary>
		/// Setter for flag if four to six month visit is to be printed
		/// </summary>
		public bool FourToSixMonthVisit
		{
			set { Rows[0][CONST_COLUMN_FOURTOSIXMONTHVISIT] = value; }
		}

		/// <summary>
		/// Setter for flag if eight to ten month visit is to be printed
		/// </summary>
		public bool EightToTenMonthVisit
		{
			set { Rows[0][CONST_COLUMN_EIGHTTOTENMONTHVISIT] = value; }
		}

		/// <summary>
		/// Setter for flag if development is to be printed
		/// </summary>
		public bool Development
		{
			set { Rows[0][CONST_COLUMN_DEVELOPMENT] = value; }
		}

		/// <summary>
		/// Setter for flag if introductory schooling last year is to be printed
		/// </summary>
		public bool IntroductorySchooling
		{
			set { Rows[0][CONST_COLUMN_INTRODUCTORYSCHOOLING] = value; }
		}

		/// <summary>
		/// Setter for flag if pre school health is to be printed
		/// </summary>
		public bool PreSchoolHealth
		{
			set { Rows[0][CONST_COLUMN_PRESCHOOLHEALTH] = value; }
		}

		/// <summary>
		/// Setter for flag if pre school question is to be printed
		/// </summary>
		public bool PreSchoolQuestion
		{
			set { Rows[0][CONST_COLUMN_PRESCHOOLQUESTION] = value; }
		}

		/// <summary>
		/// Setter for flag if pre school sight hearing is to be printed
		/// </summary>
		public bool PreSchoolSightHearing
		{
			set { Rows[0][CONST_COLUMN_PRESCHOOLSIGHTHEARING] = value; }
		}

		/// <summary>
		/// Setter for flag if leaving school is to be printed
		/// </summary>
		public bool LeavingSchool
		{
			set { Rows[0][CONST_COLUMN_LEAVINGSCHOOL] = value; }
		}

		/// <summary>
		/// Setter for flag if medcom messages is to be printed
		/// </summary>
		public bool MedComMessages
		{
			// Like the other flags, this is only a print switch; the message content itself is not
			// held in this table.
			set { Rows[0][CONST_COLUMN_MEDCOM_MESSAGES] = value; }
		}

		// Logger
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
	}
}
