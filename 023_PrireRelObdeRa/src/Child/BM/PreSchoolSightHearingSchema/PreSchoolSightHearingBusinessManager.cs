/*
 * Holds the rows of pre-school sight and hearing examinations, and fills in the manager that ties
 * this schema to fixed diagnose and intervention codes. After the base class saves a schema, the
 * manager builds a note text from the saved data and adds it as a healthcare consultation
 * continuation item for the same entity. The note is built in a fixed order: sight anamnesis,
 * sight rows, overall sight remark, a blank line, hearing anamnesis, hearing rows, overall hearing
 * remark. The note builder receives each section's ticked items, a "nothing to report" flag and
 * the section's remark.
 */
using System;
using System.Collections.Generic;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using NullableTypes;


namespace PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema
{
    /// <summary>
    /// One hearing examination row. The class name and date always appear in the note. Each
    /// frequency value is a free string that is printed as given, and only when it is non-empty.
    /// </summary>
    public class PreSchoolHearingEntry
    {
        private string className;
        private System.DateTime hearingEntryDate;
        private string hearing250;
        private string hearing500;
        private string hearing1000;
        private string hearing2000;
        private string hearing4000;
        private string hearing6000;
        private string hearing8000;
        /// <summary>
        /// NullableBoolean has a null state that is separate from false, so readers check IsNull
        /// before Value, as the note builder does for HearingEntryRight.
        /// </summary>
        private NullableBoolean hearingEntryReferral;
        private NullableBoolean hearingEntryRight;
        private NullableBoolean hearingEntryLeft;
        public string ClassName
        {
            get
            {
                return className;
            }
            set
            {
                className = value;
            }
        }
        public System.DateTime HearingEntryDate
        {
            get
            {
                return hearingEntryDate;
            }
            set
            {
                hearingEntryDate = value;
            }
        }
        /// <summary>
        /// When true, the ear line ends with "Ingen bemærkninger". Otherwise the line just ends.
        /// The frequency lines follow in both cases.
        /// </summary>
        public bool NoComments { get; set; }
        public string Hearing250
        {
            get
            {
                return hearing250;
            }
            set
            {
                hearing250 = value;
            }
        }
        public string Hearing500
        {
            get
            {
                return hearing500;
            }
            set
            {
                hearing500 = value;
            }
        }
        public string Hearing1000
        {
            get
            {
                return hearing1000;
            }
            set
            {
                hearing1000 = value;
            }
        }
        public string Hearing2000
        {
            get
            {
                return hearing2000;
            }
            set
            {
                hearing2000 = value;
            }
        }
        public string Hearing4000
        {
            get
            {
                return hearing4000;
            }
            set
            {
                hearing4000 = value;
            }
        }
        public string Hearing6000
        {
            get
            {
                return hearing6000;
            }
            set
            {
                hearing6000 = value;
            }
        }
        public string Hearing8000
        {
            get
            {
                return hearing8000;
            }
            set
            {
                hearing8000 = value;
            }
        }
        public NullableTypes.NullableBoolean HearingEntryReferral
        {
            get
            {
                return hearingEntryReferral;
            }
            set
            {
                hearingEntryReferral = value;
            }
        }
        public NullableTypes.NullableBoolean HearingEntryRight
        {
            get
            {
                return hearingEntryRight;
            }
            set
            {
                hearingEntryRight = value;
            }
        }
        public NullableTypes.NullableBoolean HearingEntryLeft
        {
            get
            {
                return hearingEntryLeft;
            }
            set
            {
                hearingEntryLeft = value;
            }
        }
    }


    /// <summary>
    /// One sight examination row. All four eye values are printed without any check, so an empty
    /// value leaves its label with nothing after it.
    /// </summary>
    public class PreSchoolSightEntry
    {
        private string className;
        private System.DateTime sightEntryDate;
        private string rightEyeWithoutCorrection;
        private string leftEyeWithoutCorrection;
        private string rightEyeWithCorrection;
        private string leftEyeWithCorrection;
        private NullableBoolean sightEntryBinocular;
        private NullableBoolean sightEntryReferral;



        public string ClassName
        {
            get
            {
                return className;
            }
            set
            {
                className = value;
            }
        }
        public System.DateTime SightEntryDate
        {
            get
            {
                return sightEntryDate;
            }
            set
            {
                sightEntryDate = value;
            }
        }
        public string RightEyeWithoutCorrection
        {
            get
            {
                return rightEyeWithoutCorrection;
            }
            set
            {
                rightEyeWithoutCorrection = value;
            }
        }
        public string LeftEyeWithoutCorrection
        {
            get
            {
                return leftEyeWithoutCorrection;
            }
            set
            {
                leftEyeWithoutCorrection = value;
            }
        }
        public string RightEyeWithCorrection
        {
            get
            {
                return rightEyeWithCorrection;
            }
            set
            {
                rightEyeWithCorrection = value;
            }
        }
        public string LeftEyeWithCorrection
        {
            get
            {
                return leftEyeWithCorrection;
            }
            set
            {
                leftEyeWithCorrection = value;
            }
        }
        public NullableTypes.NullableBoolean SightEntryBinocular
        {
            get
            {
                return sightEntryBinocular;
            }
            set
            {
                sightEntryBinocular = value;
            }
        }
        public NullableTypes.NullableBoolean SightEntryReferral
        {
            get
            {
                return sightEntryReferral;
            }
            set
            {
                sightEntryReferral = value;
            }
        }
    }


    /// <summary>
    /// GenericOneItemManager drives loading and saving. This class supplies only the codes, the
    /// concrete data object type and the after-save hook.
    /// </summary>
    public class PreSchoolSightHearingBusinessManager : GenericOneItemManager
    {

        private static string DIAGNOSE_CODE = "DZ010R"; // which diagnose belongs to this intervention
        private static string INTERVENTION_CODE = "AUX30059"; // which intervention belongs to this part

        // constructor
        public PreSchoolSightHearingBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM)
        {

        }

        // override the datamanager to get another data object than base
        public override JournalSchemaDataObject newDataObject()
        {
            // OnJournalSchemaSaved casts to this type. The cast holds only for data objects
            // created here.
            return new PreSchoolSightHearingDataObject();
        }

        /// <summary>
        /// These codes are read by the base class through these overrides.
        /// </summary>
        protected override string getDiagnoseCode()
        {
            return DIAGNOSE_CODE;
        }
        protected override string getInternvetionCode()
        {
            return INTERVENTION_CODE;
        }
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            // The base handling runs first. If it throws, the next line never runs and no
            // continuation item is added.
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((PreSchoolSightHearingDataObject)journalSchemaDataObject);
        }
        /// <summary>
        /// Adds a central journal continuation entry
        /// </summary>
        private void AddJournalContinuationItems(PreSchoolSightHearingDataObject data)
        {
            // Each save builds a new item for the same _entityId, so saving twice adds two
            // continuation entries.
            ContinuationBusinessManager continuationBusinessManager = new ContinuationBusinessManager(this._entityId);
            ContinuationItem continuationItem = new ContinuationItem();
            continuationItem.ContinuationCategory = enumContinuationCategory.Healthcare;
            continuationItem.ContinuationType = enumContinuationType.Consultation;
            continuationItem.Text = GenerateContinuationNote(data);
            continuationBusinessManager.add(continuationItem);
        }

        /// <summary>
        /// Internal, so code in the same assembly can produce the note text without saving
        /// anything.
        /// </summary>
        internal string GenerateContinuationNote(PreSchoolSightHearingDataObject data)
        {
            // The builder gets only a heading here. It gets no date, unlike the two-to-three-month
            // visit note.
            var builder = new ContinuationNoteBuilder("Syn/høre undersøgelse");

            List<string> infoItems = new List<string>();

            // Sight anamnesis

            if (data.SquintingConstantly == true)
                infoItems.Add("Skeler konstant");
            // Only a value equal to true adds an item. Items appear in the order of these checks.
            if (data.SquintingWhenTired == true)
                infoItems.Add("Skeler ved træthed");
            if (data.UsesGlasses == true)
                infoItems.Add("Briller");
            if (data.SightOther == true)
                infoItems.Add("Andet");
            // The flag is true only when no box was ticked and the comment is null or empty. For
            // example, UsesGlasses alone gives ["Briller"] and false.
            builder.AddSection("Synsanamnese", infoItems, (infoItems.Count == 0 && string.IsNullOrEmpty(data.SightAnamnesisComments)), data.SightAnamnesisComments);

            // Sight entries

            if (data.SightEntries.Count > 0)
            {
                // The heading appears only when there is at least one row. Each row then adds six
                // lines.
                builder.AppendLine("Følgende synsundersøgelser er gennemført:");

                foreach (PreSchoolSightEntry entry in data.SightEntries)
                {
                    builder.AppendLine("Klasse: " + entry.ClassName);
                    builder.AppendLine("Dato: " + entry.SightEntryDate.ToString("dd-MM-yyyy"));
                    // Eye values are appended whether or not they are empty.
                    builder.AppendLine("Højre u/korr: " + entry.RightEyeWithoutCorrection);
                    builder.AppendLine("Venstre u/korr: " + entry.LeftEyeWithoutCorrection);
                    builder.AppendLine("Højre m/korr: " + entry.RightEyeWithCorrection);
                    builder.AppendLine("Venstre m/korr: " + entry.LeftEyeWithCorrection);
                }
            }

            // The overall sight remark is written whenever it is non-empty, even if there are no
            // sight rows.
            if (!string.IsNullOrEmpty(data.SightComments))
                builder.AppendLine("Samlede bemærkninger: " + data.SightComments);

            // Hearing anamnesis
            builder.AppendLine("");

            // A fresh list keeps the sight items from being repeated in the hearing section.
            infoItems = new List<string>();

            if (data.MiddleEarInflamation == true)
                infoItems.Add("Mellemørebetændelse indenfor det sidste år");
            if (data.EarDrain == true)
                infoItems.Add("Dræn");
            if (data.HearingAid == true)
                infoItems.Add("Høreapparat");
            if (data.HearingOther == true)
                infoItems.Add("Andet");
            // The flag follows the same rule as the sight anamnesis: no ticked items and no
            // comment.
            builder.AddSection("Høreanamnese", infoItems, (infoItems.Count == 0 && string.IsNullOrEmpty(data.HearingAnamnesisComments)), data.HearingAnamnesisComments);

            // Hearing entries

            if (data.HearingEntries.Count > 0)
            {
                // As with sight, the heading and rows appear only when at least one hearing row
                // exists.
                builder.AppendLine("Følgende høreundersøgelser er gennemført:");

                foreach (PreSchoolHearingEntry entry in data.HearingEntries)
                {
                    builder.AppendLine("Klasse: " + entry.ClassName);
                    builder.AppendLine("Dato: " + entry.HearingEntryDate.ToString("dd-MM-yyyy"));

                    // A null HearingEntryRight counts as not set. Anything other than true,
                    // including a row meant as both ears, is written as the left ear;
                    // HearingEntryLeft is not read.
                    if (!entry.HearingEntryRight.IsNull && entry.HearingEntryRight.Value == true)
                        builder.Append("Højre øre: ");
                    else
                        builder.Append("Venstre øre: ");

                    // The Append above leaves the line open. This AppendLine closes it, with or
                    // without text, so the ear label and remark share one line.
                    if (entry.NoComments)
                        builder.AppendLine("Ingen bemærkninger");
                    else
                        builder.AppendLine();

                    // Empty frequencies are skipped. For example, if only Hearing500 is "20", the
                    // row lists just "500: 20".
                    if (!string.IsNullOrEmpty(entry.Hearing250))
                        builder.AppendLine("250: " + entry.Hearing250);
                    if (!string.IsNullOrEmpty(entry.Hearing500))
                        builder.AppendLine("500: " + entry.Hearing500);
                    if (!string.IsNullOrEmpty(entry.Hearing1000))
                        builder.AppendLine("1000: " + entry.Hearing1000);
                    if (!string.IsNullOrEmpty(entry.Hearing2000))
                        builder.AppendLine("2000: " + entry.Hearing2000);
                    if (!string.IsNullOrEmpty(entry.Hearing4000))
                        builder.AppendLine("4000: " + entry.Hearing4000);
                    if (!string.IsNullOrEmpty(entry.Hearing6000))
                        builder.AppendLine("6000: " + entry.Hearing6000);
                    if (!string.IsNullOrEmpty(entry.Hearing8000))
                        builder.AppendLine("8000: " + entry.Hearing8000);
                }
            }

            // The overall hearing remark is written whenever it is non-empty, even if there are no
            // hearing rows.
            if (!string.IsNullOrEmpty(data.HearingComments))
                builder.AppendLine("Samlede bemærkninger: " + data.HearingComments);

            // The caller stores this text as ContinuationItem.Text.
            return builder.ToString();
        }
    }
}
