/*
 * Builds an in-memory DataSet that holds one parent's journal data for printing, flattened into
 * string and int columns. ParentJournalDataSet owns five tables. Its parameterless constructor
 * registers them, and the ParentObject constructor chains to it and then fills each table from the
 * same parent. ParentDataTable turns a ParentObject into a single row. It resolves the healthcare
 * person, local area, county and country ids through DataManagerFactory lookups and writes
 * fallback values when a lookup fails. Each yes/no answer becomes an "X" in one of two paired
 * columns, and the other column is left unset.
 */
#region Using Directives
using System;
using System.Collections;
using System.Data;

using PrireRel.General;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Data;
#endregion
namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// The five table fields are created per instance and are the same objects later registered in
	/// Tables, so callers can reach the rows through the fields or through the Tables collection.
	/// </summary>
	public class ParentJournalDataSet : System.Data.DataSet
	{
		public ParentDataTable ParentTable = new ParentDataTable();
		public RelationDataTable RelationTable = new RelationDataTable();
		public GroupDataTable GroupTable = new GroupDataTable();
        public ActivityDataTable ActivityTable = new ActivityDataTable();
        public ContinuationDataTable ContinuationTable = new ContinuationDataTable();

		/// <summary>
		/// Registering the tables here is what makes them part of this DataSet. A DataTable can
		/// belong to only one DataSet, so these instances cannot be added to another one while they
		/// are registered here.
		/// </summary>
		public ParentJournalDataSet() : base("ParentJournalDataSet") 
		{
			this.Tables.Add(this.ParentTable);
			this.Tables.Add(this.RelationTable);
			this.Tables.Add(this.GroupTable);
            this.Tables.Add(this.ActivityTable);
            this.Tables.Add(this.ContinuationTable);
		}

		/// <summary>
		/// Chains to the parameterless constructor first, so the tables are registered before any
		/// rows are written. The parent gets one row and the relation table gets one AddReleation
		/// call per entry in ChildrenObjects, with none when the list is empty. Groups, activities
		/// and continuation are each filled from the whole parent.
		/// </summary>
		public ParentJournalDataSet(ParentObject parentObject) : this()
		{
            ParentTable.AddParent(parentObject);
            foreach (ChildObject CO in parentObject.ChildrenObjects)
			{
				RelationTable.AddReleation(CO);
			}
			GroupTable.AddGroups(parentObject);
            ActivityTable.AddActivities(parentObject);
            ContinuationTable.AddContinuation(parentObject);
		}

		private static ArrayList GetRelations(ChildObject thisCO)
		{
			ArrayList allRelations = RelationHelper.Relations(thisCO.ChildId);
			ArrayList relations = new ArrayList();

			ParentObject parentObject = RelationHelper.Father(thisCO.ChildId);
			if (parentObject != null)
			{
				foreach (ChildObject CO in parentObject.ChildrenObjects)
				{
					if (!allRelations.Contains(CO) && CO != thisCO)
					{
						relations.Add(CO);
					}
				}
			}
			parentObject = RelationHelper.Mother(thisCO.ChildId);
			if (parentObject != null)
			{
				foreach (ChildObject CO in parentObject.ChildrenObjects)
				{
					if (!allRelations.Contains(CO) && CO != thisCO)
					{
						relations.Add(CO);
					}
				}
			}
			return relations;
		}
	}

	/// <summary>
	/// Single-row table named "parent" by default. Each field below is a typed column whose
	/// ColumnName is the key Populate writes through, so renaming a column string changes what
	/// readers of the row see.
	/// </summary>
	public class ParentDataTable : System.Data.DataTable
	{
        /// <summary>
        /// Holds the most recently added row. AddParent overwrites it on each call, so after
        /// several calls it refers only to the last parent added.
        /// </summary>
        DataRow	dr;
		/// <summary>
		/// Chains to the parameterless constructor so the columns exist before the default name
		/// "parent" is replaced.
		/// </summary>
		public ParentDataTable(string name) : this() 
		{
			this.TableName = name;
		}

        /// <summary>
        /// Most columns are strings so that fallback texts and "X" marks fit. homeCountyCode and
        /// zip are int, so they can only receive numbers or DBNull.
        /// </summary>
        private DataColumn columnHealthcarePerson = new DataColumn("healthcarePerson", typeof(string));
        private DataColumn columnHomeCounty = new DataColumn("homeCounty", typeof(string));
        private DataColumn columnHomeCountyCode = new DataColumn("homeCountyCode", typeof(int));
        private DataColumn columnCpr = new DataColumn("Cpr", typeof(string));
        private DataColumn columnFirstName = new DataColumn("FirstName", typeof(string));
        private DataColumn columnLastName = new DataColumn("LastName", typeof(string));
        private DataColumn columnAddress = new DataColumn("Address", typeof(string));
        private DataColumn columnZip = new DataColumn("zip", typeof(int));
        private DataColumn columnCity = new DataColumn("city", typeof(string));
        private DataColumn columnPhone = new DataColumn("phone", typeof(string));
        private DataColumn columnWorkPhone = new DataColumn("workPhone", typeof(string));
        private DataColumn columnMobilePhone = new DataColumn("mobilePhone", typeof(string));
        private DataColumn columnEmail = new DataColumn("email", typeof(string));
        private DataColumn columnCitizenship = new DataColumn("citizenship", typeof(string));
        private DataColumn columnImmigrantFirstGeneration = new DataColumn("immigrantFirstGeneration", typeof(string));
        private DataColumn columnImmigrantLaterGeneration = new DataColumn("immigrantLaterGeneration", typeof(string));
        private DataColumn columnRefugee = new DataColumn("refugee", typeof(string));
        private DataColumn columnEducation10gradeOrLowerYes = new DataColumn("education10gradeOrLowerYes", typeof(string));
        private DataColumn columnEducation10gradeOrLowerNo = new DataColumn("education10gradeOrLowerNo", typeof(string));
        private DataColumn columnEducationUpperSecondarySchoolYes = new DataColumn("educationUpperSecondarySchoolYes", typeof(string));
        private DataColumn columnEducationUpperSecondarySchoolNo = new DataColumn("educationUpperSecondarySchoolNo", typeof(string));
        private DataColumn columnVocationalTrainingYes = new DataColumn("vocationalTrainingYes", typeof(string));
        private DataColumn columnVocationalTrainingNo = new DataColumn("vocationalTrainingNo", typeof(string));
        private DataColumn columnJobTitle = new DataColumn("jobTitle", typeof(string));
        private DataColumn columnLanguageSpoken = new DataColumn("languageSpoken", typeof(string));
        private DataColumn columnNativeLanguage = new DataColumn("nativeLanguage", typeof(string));
        private DataColumn columnIntepreterRequiredYes = new DataColumn("intepreterRequiredYes", typeof(string));
        private DataColumn columnIntepreterRequiredNo = new DataColumn("intepreterRequiredNo", typeof(string));
        private DataColumn columnIntepreterLanguage = new DataColumn("intepreterRequiredLanguage", typeof(string));

		/// <summary>
		/// The columns are added in this order, which differs from the field order: citizenship,
		/// languageSpoken and nativeLanguage come before the immigrant and education columns. This
		/// Add order is the table's column order.
		/// </summary>
		public ParentDataTable() : base("parent") 
		{
            this.Columns.Add(columnHealthcarePerson);
            this.Columns.Add(columnHomeCounty);
            this.Columns.Add(columnHomeCountyCode);
            this.Columns.Add(columnCpr);
            this.Columns.Add(columnFirstName);
            this.Columns.Add(columnLastName);
            this.Columns.Add(columnAddress);
            this.Columns.Add(columnZip);
            this.Columns.Add(columnCity);
            this.Columns.Add(columnPhone);
            this.Columns.Add(columnWorkPhone);
            this.Columns.Add(columnMobilePhone);
            this.Columns.Add(columnEmail);
            this.Columns.Add(columnCitizenship);
            this.Columns.Add(columnLanguageSpoken);
            this.Columns.Add(columnNativeLanguage);
            this.Columns.Add(columnImmigrantFirstGeneration);
            this.Columns.Add(columnImmigrantLaterGeneration);
            this.Columns.Add(columnRefugee);
            this.Columns.Add(columnEducation10gradeOrLowerYes);
            this.Columns.Add(columnEducation10gradeOrLowerNo);
            this.Columns.Add(columnEducationUpperSecondarySchoolYes);
            this.Columns.Add(columnEducationUpperSecondarySchoolNo);
            this.Columns.Add(columnVocationalTrainingYes);
            this.Columns.Add(columnVocationalTrainingNo);
            this.Columns.Add(columnJobTitle);
            this.Columns.Add(columnIntepreterRequiredYes);
            this.Columns.Add(columnIntepreterRequiredNo);
            this.Columns.Add(columnIntepreterLanguage);
		}

        /// <summary>
        /// Creates the row from this table's schema, fills it, then adds it. Populate runs before
        /// Rows.Add, so a failed type conversion throws while the row is still detached and no
        /// half-filled row enters the table.
        /// </summary>
        internal void AddParent(ParentObject parentObject)
		{
            
			this.dr = this.NewRow();
			this.Populate(this.dr, parentObject);
			this.Rows.Add(this.dr);
        }

        /// <summary>
        /// Writes one value per column. Each looked-up field starts with a fallback and is
        /// overwritten only when every lookup in its chain succeeds, and failed lookups are logged
        /// as warnings rather than thrown. Columns left untouched, such as the unchosen half of a
        /// yes/no pair, stay DBNull as NewRow leaves them.
        /// </summary>
        private void Populate(DataRow row, ParentObject parentObj)
		{
            // Set before the lookup, so the column keeps this text when HealthcarePerson is null
            // or when the person id does not resolve.
            row[this.columnHealthcarePerson.ColumnName]     = "Ikke oplyst";
            if (parentObj.HealthcarePerson != null)
            {
                // HealthcarePerson is nullable, and its value is turned into a string id for the
                // data manager lookup.
                PersonObject tmpPersonObject = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(parentObj.HealthcarePerson.Value.ToString());
                if (tmpPersonObject != null)
                {
                    row[this.columnHealthcarePerson.ColumnName] = tmpPersonObject.Name;
                }
                else
                {
                    log.WarnFormat("unable to resolve name of person with id {0}", parentObj.HealthcarePerson.Value);
                }
            }

            // Defaults for both county columns. They are replaced together only after the parent's
            // LocalArea resolves to a local area and that area's CountyCode resolves to a county.
            // Example: if the local area is found but its county is missing, the row keeps the
            // fallback name with code 0, and the county code is logged.
            row[this.columnHomeCounty.ColumnName]           = "Uoplyst kommune";
            row[this.columnHomeCountyCode.ColumnName]       = 0;
            if (parentObj.LocalArea != null)
            {
                LocalAreaObject tmpLocalAreaObject = (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(parentObj.LocalArea.Value.ToString());
                if (tmpLocalAreaObject != null)
                {
                    PrireRel.General.CountyObject tmpCountyObject = (PrireRel.General.CountyObject)DataManagerFactory.countyDataManager.GetObjectByID(tmpLocalAreaObject.CountyCode.ToString());
                    if (tmpCountyObject != null)
                    {
                        row[this.columnHomeCounty.ColumnName]   = tmpCountyObject.Name;
                        row[this.columnHomeCountyCode.ColumnName] = tmpCountyObject.CountyId;
                    }
                    else
                    {
                        log.WarnFormat("unable to resolve countyobject from localareaobject with county id : {0}", tmpLocalAreaObject.CountyCode);
                    }
                }
                else
                {
                    log.WarnFormat("unable to resolve localarea from parentobject with localarea id : {0}", parentObj.LocalArea.Value);
                }
            }
                
            

            row[this.columnCpr.ColumnName]                  = parentObj.Cpr;
            row[this.columnFirstName.ColumnName]            = parentObj.FirstName;
            row[this.columnLastName.ColumnName]             = parentObj.LastName;
			// Under address protection the address and city are blanked and zip is set to DBNull,
			// because the zip column is int and cannot hold an empty string.
			if (parentObj.AddressProtection)
			{
                row[this.columnAddress.ColumnName]          = "";
                row[this.columnZip.ColumnName]              = DBNull.Value;
                row[this.columnCity.ColumnName]             = "";
			}
			else
			{
                row[this.columnAddress.ColumnName]          = parentObj.Address;
                // Zip and city are both derived from the same parentObj.Zip value through
                // FormatHelper.
                row[this.columnZip.ColumnName]              = FormatHelper.GetZip(parentObj.Zip);
                row[this.columnCity.ColumnName]             = FormatHelper.GetCity(parentObj.Zip);
			}
            row[this.columnPhone.ColumnName]                = parentObj.Phone;
            row[this.columnWorkPhone.ColumnName]            = parentObj.WorkPhone;
            row[this.columnMobilePhone.ColumnName]          = parentObj.MobilePhone;
            row[this.columnEmail.ColumnName]                = parentObj.Email;
            row[this.columnLanguageSpoken.ColumnName]       = parentObj.PrimaryLanguage;
            row[this.columnNativeLanguage.ColumnName]       = FormatHelper.GetLanguage(parentObj.NativeLanguage);
			// Only a yes answer fills the interpreter language. A no answer marks the No column,
			// and any other value leaves both marks and the language column as DBNull.
			if (parentObj.IntepreterRequired == choices.yes)
			{
                row[this.columnIntepreterRequiredYes.ColumnName] = "X";
				row[this.columnIntepreterLanguage.ColumnName] = FormatHelper.GetLanguage(parentObj.IntepreterRequiredFrom);
			}
			else if (parentObj.IntepreterRequired == choices.no)
			{
                row[this.columnIntepreterRequiredNo.ColumnName] = "X";
			}

            // Citizenship resolves to a country name. A null id and an id with no matching country
            // both end up as an empty string.
            PrireRel.General.CountryObject countryObj = null;
			if (parentObj.Citizenship != null)
			{
				countryObj = (PrireRel.General.CountryObject)PrireRel.ObdeRa.Data.DataManagerFactory.countryDataManager.GetObjectByID(parentObj.Citizenship.Value.ToString());
			}
			if (countryObj != null)
			{
                row[this.columnCitizenship.ColumnName]      = countryObj.CountryName;
			}
			else
			{
                row[this.columnCitizenship.ColumnName]      = "";
			}
			// A known enum value puts "X" in exactly one of the three ethnicity columns. A null or
			// any other value blanks all three with empty strings rather than DBNull.
			if (parentObj.ImmigrantFirstGeneration != null)
			{
				switch (parentObj.ImmigrantFirstGeneration)
				{
					case ParentObject.enumEthnicity.FirstGeneration : 
                        row[this.columnImmigrantFirstGeneration.ColumnName]     = "X";
                        row[this.columnImmigrantLaterGeneration.ColumnName]     = "";
                        row[this.columnRefugee.ColumnName]                      = "";
						break;
					case ParentObject.enumEthnicity.SecondGeneration : 
                        row[this.columnImmigrantFirstGeneration.ColumnName] = "";
                        row[this.columnImmigrantLaterGeneration.ColumnName] = "X";
                        row[this.columnRefugee.ColumnName] = "";
						break;
					case ParentObject.enumEthnicity.Refugee : 
                        row[this.columnImmigrantFirstGeneration.ColumnName] = "";
                        row[this.columnImmigrantLaterGeneration.ColumnName] = "";
                        row[this.columnRefugee.ColumnName] = "X";
						break;
					default :
                        row[this.columnImmigrantFirstGeneration.ColumnName] = "";
                        row[this.columnImmigrantLaterGeneration.ColumnName] = "";
                        row[this.columnRefugee.ColumnName] = "";
						break;
				}
			}
			else
			{
                row[this.columnImmigrantFirstGeneration.ColumnName] = "";
                row[this.columnImmigrantLaterGeneration.ColumnName] = "";
                row[this.columnRefugee.ColumnName] = "";
			}
			// The three education and training pairs follow the interpreter rule: a yes or no
			// answer marks one column, and anything else leaves both columns DBNull.
			if (parentObj.education10gradeOrLower == choices.yes)
			{
                row[this.columnEducation10gradeOrLowerYes.ColumnName] = "X";
			}
			else if (parentObj.education10gradeOrLower == choices.no)
			{
                row[this.columnEducation10gradeOrLowerNo.ColumnName] = "X";
			}
			if (parentObj.educationUpperSecondarySchool == choices.yes)
			{
                row[this.columnEducationUpperSecondarySchoolYes.ColumnName] = "X";
			}
			else if (parentObj.educationUpperSecondarySchool == choices.no)
			{
                row[this.columnEducationUpperSecondarySchoolNo.ColumnName] = "X";
			}
			if (parentObj.VocationalTraining == choices.yes)
			{
                row[this.columnVocationalTrainingYes.ColumnName] = "X";
			}
			else if (parentObj.VocationalTraining == choices.no)
			{
                row[this.columnVocationalTrainingNo.ColumnName] = "X";
			}
            row[this.columnJobTitle.ColumnName] = parentObj.JobTitle;


		}

        /// <summary>
        /// Shared by all instances and named after the declaring type, so warnings from Populate
        /// appear under this class's logger.
        /// </summary>
        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
	}
}
