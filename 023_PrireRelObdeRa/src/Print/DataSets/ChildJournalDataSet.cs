/*
 * Builds the data set behind a printed child journal, with one DataTable per journal section, all
 * filled from records fetched for a single child. The parameterless ChildJournalDataSet
 * constructor registers every section table. The other two constructors then call dataSetPopulate,
 * which finds each table again by its name. It has each table generate or populate its rows from
 * FormatHelper and DataManagerFactory lookups, fills the relation, activity and schema-header
 * tables inline, and finally copies the print options into their own table. Tables are looked up
 * by name, not by position, so each name must be unique within the set and match the name
 * dataSetPopulate asks for.
 */
using System;
using System.Data;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.BM.BOEL;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;
using PrireRel.ObdeRa.Child.BM.MaternityVisitSchema;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Table "growth" gets one row per active growth-chart course. Each row holds the values of the
    /// last header returned for that course, plus a BMI text and the child's age at the measurement
    /// date.
    /// </summary>
    public class GrowthDataTable : DataTable
    {
        public GrowthDataTable()
            : base("growth")
        {
            // These column names are the keys GenerateRow writes to, so renaming a column here
            // needs the same change there.
            this.Columns.Add("referral", typeof(string));
            this.Columns.Add("transferToContinuation", typeof(string));
            // Weight, head circumference and height are typed double and the measurement date
            // DateTime, so values assigned to them must convert to those types or the assignment
            // throws.
            this.Columns.Add("weightInKg", typeof(double));
            this.Columns.Add("headCircimference", typeof(double));
            this.Columns.Add("heightInCm", typeof(double));
            this.Columns.Add("meassurementDate", typeof(DateTime));
            this.Columns.Add("note", typeof(string));
            this.Columns.Add("bmi", typeof(string));
            this.Columns.Add("age", typeof(string));
        }

        /// <summary>
        /// Appends rows without clearing existing ones, so calling it twice for the same child
        /// duplicates the growth rows.
        /// </summary>
        public void GenerateRow(ChildObject childObject)
        {
            // A null child leaves the table untouched rather than throwing.
            if (childObject == null)
            {
                return;
            }

            // A new business manager is built for this child on each call. It uses the shared
            // journal intervention-result and journal-entry managers from DataManagerFactory.
            GrowthChartBusinessManager growthChartBusinessManager = new GrowthChartBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaGrowthChartDataObject journalSchemaGrowthChartDataObject;

            foreach (JournalSchemaCourseObject journalSchemaCourseObject in growthChartBusinessManager.getActiveCourses())
            {
                JournalSchemaDataHeaderObject journalSchemaDataHeaderObject = null;
                // A course whose header array is empty produces no row. Otherwise only the final
                // element is read: with three headers, headers[2] supplies the row.
                JournalSchemaDataHeaderObject[] headers = growthChartBusinessManager.getHeaders(journalSchemaCourseObject);
                if (headers.Length > 0)
                {
                    journalSchemaDataHeaderObject = headers[headers.Length - 1];
                    // The cast requires the data object behind the header to be a growth-chart
                    // data object; any other type raises InvalidCastException here.
                    journalSchemaGrowthChartDataObject = (JournalSchemaGrowthChartDataObject)growthChartBusinessManager.getDataObject(journalSchemaDataHeaderObject);
                    DataRow row = this.NewRow();
                    // Referral and transfer are passed through FormatHelper.GetString, so the row
                    // holds display text rather than the raw field value.
                    row["referral"] = FormatHelper.GetString(journalSchemaGrowthChartDataObject.Referral);
                    row["transferToContinuation"] = FormatHelper.GetString(journalSchemaGrowthChartDataObject.TransferToContinuation);
                    row["weightInKg"] = journalSchemaGrowthChartDataObject.WeightInKg;
                    row["headCircimference"] = journalSchemaGrowthChartDataObject.HeadCircumference;
                    row["heightInCm"] = journalSchemaGrowthChartDataObject.HeightInCm;
                    row["meassurementDate"] = journalSchemaGrowthChartDataObject.MeassurementDate;
                    row["note"] = journalSchemaGrowthChartDataObject.Note;
                    // The BMI text is worked out by the growth-chart UI helper from the same data
                    // object, so the printed BMI matches what that helper produces on screen.
                    row["bmi"] = PrireRel.ObdeRa.Child.UI.GrowthChart.GrowthChartUIHelper.CalculateBMIAsString(journalSchemaGrowthChartDataObject);
                    // Age is rendered as text from the child's Cpr and the measurement date, so
                    // each row shows the age at that measurement, not the current age.
                    row["age"] = AgeCalculator.AgeToString(childObject.Cpr, journalSchemaGrowthChartDataObject.MeassurementDate);
                    this.Rows.Add(row);
                }
            }
        }
    }

    /// <summary>
    /// Table "illness" lists the illnesses recorded in the child's health chart, giving each one's
    /// diagnosis date, description and age at diagnosis.
    /// </summary>
    public class IllnessDataTable : DataTable
    {
        public IllnessDataTable()
            : base("illness")
        {
            this.Columns.Add("diagnose", typeof(string));
            this.Columns.Add("diagnoseDate", typeof(DateTime));
            this.Columns.Add("description", typeof(string));
            this.Columns.Add("controlDate", typeof(DateTime));
            this.Columns.Add("age", typeof(string));
        }

        public void GenerateRow(ChildObject childObject)
        {
            if (childObject == null)
            {
                return;
            }

            DataRow row = this.NewRow();
            // The health chart comes from FormatHelper for this child; when it returns null, the
            // illness loop is skipped.
            JournalSchemaHealthChartDataObject healthChart = FormatHelper.GetHealthChart(childObject);
            if (healthChart != null)
            {
                // One row per illness wrapper, in the order the health chart's Illnesses
                // collection yields them.
                foreach (JournalSchemaHealthChartDataObject.IllnessWrapper iw in healthChart.Illnesses)
                {
                    DataRow illnessRow = this.NewRow();

                    illnessRow["diagnoseDate"] = iw.DiagnoseDate;
                    illnessRow["description"] = iw.Description;
                    // Age at diagnosis is derived from the child's Cpr and that illness's
                    // diagnosis date.
                    illnessRow["age"] = AgeCalculator.AgeToString(childObject.Cpr, iw.DiagnoseDate);

                    this.Rows.Add(illnessRow);
                }
            }

            this.Rows.Add(row);
        }
    }

    /// <summary>
    /// Table "hospitalisation" lists the hospitalisations in the child's health chart, giving each
    /// one's diagnosis, hospitalisation date and age on that date.
    /// </summary>
    public class HospitalisationDataTable : DataTable
    {
        public HospitalisationDataTable()
            : base("hospitalisation")
        {
            this.Columns.Add("diagnose", typeof(string));
            this.Columns.Add("hospitalisationDate", typeof(DateTime));
            this.Columns.Add("hospitalisationDuration", typeof(int));
            this.Columns.Add("separationParent", typeof(string));
            this.Columns.Add("separationParentAsBool", typeof(string));
            this.Columns.Add("separationParentCause", typeof(string));
            this.Columns.Add("age", typeof(string));
        }

        public void GenerateRow(ChildObject childObject)
        {
            if (childObject == null)
            {
                return;
            }

            DataRow row = this.NewRow();
            // Uses the same FormatHelper.GetHealthChart lookup as the illness table, so both
            // sections read the same health chart for the child.
            JournalSchemaHealthChartDataObject healthChart = FormatHelper.GetHealthChart(childObject);
            if (healthChart != null)
            {
                // One row per hospitalisation wrapper in the health chart's Hospitalisations
                // collection; a null chart skips the loop.
                foreach (JournalSchemaHealthChartDataObject.HospitalisationWrapper iw in healthChart.Hospitalisations)
                {
                    DataRow illnessRow = this.NewRow();

                    illnessRow["diagnose"] = iw.Diagnose;
                    illnessRow["hospitalisationDate"] = iw.HospitalisationDate;
                    // Age on admission comes from the child's Cpr and the hospitalisation date, in
                    // the same way as the other tables' age columns.
                    illnessRow["age"] = AgeCalculator.AgeToString(childObject.Cpr, iw.HospitalisationDate);

                    this.Rows.Add(illnessRow);
                }
            }

            this.Rows.Add(row);
        }
    }

    /// <summary>
    /// Table "MaternityVisit" holds at most one row per GenerateRow call, flattening a
    /// maternity-visit schema into one column per field.
    /// </summary>
    public class MaternityVisitDataTable : DataTable
    {
        /// <summary>
        /// Column names are kept as constants so the constructor and GenerateRow use identical
        /// keys. The groups cover documentation and who was present, examination and observation,
        /// contact, and nutrition.
        /// </summary>
        private const string Documented = "Documented";
        private const string DocumentedBy = "DocumentedBy";
        private const string VisitationDate = "VisitationDate";
        private const string PresentMother = "PresentMother";
        private const string PresentFather = "PresentFather";
        private const string PresentOthers = "PresentOthers";

        private const string ExAndObsComment = "ExAndObsComment";
        private const string ExAndObsNoComments = "ExAndObsNoComments";
        private const string ExAndObsCyanotic = "ExAndObsCyanotic";
        private const string ExAndObsMottled = "ExAndObsMottled";
        private const string ExAndObsIcteric = "ExAndObsIcteric";
        private const string ExAndObsSearchReflex = "ExAndObsSearchReflex";
        private const string ExAndObsCleft = "ExAndObsCleft";
        private const string ExAndObsTightTongues = "ExAndObsTightTongues";
        private const string ExAndObsSkin = "ExAndObsSkin";
        private const string ExAndObsNavel = "ExAndObsNavel";
        private const string ExAndObsUrination = "ExAndObsUrination";
        private const string ExAndObsStool = "ExAndObsStool";
        private const string ExAndObsOther = "ExAndObsOther";
        private const string ExAndObsReferred = "ExAndObsReferred";

        private const string ContactComment = "ContactComment";
        private const string ContactNoComments = "ContactNoComments";
        private const string ContactLax = "ContactLax";
        private const string ContactQuivers = "ContactQuivers";
        private const string ContactReactionOnStimuli = "ContactReactionOnStimuli";
        private const string ContactOther = "ContactOther";
        private const string ContactReferred = "ContactReferred";

        private const string NutritionComment = "NutritionComment";
        private const string NutritionNoComments = "NutritionNoComments";
        private const string NutritionAdditionMme = "NutritionAdditionMme";
        private const string NutritionOnlyMme = "NutritionOnlyMme";
        private const string NutritionFeedingTechnique = "NutritionFeedingTechnique";
        private const string NutritionMealFrequency = "NutritionMealFrequency";
        private const string NutritionRegurgigation = "NutritionRegurgigation";
        private const string NutritionOther = "NutritionOther";
        private const string NutritionReferred = "NutritionReferred";

        /// <summary>
        /// Only Documented and VisitationDate are DateTime columns. Every other column is a string,
        /// matching the FormatHelper.GetString text written into it.
        /// </summary>
        public MaternityVisitDataTable()
            : base("MaternityVisit")
        {
            this.Columns.Add(Documented, typeof(DateTime));
            this.Columns.Add(DocumentedBy, typeof(string));
            this.Columns.Add(VisitationDate, typeof(DateTime));
            this.Columns.Add(PresentMother, typeof(string));
            this.Columns.Add(PresentFather, typeof(string));
            this.Columns.Add(PresentOthers, typeof(string));

            this.Columns.Add(ExAndObsComment, typeof(string));
            this.Columns.Add(ExAndObsNoComments, typeof(string));
            this.Columns.Add(ExAndObsCyanotic, typeof(string));
            this.Columns.Add(ExAndObsMottled, typeof(string));
            this.Columns.Add(ExAndObsIcteric, typeof(string));
            this.Columns.Add(ExAndObsSearchReflex, typeof(string));
            this.Columns.Add(ExAndObsCleft, typeof(string));
            this.Columns.Add(ExAndObsTightTongues, typeof(string));
            this.Columns.Add(ExAndObsSkin, typeof(string));
            this.Columns.Add(ExAndObsNavel, typeof(string));
            this.Columns.Add(ExAndObsUrination, typeof(string));
            this.Columns.Add(ExAndObsStool, typeof(string));
            this.Columns.Add(ExAndObsOther, typeof(string));
            this.Columns.Add(ExAndObsReferred, typeof(string));

            this.Columns.Add(ContactComment, typeof(string));
            this.Columns.Add(ContactNoComments, typeof(string));
            this.Columns.Add(ContactLax, typeof(string));
            this.Columns.Add(ContactQuivers, typeof(string));
            this.Columns.Add(ContactReactionOnStimuli, typeof(string));
            this.Columns.Add(ContactOther, typeof(string));
            this.Columns.Add(ContactReferred, typeof(string));

            this.Columns.Add(NutritionComment, typeof(string));
            this.Columns.Add(NutritionNoComments, typeof(string));
            this.Columns.Add(NutritionAdditionMme, typeof(string));
            this.Columns.Add(NutritionOnlyMme, typeof(string));
            this.Columns.Add(NutritionFeedingTechnique, typeof(string));
            this.Columns.Add(NutritionMealFrequency, typeof(string));
            this.Columns.Add(NutritionRegurgigation, typeof(string));
            this.Columns.Add(NutritionOther, typeof(string));
            this.Columns.Add(NutritionReferred, typeof(string));
        }

        /// <summary>
        /// A null schema object adds nothing. Otherwise exactly one row is added, and the table is
        /// not cleared first.
        /// </summary>
        internal void GenerateRow(JournalSchemaMaternityVisitDataObject obj)
        {
            if (obj == null)
            {
                return;
            }

            DataRow row = this.NewRow();

            // Documented and VisitationDate are copied as they are, so they must convert to
            // DateTime for the typed columns.
            row[Documented] = obj.Documented;
            // DocumentedBy is turned into the documenting person's initials by
            // FormatHelper.GetDentistInitials instead of being stored as the raw value.
            row[DocumentedBy] = FormatHelper.GetDentistInitials(obj.DocumentedBy);
            row[VisitationDate] = obj.VisitationDate;
            // Assignments follow a different order than the columns were added in, for example
            // father before mother. This is harmless, because every cell is addressed by column
            // name.
            row[PresentFather] = FormatHelper.GetString(obj.PresentFather);
            row[PresentMother] = FormatHelper.GetString(obj.PresentMother);
            row[PresentOthers] = FormatHelper.GetString(obj.PresentOthers);

            row[ExAndObsNoComments] = FormatHelper.GetString(obj.ExAndObsNoComments);
            row[ExAndObsCyanotic] = FormatHelper.GetString(obj.ExAndObsCyanotic);
            row[ExAndObsMottled] = FormatHelper.GetString(obj.ExAndObsMottled);
            row[ExAndObsIcteric] = FormatHelper.GetString(obj.ExAndObsIcteric);
            row[ExAndObsSearchReflex] = FormatHelper.GetString(obj.ExAndObsSearchReflex);
            row[ExAndObsCleft] = FormatHelper.GetString(obj.ExAndObsCleft);
            row[ExAndObsTightTongues] = FormatHelper.GetString(obj.ExAndObsTightTongues);
            row[ExAndObsSkin] = FormatHelper.GetString(obj.ExAndObsSkin);
            row[ExAndObsNavel] = FormatHelper.GetString(obj.ExAndObsNavel);
            row[ExAndObsUrination] = FormatHelper.GetString(obj.ExAndObsUrination);
            row[ExAndObsStool] = FormatHelper.GetString(obj.ExAndObsStool);
            row[ExAndObsOther] = FormatHelper.GetString(obj.ExAndObsOther);
            // Each group's comment field is written after its checkbox-style fields; like them, it
            // is passed through FormatHelper.GetString.
            row[ExAndObsComment] = FormatHelper.GetString(obj.ExAndObsComment);
            row[ExAndObsReferred] = FormatHelper.GetString(obj.ExAndObsReferred);

            row[ContactNoComments] = FormatHelper.GetString(obj.ContactNoComments);
            row[ContactLax] = FormatHelper.GetString(obj.ContactLax);
            row[ContactQuivers] = FormatHelper.GetString(obj.ContactQuivers);
            row[ContactReactionOnStimuli] = FormatHelper.GetString(obj.ContactReactionOnStimuli);
            row[ContactReferred] = FormatHelper.GetString(obj.ContactReferred);
            row[ContactOther] = FormatHelper.GetString(obj.ContactOther);
            row[ContactComment] = FormatHelper.GetString(obj.ContactComment);

            row[NutritionNoComments] = FormatHelper.GetString(obj.NutritionNoComments);
            row[NutritionAdditionMme] = FormatHelper.GetString(obj.NutritionAdditionMme);
            row[NutritionOnlyMme] = FormatHelper.GetString(obj.NutritionOnlyMme);
            row[NutritionFeedingTechnique] = FormatHelper.GetString(obj.NutritionFeedingTechnique);
            row[NutritionMealFrequency] = FormatHelper.GetString(obj.NutritionMealFrequency);
            row[NutritionRegurgigation] = FormatHelper.GetString(obj.NutritionRegurgigation);
            row[NutritionOther] = FormatHelper.GetString(obj.NutritionOther);
            row[NutritionReferred] = FormatHelper.GetString(obj.NutritionReferred);
            row[NutritionComment] = FormatHelper.GetString(obj.NutritionComment);

            this.Rows.Add(row);
        }
    }

    /// <summary>
    /// DataSet named "PatientJournalDataSet" that gathers every child-journal section table for
    /// printing.
    /// </summary>
    public class ChildJournalDataSet : DataSet
    {
        /// <summary>
        /// Adds 31 tables. Two of them are ParentDataTable instances told to use the names "mother"
        /// and "father", which keeps two tables of the same type apart by name.
        /// </summary>
        public ChildJournalDataSet()
            : base("PatientJournalDataSet")
        {
            this.Tables.Add(new ChildDataTable());
            this.Tables.Add(new ParentDataTable("mother"));
            this.Tables.Add(new PregnancyDataTable());
            this.Tables.Add(new ParentDataTable("father"));
            this.Tables.Add(new RelationDataTable());
            this.Tables.Add(new ActivityDataTable());
            this.Tables.Add(new HospitalisationDataTable());
            this.Tables.Add(new IllnessDataTable());
            this.Tables.Add(new ContinuationDataTable());
            this.Tables.Add(new MedComMessageDataTable());
            this.Tables.Add(new GrowthDataTable());
            this.Tables.Add(new EstablishingVisitationDataTable());
            this.Tables.Add(new TwoToThreeMonthVisitDataTable());
            this.Tables.Add(new FourToSixMonthVisitDataTable());
            this.Tables.Add(new EightToTenMonthVisitDataTable());
            // The four development tables and the two BOEL tables come from DevelopmentDataSet
            // factory methods rather than from constructors; dataSetPopulate later finds them by
            // name.
            this.Tables.Add(DevelopmentDataSet.CreateA1DataTable());
            this.Tables.Add(DevelopmentDataSet.CreateB1DataTable());
            this.Tables.Add(DevelopmentDataSet.CreateC1DataTable());
            this.Tables.Add(DevelopmentDataSet.CreateD1DataTable());
            this.Tables.Add(DevelopmentDataSet.CreateBOEL1DataTable());
            this.Tables.Add(DevelopmentDataSet.CreateBOEL2DataTable());
            // The SchemaHeaders table receives a single row of section header texts in
            // dataSetPopulate.
            this.Tables.Add(new SchemaHeadersDataTable());
            this.Tables.Add(new MaternityVisitDataTable());
            this.Tables.Add(new IntroductorySchoolingDataTable());
            this.Tables.Add(new PreSchoolHealthDataTable());
            this.Tables.Add(new PreSchoolQuestionDataTable());
            this.Tables.Add(new PreSchoolSightHearingDataTable());
            this.Tables.Add(new HearingEntryDataTable());
            this.Tables.Add(new SightEntryDataTable());
            this.Tables.Add(new LeavingSchoolDataTable());
            // The print-options table is added last; PopulatePrintOptions sets its flags at the
            // end of dataSetPopulate.
            this.Tables.Add(new ChildJournalPrintOptionsDataTable());
        }

        /// <summary>
        /// Builds the empty tables through this(), then fills them for the given child using the
        /// caller's print options.
        /// </summary>
        public ChildJournalDataSet(ChildObject childObject, ChildJournalPrintOptions childJournalPrintOptions)
            : this()
        {
            dataSetPopulate(childObject, this, childJournalPrintOptions);
        }

        /// <summary>
        /// Same as the two-argument constructor, but uses a freshly constructed
        /// ChildJournalPrintOptions, whose defaults decide which sections are flagged.
        /// </summary>
        public ChildJournalDataSet(ChildObject childObject)
            : this()
        {
            dataSetPopulate(childObject, this, new ChildJournalPrintOptions());
        }

        /// <summary>
        /// Fills every table for one child. ds is the set being built, and all section tables are
        /// located in it by name. Most sections read their data through FormatHelper, while
        /// activities and the lookups they need come straight from DataManagerFactory.
        /// </summary>
        private void dataSetPopulate(ChildObject childObject, DataSet ds, ChildJournalPrintOptions childJournalPrintOptions)
        {
            // Child details are fetched by the child's id as a string. Their childId is the key
            // used below for the parent lookups and the activity filter.
            ChildDetailsObject childDetailsObject = (ChildDetailsObject)(DataManagerFactory.ChildDetailsDataManager.GetObjectByID(childObject.ChildId.ToString()));

            // These IndexOf names must match the names the tables gave themselves; Tables[int]
            // with the -1 that IndexOf returns for an unknown name throws.
            DataTable relationDataTable = ds.Tables[ds.Tables.IndexOf("relation")];
            DataTable activityDataTable = ds.Tables[ds.Tables.IndexOf("activity")];
            ParentDataTable motherDataTable = (ParentDataTable)ds.Tables[ds.Tables.IndexOf("mother")];
            // Some tables are found through the TableName of a throwaway new instance, so the name
            // literal lives only in that table's constructor.
            PregnancyDataTable pregnancyDataTable = (PregnancyDataTable)ds.Tables[new PregnancyDataTable().TableName];
            ParentDataTable fatherDataTable = (ParentDataTable)ds.Tables[ds.Tables.IndexOf("father")];
            ContinuationDataTable continuationDataTable = (ContinuationDataTable)ds.Tables[new ContinuationDataTable().TableName];
            MedComMessageDataTable medComMessageDataTable = (MedComMessageDataTable)ds.Tables[new MedComMessageDataTable().TableName];
            DataTable establishingVisitationDataTable = ds.Tables[ds.Tables.IndexOf("establishingVisitation")];
            DataTable twoToThreeMonthVisitDataTable = ds.Tables[ds.Tables.IndexOf("twoToThreeMonthVisit")];
            DataTable eightToTenMonthVisitDataTable = ds.Tables[ds.Tables.IndexOf("eightToTenMonthVisit")];
            DataTable developmentA1DataTable = ds.Tables[ds.Tables.IndexOf("developmentA1")];
            DataTable developmentB1DataTable = ds.Tables[ds.Tables.IndexOf("developmentB1")];
            DataTable developmentC1DataTable = ds.Tables[ds.Tables.IndexOf("developmentC1")];
            DataTable developmentD1DataTable = ds.Tables[ds.Tables.IndexOf("developmentD1")];
            DataTable boel1DataTable = ds.Tables[ds.Tables.IndexOf("boel1")];
            DataTable boel2DataTable = ds.Tables[ds.Tables.IndexOf("boel2")];
            DataTable schemaHeadersDataTable = ds.Tables[ds.Tables.IndexOf("SchemaHeaders")];

            ((ChildDataTable)ds.Tables[new ChildDataTable().TableName]).GenerateRow(childObject, childDetailsObject);
            ((GrowthDataTable)ds.Tables[new GrowthDataTable().TableName]).GenerateRow(childObject);
            ((HospitalisationDataTable)ds.Tables[new HospitalisationDataTable().TableName]).GenerateRow(childObject);
            ((IllnessDataTable)ds.Tables[new IllnessDataTable().TableName]).GenerateRow(childObject);
            ((EstablishingVisitationDataTable)ds.Tables[new EstablishingVisitationDataTable().TableName]).Populate(FormatHelper.GetEstablishingVisitation(childObject));
            ((TwoToThreeMonthVisitDataTable)ds.Tables[new TwoToThreeMonthVisitDataTable().TableName]).Populate(FormatHelper.GetTwoToThreeMonthVisitSchema(childObject));
            ((FourToSixMonthVisitDataTable)ds.Tables[new FourToSixMonthVisitDataTable().TableName]).Populate(FormatHelper.GetFourToSixMonthVisitSchema(childObject));
            ((EightToTenMonthVisitDataTable)ds.Tables[new EightToTenMonthVisitDataTable().TableName]).Populate(FormatHelper.GetEightToTenMonthVisitSchema(childObject));

            // Development schemas and BOEL schemas are fetched separately.
            // DevelopmentDataSet.DataSetPopulate then spreads them across the A1–D1 and two BOEL
            // tables passed in.
            JournalSchemaDevelopmentSchemaDataObject[] tmv = FormatHelper.GetJournalSchemaDevelopmentSchema(childObject);
            PrireRel.ObdeRa.Child.BM.BOEL.JournalSchemaBOELDataObject[] boe = FormatHelper.GetJournalSchemaBOELSchema(childObject);
            DevelopmentDataSet.DataSetPopulate(tmv, boe, developmentA1DataTable, developmentB1DataTable, developmentC1DataTable, developmentD1DataTable, boel1DataTable, boel2DataTable);

            //mother
            PrireRel.ObdeRa.Parent.DL.ParentObject parentObjectMother = PrireRel.ObdeRa.Relation.DL.RelationHelper.Mother(childDetailsObject.childId);
            // Both parents are looked up by the child's details id before either is written, and
            // each may be null.
            PrireRel.ObdeRa.Parent.DL.ParentObject parentObjectFather = PrireRel.ObdeRa.Relation.DL.RelationHelper.Father(childDetailsObject.childId);
            // Pregnancy data is read from the mother's record, so a pregnancy row is only possible
            // when a mother exists and FormatHelper returns pregnancy data for her.
            if (parentObjectMother != null)
            {
                motherDataTable.AddParent(parentObjectMother);
                //pregnancy
                PregnancyJournalSchemaDataObject pData = FormatHelper.GetPregnancy(parentObjectMother);
                if (pData != null)
                {
                    pregnancyDataTable.AddRow(pData);
                }
            }

            //father
            if (parentObjectFather != null)
            {
                // The father table gets a row only when a father is found; there is no pregnancy
                // step on this side.
                fatherDataTable.AddParent(parentObjectFather);
            }

            //siblings
            foreach (ChildObject siblings in FormatHelper.GetRelations(childObject))
            {
                // Each related child from FormatHelper.GetRelations becomes one relation row.
                // School and institution names are resolved through FormatHelper per sibling.
                DataRow row = relationDataTable.NewRow();
                row["Cpr"] = siblings.Cpr;
                row["FirstName"] = siblings.FirstName;
                row["LLastName"] = siblings.LastName;
                row["schoolName"] = FormatHelper.GetSchoolName(siblings);
                row["institutionName"] = FormatHelper.GetInstitutionName(siblings);
                relationDataTable.Rows.Add(row);
            }

            //booking
            DataList activityList = DataManagerFactory.activityDataManager.GetDataList(new SingleFieldFilter("patientId", childDetailsObject.childId));
            // Activity types, the booking-status keyword and the person list are each loaded once
            // before the loop, so every activity resolves its type, status text and specialist
            // name by key in memory.
            DataList activityTypeList = DataManagerFactory.activityTypeDataManager.GetDataList();
            Keyword bookingStatusKeyWord = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");
            DataList dentistList = DataManagerFactory.personDataManager.GetDataList();

            // Every activity whose patientId matches the child becomes one row. Both dato and
            // datoStart hold the start time, and datoEnd holds the end time.
            foreach (ActivityObject activity in activityList)
            {
                DataRow row = activityDataTable.NewRow();
                row["dato"] = activity.StartTime;
                row["datoStart"] = activity.StartTime;
                row["datoEnd"] = activity.EndTime;
                row["type"] = ((ActivityTypeObject)activityTypeList.GetDataObjectByKey(activity.TypeId.ToString())).Description;
                // Status text comes from the bookingStatus keyword, keyed by the activity's
                // StatusId as a string.
                row["status"] = bookingStatusKeyWord.GetItemText(activity.StatusId.ToString());
                // The specialist's name comes from the person list keyed by PrimarySpecialistId,
                // with the list entry cast to DentistObject.
                row["healthcareVisitor"] = ((DentistObject)dentistList.GetDataObjectByKey(activity.PrimarySpecialistId.ToString())).Name;
                // District and local area are fetched per activity. The local area is found
                // through the district's ClinicId, not from a field on the activity.
                DistrictObject districtObject = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(activity.PrimaryDistrictId.ToString());
                LocalAreaObject localAreaObject = (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(districtObject.ClinicId.ToString());

                row["note"] = activity.Notes;
                row["localArea"] = localAreaObject.Name;
                // Age is the child's age at the activity's start time, computed from the Cpr.
                row["age"] = AgeCalculator.AgeToString(childObject.Cpr, activity.StartTime);

                activityDataTable.Rows.Add(row);

            }
            // Continuation entries also receive the print options, so that table can shape its
            // rows by the options passed in.
            continuationDataTable.AddContinuation(childObject, childJournalPrintOptions);
            medComMessageDataTable.AddMedComMesssages(childObject);

            // One header row holds the A¹–D¹ schema texts from SchemaUIHelper. Its column names
            // include the superscript-one character and must match the SchemaHeaders table's
            // columns exactly.
            DataRow headerRow = schemaHeadersDataTable.NewRow();
            headerRow["A¹"] = SchemaUIHelper.SchemaTextA1;
            headerRow["B¹"] = SchemaUIHelper.SchemaTextB1;
            headerRow["C¹"] = SchemaUIHelper.SchemaTextC1;
            headerRow["D¹"] = SchemaUIHelper.SchemaTextD1;
            schemaHeadersDataTable.Rows.Add(headerRow);

            // Maternity visit schema
            ((MaternityVisitDataTable)ds.Tables[new MaternityVisitDataTable().TableName]).GenerateRow(FormatHelper.GetMaternityVisitSchema(childObject));

            // IntroductorySchooling
            ((IntroductorySchoolingDataTable)ds.Tables[new IntroductorySchoolingDataTable().TableName]).Populate(FormatHelper.GetIntroductorySchoolingDataObject(childObject));

            // PreSchoolHealth
            ((PreSchoolHealthDataTable)ds.Tables[new PreSchoolHealthDataTable().TableName]).Populate(FormatHelper.GetPreSchoolHealthDataObject(childObject));

            // PrePreSchoolQuestion
            ((PreSchoolQuestionDataTable)ds.Tables[new PreSchoolQuestionDataTable().TableName]).Populate(FormatHelper.GetPreSchoolQuestionDataObject(childObject));

            // PreSchoolSightHearingDataObject
            PreSchoolSightHearingDataObject preSchoolSightHearingDataObject = FormatHelper.GetPreSchoolSightHearingDataObject(childObject);
            // The sight-and-hearing, hearing-entry and sight-entry tables are populated only when
            // the schema object exists. The other Populate calls above receive whatever
            // FormatHelper returns, including null.
            if (preSchoolSightHearingDataObject != null)
            {
                ((PreSchoolSightHearingDataTable)ds.Tables[new PreSchoolSightHearingDataTable().TableName]).Populate(preSchoolSightHearingDataObject);
                ((HearingEntryDataTable)ds.Tables[new HearingEntryDataTable().TableName]).Populate(preSchoolSightHearingDataObject);
                ((SightEntryDataTable)ds.Tables[new SightEntryDataTable().TableName]).Populate(preSchoolSightHearingDataObject);
            }

            // LeavingSchoolSchema
            ((LeavingSchoolDataTable)ds.Tables[new LeavingSchoolDataTable().TableName]).Populate(FormatHelper.GetLeavingSchoolSchemaDataObject(childObject));

            // The print-options table is found by the TableName of a new instance, like the other
            // typed tables.
            var printOptionDt = (ChildJournalPrintOptionsDataTable)ds.Tables[new ChildJournalPrintOptionsDataTable().TableName];
            PopulatePrintOptions(printOptionDt, childJournalPrintOptions);
        }


        /// <summary>
        /// Copies each section flag into the table. A null options object turns every flag on;
        /// otherwise each flag mirrors the matching option. For example, options with Diet false
        /// and all else true give Diet false and every other flag true.
        /// </summary>
        private void PopulatePrintOptions(ChildJournalPrintOptionsDataTable printOptionsDataTable, ChildJournalPrintOptions childJournalPrintOptions)
        {
            printOptionsDataTable.BasicInfo = childJournalPrintOptions == null || childJournalPrintOptions.BasicInfo;
            printOptionsDataTable.FamilyInfo = childJournalPrintOptions == null || childJournalPrintOptions.FamilyInfo;
            printOptionsDataTable.Diet = childJournalPrintOptions == null || childJournalPrintOptions.Diet;
            printOptionsDataTable.Health = childJournalPrintOptions == null || childJournalPrintOptions.Health;
            printOptionsDataTable.Growth = childJournalPrintOptions == null || childJournalPrintOptions.Growth;
            printOptionsDataTable.Continuation = childJournalPrintOptions == null || childJournalPrintOptions.Continuation;
            printOptionsDataTable.MaternityVisit = childJournalPrintOptions == null || childJournalPrintOptions.MaternityVisit;
            printOptionsDataTable.EstablishingVisitation = childJournalPrintOptions == null || childJournalPrintOptions.EstablishingVisitation;
            printOptionsDataTable.TwoToThreeMonthVisit = childJournalPrintOptions == null || childJournalPrintOptions.TwoToThreeMonthVisit;
            printOptionsDataTable.FourToSixMonthVisit = childJournalPrintOptions == null || childJournalPrintOptions.FourToSixMonthVisit;
            printOptionsDataTable.EightToTenMonthVisit = childJournalPrintOptions == null || childJournalPrintOptions.EightToTenMonthVisit;
            printOptionsDataTable.Development = childJournalPrintOptions == null || childJournalPrintOptions.Development;
            printOptionsDataTable.IntroductorySchooling = childJournalPrintOptions == null || childJournalPrintOptions.IntroductorySchooling;
            printOptionsDataTable.PreSchoolHealth = childJournalPrintOptions == null || childJournalPrintOptions.PreSchoolHealth;
            printOptionsDataTable.PreSchoolQuestion = childJournalPrintOptions == null || childJournalPrintOptions.PreSchoolQuestion;
            printOptionsDataTable.PreSchoolSightHearing = childJournalPrintOptions == null || childJournalPrintOptions.PreSchoolSightHearing;
            printOptionsDataTable.LeavingSchool = childJournalPrintOptions == null || childJournalPrintOptions.LeavingSchool;
            printOptionsDataTable.MedComMessages = childJournalPrintOptions == null || childJournalPrintOptions.MedComMessages;
        }
    }
}
