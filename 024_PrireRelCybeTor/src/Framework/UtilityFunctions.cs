/*
 * Start-up helpers for the client: module loading, filling the static DataManagerFactory with data
 * manager instances and warming up common data. InitUIPModules must run before ModuleManager can
 * create UIPs by function ID, which UIPManager.initializeApplication calls it for.
 * SetupDataManagerFactory must run before PreCacheData, because PreCacheData reads the factory
 * entries it sets.
 */
using System;
using System.Reflection;

using log4net;

using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Data.Drug;
using PrireRel.EntityRelation.DL;
using PrireRel.Calendar;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.NemSMS.DL;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Start-up work of the dental client: registering the UIP modules, filling the
    /// DataManagerFactory and pre-loading the data most screens need.
    /// </summary>
    public class UtilityFunctions
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Registers every UIP of the client's assemblies by its function ID.
        /// </summary>
        public static void InitUIPModules()
        {
            // Both patterns are file name wildcards, so every client assembly, whether library or
            // executable, is searched for UIP modules.
            PrireRel.Framework.ModuleManager.Load(new string[] { "PrireRel.CybeTor*.dll", "PrireRel.CybeTor*.exe" });
        }

        public static void SetupDataManagerFactory()
        {
            // The parameterless form is the client's own start-up, which leaves out the
            // standalone-only managers.
            SetupDataManagerFactory(false);
        }

        /// <summary>
        /// Creates every data manager of the factory. A standalone program (no client windows, as
        /// the statistics collector and the tests) also gets the managers the client sets itself
        /// in its start-up.
        /// </summary>
        public static void SetupDataManagerFactory(bool standalone)
        {
            // Every call replaces each factory entry with a new instance, so calling it again
            // discards any state the earlier managers held.
            DataManagerFactory.DentistDataManager = new DentistDataManager();
            DataManagerFactory.PatientDataManager = new PatientDataManager();
            DataManagerFactory.BookingDataManager = new BookingDataManager();
            DataManagerFactory.PatientEventDataManager = new PatientEventManager();
            DataManagerFactory.ClinicDataManager = new ClinicDataManager();
            DataManagerFactory.CountyDataManager = new CountyManager();
            DataManagerFactory.CountryDataManager = new CountryManager();
            DataManagerFactory.BookingTypeDataManager = new BookingTypeManager();
            DataManagerFactory.medComMessageHeaderDataManager = new MedComMessageHeaderDataManager();
            DataManagerFactory.medComMessageDataManager = new MedComMessageDataManager();
            DataManagerFactory.medComContactDataManager = new MedComContactDataManager();
            DataManagerFactory.KeywordDataManager = new PrireRel.CybeTor.Data.KeywordManager();
            DataManagerFactory.invoicePatientInfoDataManager = new InvoicePatientInfoDataManager();
            DataManagerFactory.productDataManager = new ProductDataManager();
            DataManagerFactory.invoiceDataManager = new InvoiceDataManager();
            DataManagerFactory.invoiceItemDataManager = new InvoiceItemDataManager();
            DataManagerFactory.ZipDataManager = new ZipManager();
            DataManagerFactory.HistoryDataManager = new HistoryDataManager();
            DataManagerFactory.FamilyMemberDataManager = new FamilyMemberDataManager();
            DataManagerFactory.DKALSubscriptionDataManager = new DKALSubscriptionDataManager();
            DataManagerFactory.DKALOutgoingMessageDataManager = new DKALOutgoingMessageDataManager();
            DataManagerFactory.DKALIncomingMessageDataManager = new DKALIncomingMessageDataManager();
            DataManagerFactory.DKALSendingDocumentStoreRelationDataManager = new DKALSendingDocumentStoreRelationManager();
            DataManagerFactory.DKALMessagePickupDocumentStoreRelationDataManager = new DKALMessagePickupDocumentStoreRelationManager();
            DataManagerFactory.PatientEventDocumentStoreRelationManager = new PatientEventDocumentStoreRelationManager();
            DataManagerFactory.DocumentStoreDataManager = new DocumentStoreManager();
            DataManagerFactory.DocumentStoreHistoryComputedDataManager = new DocumentStoreHistoryComputedManager();
            DataManagerFactory.SchemaDefinitionDataManager = new SchemaDefinitionManager();
            DataManagerFactory.SchemaTypeDataManager = new SchemaTypeManager();
            DataManagerFactory.SchemaDataDataManager = new PrireRel.General.SchemaData.SchemaDataManager();
            DataManagerFactory.ClientPluginAccessManager = new ClientPluginAccessManager();
            DataManagerFactory.ServerLogDataManager = new ServerLogManager();
            DataManagerFactory.PhraseDataManager = new PhraseManager();
            DataManagerFactory.PhraseCategoryDataManager = new PhraseCategoryManager();
            DataManagerFactory.MagistralDataManager = new MagistralDataManager();
            DataManagerFactory.DrugDataManager = new DrugDataManager();
            DataManagerFactory.AvailabilityDataManager = new AvailabilityManager();
            DataManagerFactory.ChairDataManager = new ChairManager();
            DataManagerFactory.WaitingListCategoryDataManager = new PrireRel.CybeTor.WaitingListCategory.DL.WaitingListCategoryDataManager();
            DataManagerFactory.SystemRequestDataManager = new SystemRequestManager();
            DataManagerFactory.OrdinationDataManager = new OrdinationDataManager();
            DataManagerFactory.PrescriptionDataManager = new PrescriptionDataManager();
            DataManagerFactory.PharmacyDataManager = new PharmacyDataManager();
            DataManagerFactory.EntityRelationDataManager = new EntityRelationDataManager();

            // The journal manager reads dentists through the dentist manager created above.
            DataManagerFactory.JournalEntryDataManager = new PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager(DataManagerFactory.DentistDataManager);
            // These two journal managers are created after the dentist manager, which the journal
            // entry manager is given in its constructor.
            DataManagerFactory.JournalInterventionResultManager = new JournalInterventionResultManager();

            // Only standalone programs get the institution and booking notification managers here;
            // in the client these entries are set in its own start-up.
            if (standalone)
            {
                DataManagerFactory.InstitutionDataManager = new InstitutionManager();
                DataManagerFactory.BookingNotificationTemplateDataManager = new PrireRel.CybeTor.BookingNotificationTemplate.DL.BookingNotificationTemplateManager();
                // Takes the booking manager set earlier in this method, so this line must stay
                // after that assignment.
                DataManagerFactory.BookingNotificationDataManager = new BookingNotificationManager(DataManagerFactory.BookingDataManager);
            }
        }

        /// <summary>
        /// Loads the keywords, clinics, dentists, chairs and booking types into the managers'
        /// caches, telling the splash window about each step.
        /// </summary>
        public static void PreCacheData(IFormSplash splash)
        {
            // Each status text is sent before its load, so the splash shows the step that is in
            // progress; splash must not be null.
            splash.SetStatusProgressTick("Henter nøgleord...");
            // Only the GlobalSettings keyword is fetched; the return values of all these calls are
            // discarded and only their loading effect is wanted.
            DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings");
            splash.SetStatusProgressTick("Henter klinikker...");
            DataManagerFactory.ClinicDataManager.GetDataList();
            splash.SetStatusProgressTick("Henter behandlere...");
            DataManagerFactory.DentistDataManager.GetDataList();
            splash.SetStatusProgressTick("Henter stole...");
            DataManagerFactory.ChairDataManager.GetDataList();
            splash.SetStatusProgressTick("Henter aftaletyper...");
            // The order of these steps is also the order of the splash progress ticks, five in
            // all.
            DataManagerFactory.BookingTypeDataManager.GetDataList();
        }
    }
}
