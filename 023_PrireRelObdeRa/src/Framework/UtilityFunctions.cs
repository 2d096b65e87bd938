/*
 * Fills every data manager slot on the static DataManagerFactory with a new concrete instance,
 * then builds the journal entry manager and the two clipboards from instances already placed
 * there. It also hooks static handlers onto the TMCRequest server call events to swap the mouse
 * cursor, holds shared date and time format strings, and flattens the error list of a SqlException
 * into one string. setupDataManagerFactory has to run before code reads the factory, and its later
 * lines depend on slots set by its earlier ones.
 */
namespace PrireRel.ObdeRa.Framework
{
    using System;
    using System.Data.SqlClient;
    using System.Diagnostics;
    using System.Windows.Forms;
    using static PrireRel.Data.Statics;
    using PrireRel.Journal;
    using PrireRel.ObdeRa.Activity.DL;
    using PrireRel.ObdeRa.Data;
    using PrireRel.General;
    using PrireRel.General.MedCom;
    using PrireRel.NemSMS.DL;
    using PrireRel.HelpText.DL;
    using PrireRel.ObdeRa.Person.DL;
    using PrireRel.ObdeRa.ChildDetails.DL;
    using PrireRel.ObdeRa.ActivityNotificationTemplate.DL;
    using log4net;
    using Child.DL;

    public class UtilityFunctions
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Each call replaces every slot with fresh instances, so objects built from the old ones
        /// keep pointing at those old managers.
        /// </summary>
        public static void setupDataManagerFactory()
        {
            DataManagerFactory.keywordManager = new PrireRel.ObdeRa.Data.KeywordManager();
            DataManagerFactory.countryDataManager = new CountryManager();
            DataManagerFactory.childDataManager = new ChildDataManager();
            DataManagerFactory.activityDataManager = new PrireRel.ObdeRa.Activity.DL.ActivityDataManager();
            DataManagerFactory.availabilityDataManager = new AvailabilityDataManager();
            DataManagerFactory.personDataManager = new PersonDataManager();
            DataManagerFactory.zipDataManager = new ZipManager();
            DataManagerFactory.countyDataManager = new CountyManager();
            DataManagerFactory.parentDataManager = new PrireRel.ObdeRa.Parent.DL.ParentDataManager();
            DataManagerFactory.institutionDataManager = new PrireRel.ObdeRa.Institution.DL.InstitutionDataManager();
            DataManagerFactory.eventDataManager = new PrireRel.ObdeRa.Event.DL.EventDataManager();
            DataManagerFactory.classDataManager = new PrireRel.ObdeRa.Class.DL.ClassDataManager();
            DataManagerFactory.groupDataManager = new PrireRel.ObdeRa.Group.DL.GroupDataManager();
            DataManagerFactory.entityRelationDataManager = new PrireRel.ObdeRa.Relation.DL.EntityRelationDataManager();
            DataManagerFactory.localAreaDataManager = new PrireRel.ObdeRa.LocalArea.DL.LocalAreaDataManager();
            DataManagerFactory.activityTypeDataManager = new ActivityTypeDataManager();
            DataManagerFactory.districtDataManager = new PrireRel.ObdeRa.District.DL.DistrictDataManager();
            DataManagerFactory.languageDataManager = new PrireRel.ObdeRa.Language.DL.LanguageDataManager();

            DataManagerFactory.journalEntryManager = new JournalEntryManager((DentistManager)DataManagerFactory.personDataManager);

            PrireRel.Journal.Statics.TMCJournalEntryManager = DataManagerFactory.journalEntryManager;

            DataManagerFactory.journalInterventionResultManager = new JournalInterventionResultManager();

            DataManagerFactory.MedComAddressDataManager = new MedCom.DL.MedComAddressManager();
            DataManagerFactory.MedComMessageDataManager = new MedComMessageManager();
            DataManagerFactory.MedComReceiptDataManager = new MedComReceiptManager();

            DataManagerFactory.DKALSubscriptionDataManager = new DKALSubscriptionDataManager();
            DataManagerFactory.DKALOutgoingMessageDataManager = new DKALOutgoingMessageDataManager();
            DataManagerFactory.DKALIncomingMessageDataManager = new DKALIncomingMessageDataManager();

            DataManagerFactory.DKALMessagePickupDocumentStoreRelationManager = new DKALMessagePickupDocumentStoreRelationManager();
            DataManagerFactory.DKALSendingDocumentStoreRelationManager = new DKALSendingDocumentStoreRelationManager();

            DataManagerFactory.patientEventDocumentStoreRelationManager = new PatientEventDocumentStoreRelationManager();
            DataManagerFactory.documentStoreDataManager = new DocumentStoreManager();

            DataManagerFactory.documentStoreHistoryComputedManager = new DocumentStoreHistoryComputedManager();

            DataManagerFactory.serverLogDataManager = new ServerLogManager();

            DataManagerFactory.historyDataManager = new HistoryDataManager();

            DataManagerFactory.ChildDetailsDataManager = new ChildDetailsDataManager();

            DataManagerFactory.HelpTextDataManager = new HelpTextDataManager();

            DataManagerFactory.ActivityNotificationTemplateDataManager = new ActivityNotificationTemplateDataManager();

            DataManagerFactory.BookingNotificationDataManager = new BookingNotificationManager();

            DataManagerFactory.PhraseDataManager = new PhraseManager();

            DataManagerFactory.PhraseCategoryDataManager = new PhraseCategoryManager();

            Clipboards.activityClipboard = new ActivityClipboard((ActivityDataManager)DataManagerFactory.activityDataManager);
            Clipboards.availabilityClipboard = new PrireRel.Calendar.AvailabilityClipboard((AvailabilityDataManager)DataManagerFactory.availabilityDataManager);
        }

        /// <summary>
        /// Pairs with DisableBusyIndicators, which detaches the same two static handlers, so the
        /// cursor follows server calls only between the two calls.
        /// </summary>
        public static void EnableBusyIndicators()
        {
            TMCRequest.ServerCallStarted += TMCRequest_ServerCallStarted;
            TMCRequest.ServerCallCompleted += TMCRequest_ServerCallCompleted;
        }

        public static void DisableBusyIndicators()
        {
            TMCRequest.ServerCallStarted -= TMCRequest_ServerCallStarted;
            TMCRequest.ServerCallCompleted -= TMCRequest_ServerCallCompleted;
        }

        /// <summary>
        /// Sets the plain arrow back when a server call finishes, undoing the wait cursor set by
        /// the started handler.
        /// </summary>
        private static void TMCRequest_ServerCallCompleted(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.Arrow;
        }

        private static void TMCRequest_ServerCallStarted(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.WaitCursor;
        }
    }

    /// <summary>
    /// Patterns for DateTime.ToString: the day comes first, then the month and a four-digit year,
    /// with a 24-hour clock and seconds.
    /// </summary>
    public class FormatDateTime
    {
        public const String FORMAT_DATETIME_LONG_DATETIME = "dd-MM-yyyy HH:mm:ss";
        public const String FORMAT_DATETIME_LONG_DATE = "dd-MM-yyyy";
        public const String FORMAT_DATETIME_LONG_TIME = "HH:mm:ss";
    }

    public class SQLExceptionHandler
    {
        /// <summary>
        /// Stays null until the constructor appends a first error line.
        /// </summary>
        private string detailedErrorMessage;

        public SQLExceptionHandler(SqlException exSQL)
        {
            // Appends one line per SqlError, and += on a null string treats it as empty, so the
            // first line has no prefix. For example, an error with number 42, server S and state 1
            // gives "Message: <text>, error number: 42, at server: S with state: 1." plus a
            // newline. If Errors is empty, the field stays null.
            foreach (SqlError sqlErr in exSQL.Errors)
            {
                detailedErrorMessage += "Message: " + sqlErr.Message +
                ", error number: " + sqlErr.Number +
                ", at server: " + sqlErr.Server +
                " with state: " + sqlErr.State + ".\n";
            }
        }

        /// <summary>
        /// Returns null when the exception carried no errors, so callers that show it should allow
        /// for that.
        /// </summary>
        public string DetailedErrorMessage
        {
            get { return detailedErrorMessage; }
        }
    }
}
