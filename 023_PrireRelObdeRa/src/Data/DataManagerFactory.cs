/*
 * Holds the application's data managers as static members, so any code can reach a given kind of
 * record through one shared name, as the mail-merge lookups and the temporary CPR number check do.
 * Apart from the logger, nothing here creates an instance. Every field starts null and every
 * property starts unset, so each must be assigned before first use or the reader gets a
 * NullReferenceException. The members are public and mutable, so whatever assigns one replaces it
 * for every caller at once.
 */
namespace PrireRel.ObdeRa.Data
{
    using System.Reflection;
    using System.Windows.Forms;
    using log4net;
    using PrireRel;
    using PrireRel.Data;
    using PrireRel.Data.Filters;
    using PrireRel.Framework;
    using PrireRel.General;
    using PrireRel.General.MedCom;
    using PrireRel.Interfaces;
    using PrireRel.Journal;
    using PrireRel.NemSMS.DL;
    using PrireRel.ObdeRa.Activity;
    using PrireRel.ObdeRa.Activity.DL;
    using PrireRel.ObdeRa.Child.DL;
    using PrireRel.ObdeRa.Class.DL;
    using PrireRel.ObdeRa.Group.DL;
    using PrireRel.ObdeRa.Institution;
    using PrireRel.ObdeRa.Institution.DL;
    using PrireRel.ObdeRa.Parent.DL;
    using PrireRel.ObdeRa.Person.DL;
    using PrireRel.ObdeRa.Relation.DL;

    /// <summary>
    /// Summary description for DataManagerFactory.
    /// </summary>
    public class DataManagerFactory
    {
        /// <summary>
        /// The logger category comes from the declaring type found through reflection at runtime,
        /// which gives DataManagerFactory as its name.
        /// </summary>
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public static DataManager activityTypeDataManager = null;
        public static DataManager countryDataManager = null;
        public static DataManager districtDataManager = null;
        public static DataManager languageDataManager = null;
        public static DataManager localAreaDataManager = null;
        /// <summary>
        /// The mail-merge provider uses this to resolve healthcare person ids and the current user
        /// id to PersonObject.
        /// </summary>
        public static DataManager personDataManager = null;
        public static DataManager eventDataManager = null;
        /// <summary>
        /// Typed as ChildDataManager rather than the base DataManager. CprGenerator queries it with
        /// a cpr field filter so that a generated number already on record is rejected and drawn
        /// again.
        /// </summary>
        public static PrireRel.ObdeRa.Child.DL.ChildDataManager childDataManager = null;
        public static DataManager parentDataManager = null;
        /// <summary>
        /// Has no initializer, but as a static reference field it is null until assigned, like the
        /// rest.
        /// </summary>
        public static KeywordManager keywordManager;
        public static DataManager availabilityDataManager = null;
        public static DataManager activityDataManager = null;
        public static DataManager institutionDataManager = null;
        public static DataManager countyDataManager = null;
        public static PatientEventDocumentStoreRelationManager patientEventDocumentStoreRelationManager = null;
        public static DocumentStoreManager documentStoreDataManager = null;
        /// <summary>
        /// Looked up by the zip number as a string to get the city printed in mail-merge text.
        /// </summary>
        public static DataManager zipDataManager = null;
        public static JournalInterventionResultManager journalInterventionResultManager = null;
        public static JournalEntryManager journalEntryManager = null;
        /// <summary>
        /// Auto-properties such as this one hold their value for the whole process just as the
        /// plain fields do, and callers read both the same way.
        /// </summary>
        public static DocumentStoreHistoryComputedManager documentStoreHistoryComputedManager { get; set; }

        public static DataManager groupDataManager = null;
        public static DataManager classDataManager = null;
        /// <summary>
        /// Queried with slaveId and masterType filters to find which class, institution or group an
        /// entity belongs to.
        /// </summary>
        public static DataManager entityRelationDataManager = null;
        public static PrireRel.General.ServerLogManager serverLogDataManager = null;
        public static DKALSubscriptionDataManager DKALSubscriptionDataManager { get; set; }
        public static DataManager historyDataManager = null;
        public static DKALOutgoingMessageDataManager DKALOutgoingMessageDataManager { get; set; }
        public static DKALIncomingMessageDataManager DKALIncomingMessageDataManager { get; set; }
        public static DKALMessagePickupDocumentStoreRelationManager DKALMessagePickupDocumentStoreRelationManager { get; set; }
        public static DKALSendingDocumentStoreRelationManager DKALSendingDocumentStoreRelationManager { get; set; }
        public static DataManager MedComAddressDataManager = null;
        public static MedComMessageManager MedComMessageDataManager = null;
        public static DataManager MedComReceiptDataManager = null;
        public static PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsDataManager ChildDetailsDataManager { get; set; }
        public static PrireRel.HelpText.DL.HelpTextDataManager HelpTextDataManager { get; set; }
        public static PrireRel.ObdeRa.ActivityNotificationTemplate.DL.ActivityNotificationTemplateDataManager ActivityNotificationTemplateDataManager { get; set; }
        public static BookingNotificationManager BookingNotificationDataManager { get; set; }
        public static PhraseManager PhraseDataManager { get; set; }
        public static PhraseCategoryManager PhraseCategoryDataManager { get; set; }
    }
}
