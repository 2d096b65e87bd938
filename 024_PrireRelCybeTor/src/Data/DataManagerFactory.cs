/*
 * A static registry of shared data managers. Each manager type the program uses has one public
 * static settable property here, plus one public static field, so any code can reach the shared
 * instance through the class name. Nothing in this class creates or assigns the managers. Each
 * slot stays null until other code sets it, and a read before that returns null. Being static,
 * each slot holds one instance per application domain, shared by all threads with no locking.
 */
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Backend;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.FamilyMember.DL;
using PrireRel.General;
using PrireRel.NemSMS.DL;
using PrireRel.Data.Drug;
using PrireRel.Journal;
using PrireRel.EntityRelation.DL;
using PrireRel.Data;
using PrireRel.Calendar;
using JournalEntryManager = PrireRel.CybeTor.Journal.BM.Backend.JournalEntryManager;

namespace PrireRel.CybeTor.Data
{
	public class DataManagerFactory
	{
		#region Attributes
		/// <summary>
		/// Unlike the other members this is a plain public field, not a property, so reads and
		/// writes go straight to it.
		/// </summary>
		public static JournalInterventionResultManager JournalInterventionResultManager;
		#endregion

		#region Properties
		public static PatientDataManager PatientDataManager { get; set; }
		public static DentistDataManager DentistDataManager { get; set; }
		public static BookingDataManager BookingDataManager { get; set; }
		public static PatientEventManager PatientEventDataManager { get; set; }
		public static ClinicDataManager ClinicDataManager { get; set; }
		public static CountyManager CountyDataManager { get; set; }
		public static CountryManager CountryDataManager { get; set; }
		public static BookingTypeManager BookingTypeDataManager { get; set; }
		public static MedComMessageHeaderDataManager medComMessageHeaderDataManager { get; set; }
		public static MedComMessageDataManager medComMessageDataManager { get; set; }
		public static MedComContactDataManager medComContactDataManager { get; set; }
		/// <summary>
		/// Through the alias above, this is the Backend JournalEntryManager, not any same-named
		/// type from the other imported namespaces.
		/// </summary>
		public static JournalEntryManager JournalEntryDataManager { get; set; }
		/// <summary>
		/// This resolves to the KeywordManager in this namespace, the subclass with the reception
		/// and global-setting accessors. Types in the enclosing namespace take precedence over the
		/// same name imported from PrireRel.General.
		/// </summary>
		public static KeywordManager KeywordDataManager { get; set; }
		public static InvoicePatientInfoDataManager invoicePatientInfoDataManager { get; set; }
		public static ProductDataManager productDataManager { get; set; }
		public static InvoiceDataManager invoiceDataManager { get; set; }
		public static InvoiceItemDataManager invoiceItemDataManager { get; set; }
		public static ZipManager ZipDataManager { get; set; }
		public static HistoryDataManager HistoryDataManager { get; set; }
		public static FamilyMemberDataManager FamilyMemberDataManager { get; set; }
		public static DKALSubscriptionDataManager DKALSubscriptionDataManager { get; set; }
		public static DKALOutgoingMessageDataManager DKALOutgoingMessageDataManager { get; set; }
		public static DKALIncomingMessageDataManager DKALIncomingMessageDataManager { get; set; }
		public static DKALSendingDocumentStoreRelationManager DKALSendingDocumentStoreRelationDataManager { get; set; }
		public static DKALMessagePickupDocumentStoreRelationManager DKALMessagePickupDocumentStoreRelationDataManager { get; set; }
		public static PatientEventDocumentStoreRelationManager PatientEventDocumentStoreRelationManager { get; set; }
		public static DocumentStoreManager DocumentStoreDataManager { get; set; }
		public static DocumentStoreHistoryComputedManager DocumentStoreHistoryComputedDataManager { get; set; }
		public static SchemaDefinitionManager SchemaDefinitionDataManager { get; set; }
		public static SchemaTypeManager SchemaTypeDataManager { get; set; }
		/// <summary>
		/// Fully qualified because the PrireRel.General.SchemaData namespace is not imported by a
		/// using directive.
		/// </summary>
		public static PrireRel.General.SchemaData.SchemaDataManager SchemaDataDataManager { get; set; }
		public static ClientPluginAccessManager ClientPluginAccessManager { get; set; }
		public static ServerLogManager ServerLogDataManager { get; set; }
		public static PhraseManager PhraseDataManager { get; set; }
		public static PhraseCategoryManager PhraseCategoryDataManager { get; set; }
		public static MagistralDataManager MagistralDataManager { get; set; }
		public static DrugDataManager DrugDataManager { get; set; }
		public static AvailabilityManager AvailabilityDataManager { get; set; }
		public static ChairManager ChairDataManager { get; set; }
		public static SystemRequestManager SystemRequestDataManager { get; set; }
		public static OrdinationDataManager OrdinationDataManager { get; set; }
		public static PrescriptionDataManager PrescriptionDataManager { get; set; }
		public static PharmacyDataManager PharmacyDataManager { get; set; }
		public static EntityRelationDataManager EntityRelationDataManager { get; set; }

		/// <summary>
		/// Typed as the general DataManager base, as are the four slots below and the template
		/// slot. Callers see only base-class members unless they cast.
		/// </summary>
		public static DataManager BookingNotificationDataManager { get; set; }

		public static DataManager ContractInvoiceDataManager { get; set; }
		public static DataManager HealthcareDataManager { get; set; }
		public static DataManager ContractDatamanager { get; set; }
		public static DataManager InstitutionDataManager { get; set; }

		public static DataManager BookingNotificationTemplateDataManager { get; set; }

		/// <summary>
		/// Fully qualified because the WaitingListCategory.DL namespace is not imported.
		/// </summary>
		public static PrireRel.CybeTor.WaitingListCategory.DL.WaitingListCategoryDataManager WaitingListCategoryDataManager { get; set; }

		#endregion
	}
}
