/*
 * Defines three EPDS journal schema variants, one per occurrence, and turns each saved schema into
 * a healthcare home-visit continuation note. Each concrete manager supplies only its diagnose
 * code, intervention code and matching data object. The shared abstract base passes the fixed
 * child id "EPDS" to its own base and hooks the save event. After the inherited save handling
 * runs, the saved object is cast to the EPDS data object, and a note is built from its summary
 * fields. That note is added through a new continuation manager for the same entity.
 */
using System.Web;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Journal.BM;
using log4net;
using NullableTypes;

namespace PrireRel.ObdeRa.Parent.BM.EPDSSchema
{
    public class EPDS1JournalSchemaBusinessManager : EPDSJournalSchemaBusinessManager
    {
        public const string DIAGNOSE_CODE = "DZ010M1";
        public const string INTERVENTION_CODE = "AUX30053";
        public EPDS1JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject() { return new EPDS1JournalSchemaDataObject(); }
        protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }
        protected override string getInternvetionCode() { return INTERVENTION_CODE; }
    }
    public class EPDS2JournalSchemaBusinessManager : EPDSJournalSchemaBusinessManager
    {
        public const string DIAGNOSE_CODE = "DZ010M2";
        public const string INTERVENTION_CODE = "AUX30054";
        public EPDS2JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject() { return new EPDS2JournalSchemaDataObject(); }
        protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }
        protected override string getInternvetionCode() { return INTERVENTION_CODE; }
    }
    public class EPDS3JournalSchemaBusinessManager : EPDSJournalSchemaBusinessManager
    {
        public const string DIAGNOSE_CODE = "DZ010M3";
        public const string INTERVENTION_CODE = "AUX30060";
        public EPDS3JournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base(entityId, JRM, JEM) { }

        public override JournalSchemaDataObject newDataObject() { return new EPDS3JournalSchemaDataObject(); }
        protected override string getDiagnoseCode() { return DIAGNOSE_CODE; }
        protected override string getInternvetionCode() { return INTERVENTION_CODE; }
    }

    /// <summary>
    ///  Base for EPDS.
    /// </summary>
    public abstract class EPDSJournalSchemaBusinessManager : GenericOneItemManagerWithEntityNotePrefixOrNullNote
    {
        /// <summary>
        /// Used both as the note child id handed to the base constructor and as the prefix of the
        /// note title built in GenerateContinuationNote.
        /// </summary>
        public const string EPDS_COURSE_TITLE_NOTE_CHILD_ID = "EPDS";

        protected EPDSJournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
            : base(entityId, JRM, JEM, EPDS_COURSE_TITLE_NOTE_CHILD_ID)
        {
        }

        public string EpdsCourseTitleNoteChildId { get { return EPDS_COURSE_TITLE_NOTE_CHILD_ID; } }
        public string DiagnoseCode { get { return getDiagnoseCode(); } }
        public string InterventionCode { get { return getInternvetionCode(); } }

        /// <summary>
        /// The base save handling runs first. The cast then requires the saved object to derive
        /// from EPDSJournalSchemaDataObject, which holds for objects made by the three
        /// newDataObject overrides; any other object throws InvalidCastException.
        /// </summary>
        protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
        {
            base.OnJournalSchemaSaved(journalSchemaDataObject);
            AddJournalContinuationItems((EPDSJournalSchemaDataObject)journalSchemaDataObject, base._entityId);
        }


        /// <summary>
        /// Creates a fresh ContinuationBusinessManager per call and adds one Healthcare/HomeVisit
        /// item whose text is the generated note. obj.EPDSSchemaType must hold a value, since its
        /// Value is read here.
        /// </summary>
        internal void AddJournalContinuationItems(EPDSJournalSchemaDataObject obj, int entityId)
        {
            ContinuationBusinessManager continuationManager = new ContinuationBusinessManager(entityId);
            ContinuationItem item = new ContinuationItem
            {
                ContinuationCategory = enumContinuationCategory.Healthcare,
                ContinuationType = enumContinuationType.HomeVisit,
                Text = GenerateContinuationNote(obj, obj.EPDSSchemaType.Value)
            };

            continuationManager.add(item);
        }

        internal string GenerateContinuationNote(EPDSJournalSchemaDataObject obj, enmEPDSSchemaType type)
        {
            ContinuationNoteBuilder continuationNoteBuilder = new ContinuationNoteBuilder();
            string titleText = EPDS_COURSE_TITLE_NOTE_CHILD_ID;

            // The schema type picks the digit appended to the title, so SecondTime gives "EPDS2".
            // Any other value leaves the title as plain "EPDS".
            switch (type)
            {
                case enmEPDSSchemaType.FirstTime: titleText = titleText + "1"; break;
                case enmEPDSSchemaType.SecondTime: titleText = titleText + "2"; break;
                case enmEPDSSchemaType.ThirdTime: titleText = titleText + "3"; break;
            }

            continuationNoteBuilder.AddTitle(titleText, obj.Visitationsdato, obj, EPDS_COURSE_TITLE_NOTE_CHILD_ID);

            // Tracks whether a score may still be shown: a refusal or a stated reason clears it,
            // while a referral line leaves it untouched.
            bool scoreAdded = true;

            if (obj.EPDSSummarizeNoFillIn == true)
            {
                scoreAdded = false;
                continuationNoteBuilder.AppendLine("Mor/far ønsker ikke at udfylde spørgeskema.");
            }

            if (obj.EPDSSummarizeReasons == true)
            {
                scoreAdded = false;
                continuationNoteBuilder.AppendLine("Det kan ikke lade sig gøre at udfylde skemaet på grund af " + obj.EPDSSummarizeReasonsText);
            }

            if (obj.EPDSSummarizeReference == true)
            {
                continuationNoteBuilder.AppendLine("Henvist.");
            }

            // A negative score is treated as no score. For example, with no refusal, no reason and
            // a score of 12, the note gets "Samlet score: 12."; a refusal with the same score
            // appends only the refusal line.
            if (scoreAdded && obj.EPDSSummarizeScore >= 0)
            {
                continuationNoteBuilder.AppendLine("Samlet score: " + obj.EPDSSummarizeScore + ".");
            }

            return continuationNoteBuilder.ToString();
        }
    }

    /// <summary>
    /// Each data object subclass only presets its occurrence flag (first, second or third time) in
    /// the constructor, so an object from newDataObject already carries which EPDS round it belongs
    /// to.
    /// </summary>
    public class EPDS1JournalSchemaDataObject : EPDSJournalSchemaDataObject
    {
        public EPDS1JournalSchemaDataObject()
        {
            EPDS1stTime = true;
        }
    }
    public class EPDS2JournalSchemaDataObject : EPDSJournalSchemaDataObject
    {
        public EPDS2JournalSchemaDataObject()
        {
            EPDS2ndTime = true;
        }
    }
    public class EPDS3JournalSchemaDataObject : EPDSJournalSchemaDataObject
    {
        public EPDS3JournalSchemaDataObject()
        {
            EPDS3rdTime = true;
        }
    }
}
