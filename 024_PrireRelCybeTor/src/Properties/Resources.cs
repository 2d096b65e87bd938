/*
 * Gives static, typed access to resources embedded in this assembly. A single ResourceManager is
 * created on first use and cached in resourceMan, and the optional culture in resourceCulture is
 * passed to every lookup. Each string property reads, through GetString, the entry whose key is
 * its own name. pdficon_small reads an object through GetObject and casts it to Bitmap. No entry
 * is cached, so every property read goes to the ResourceManager again.
 */
namespace PrireRel.CybeTor.Properties {
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resources {
        
        /// <summary>
        /// Stays null until ResourceManager is first read; after that, all lookups share this one
        /// instance.
        /// </summary>
        private static global::System.Resources.ResourceManager resourceMan;
        
        /// <summary>
        /// Null by default. While it is null, the ResourceManager resolves entries with the current
        /// thread's UI culture.
        /// </summary>
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        /// <summary>
        /// Instances are not needed to read resources, because every member is static; the
        /// attribute only silences the warning about this constructor being uncalled.
        /// </summary>
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Resources() {
        }
        
        /// <summary>
        /// The single manager behind every property below. It reads the
        /// "PrireRel.CybeTor.Properties.Resources" resources embedded in this assembly.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                // The name passed in must match the embedded resource name. If no resource set can
                // be found for it, lookups throw MissingManifestResourceException.
                if ((resourceMan == null)) {
                    resourceMan = new global::System.Resources.ResourceManager("PrireRel.CybeTor.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        /// The value is held in a static field, so setting it changes the culture for every later
        /// lookup on all threads. Setting null returns to the current UI culture.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }
        
        /// <summary>
        /// The key is looked up on every read, so a Culture change applies on the next read.
        /// GetString returns null when no entry with this key exists in the culture or its
        /// fallbacks.
        /// </summary>
        internal static string ActivityEvaluationUIPOnClose {
            get {
                return ResourceManager.GetString("ActivityEvaluationUIPOnClose", resourceCulture);
            }
        }
        
        /// <summary>
        /// Keys are matched case-sensitively, so this key, which starts in lower case, must be
        /// spelled exactly as the resource entry.
        /// </summary>
        internal static string addDeleteMaterialUIPConfirmClose {
            get {
                return ResourceManager.GetString("addDeleteMaterialUIPConfirmClose", resourceCulture);
            }
        }
        
        internal static string AdminUIPQueryClose {
            get {
                return ResourceManager.GetString("AdminUIPQueryClose", resourceCulture);
            }
        }
        
        internal static string AdvancedSearchUIPMoreCriteria {
            get {
                return ResourceManager.GetString("AdvancedSearchUIPMoreCriteria", resourceCulture);
            }
        }
        
        /// <summary>
        /// Property name and key are kept identical. Renaming only the property leaves the lookup
        /// unchanged, while renaming only the resource entry makes this return null.
        /// </summary>
        internal static string CaveDiagnoseListUIPCaveWithEmptyNote {
            get {
                return ResourceManager.GetString("CaveDiagnoseListUIPCaveWithEmptyNote", resourceCulture);
            }
        }
        
        internal static string contactsUIPconfirmDelete {
            get {
                return ResourceManager.GetString("contactsUIPconfirmDelete", resourceCulture);
            }
        }
        
        /// <summary>
        /// If the entry holds something other than a string, GetString throws
        /// InvalidOperationException rather than converting it.
        /// </summary>
        internal static string contactsUIPqueryClose {
            get {
                return ResourceManager.GetString("contactsUIPqueryClose", resourceCulture);
            }
        }
        
        internal static string contactsUIPwarnItemNotSelected {
            get {
                return ResourceManager.GetString("contactsUIPwarnItemNotSelected", resourceCulture);
            }
        }
        
        /// <summary>
        /// Reading any property, this one included, creates the ResourceManager first if it does
        /// not exist yet.
        /// </summary>
        internal static string contactsUIPwarnNotPrimary {
            get {
                return ResourceManager.GetString("contactsUIPwarnNotPrimary", resourceCulture);
            }
        }
        
        internal static string ContinuationLineEditorCompleteAndClose {
            get {
                return ResourceManager.GetString("ContinuationLineEditorCompleteAndClose", resourceCulture);
            }
        }
        
        internal static string ContinuationLineEditorEndAndClose {
            get {
                return ResourceManager.GetString("ContinuationLineEditorEndAndClose", resourceCulture);
            }
        }
        
        internal static string ContinuationLineEditorMarkAsFaulty {
            get {
                return ResourceManager.GetString("ContinuationLineEditorMarkAsFaulty", resourceCulture);
            }
        }
        
        /// <summary>
        /// Resolution falls back from the requested culture to its parent cultures and then to the
        /// neutral resources, so a culture without this key still gets the neutral text.
        /// </summary>
        internal static string cprSearchUIPpatientNotFound {
            get {
                return ResourceManager.GetString("cprSearchUIPpatientNotFound", resourceCulture);
            }
        }
        
        internal static string createContactUIPContactExists {
            get {
                return ResourceManager.GetString("createContactUIPContactExists", resourceCulture);
            }
        }
        
        internal static string createContactUIPDiscardChanges {
            get {
                return ResourceManager.GetString("createContactUIPDiscardChanges", resourceCulture);
            }
        }
        
        /// <summary>
        /// resourceCulture is passed explicitly on each call, so a Culture set beforehand is used
        /// even on a thread whose UI culture differs.
        /// </summary>
        internal static string CreateEditWaitingListUIPdataIsNotValid {
            get {
                return ResourceManager.GetString("CreateEditWaitingListUIPdataIsNotValid", resourceCulture);
            }
        }
        
        internal static string CreateEditWaitingListUIPisLoginUserDentist {
            get {
                return ResourceManager.GetString("CreateEditWaitingListUIPisLoginUserDentist", resourceCulture);
            }
        }
        
        internal static string CreateEditWaitingListUIPwarnUserExists {
            get {
                return ResourceManager.GetString("CreateEditWaitingListUIPwarnUserExists", resourceCulture);
            }
        }
        
        internal static string createPatientUIPwarnAddressMissing {
            get {
                return ResourceManager.GetString("createPatientUIPwarnAddressMissing", resourceCulture);
            }
        }
        
        internal static string createPatientUIPwarnPatientExists {
            get {
                return ResourceManager.GetString("createPatientUIPwarnPatientExists", resourceCulture);
            }
        }
        
        /// <summary>
        /// The numbered header keys ending in 1 and 2 are separate entries; nothing here builds a
        /// key from an index.
        /// </summary>
        internal static string ctrlFindParentColumnHeader1 {
            get {
                return ResourceManager.GetString("ctrlFindParentColumnHeader1", resourceCulture);
            }
        }
        
        internal static string ctrlFindParentColumnHeader2 {
            get {
                return ResourceManager.GetString("ctrlFindParentColumnHeader2", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderCPR {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderCPR", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderFirstname {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderFirstname", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderPhone {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderPhone", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderSurname {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderSurname", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderType {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderType", resourceCulture);
            }
        }
        
        internal static string ctrlManageParentColumnHeaderWorkphone {
            get {
                return ResourceManager.GetString("ctrlManageParentColumnHeaderWorkphone", resourceCulture);
            }
        }
        
        internal static string diagnosePropertiesUIPConfirmClose {
            get {
                return ResourceManager.GetString("diagnosePropertiesUIPConfirmClose", resourceCulture);
            }
        }
        
        internal static string diagnosePropertiesUIPConfirmInvalidate {
            get {
                return ResourceManager.GetString("diagnosePropertiesUIPConfirmInvalidate", resourceCulture);
            }
        }
        
        /// <summary>
        /// A missing entry does not fail here: the caller receives null and has to handle it.
        /// </summary>
        internal static string DiagnosisListCompleteDiagnosis {
            get {
                return ResourceManager.GetString("DiagnosisListCompleteDiagnosis", resourceCulture);
            }
        }
        
        internal static string DiagnosisListRemoveDiagnosis {
            get {
                return ResourceManager.GetString("DiagnosisListRemoveDiagnosis", resourceCulture);
            }
        }
        
        /// <summary>
        /// Read-only, with no setter, so the text can only be changed in the resource entries and
        /// not through this class.
        /// </summary>
        internal static string ErrorOpenWebBrowser {
            get {
                return ResourceManager.GetString("ErrorOpenWebBrowser", resourceCulture);
            }
        }
        
        internal static string Establishment {
            get {
                return ResourceManager.GetString("Establishment", resourceCulture);
            }
        }
        
        internal static string EvalTemplateAdminSaveChanges {
            get {
                return ResourceManager.GetString("EvalTemplateAdminSaveChanges", resourceCulture);
            }
        }
        
        internal static string EventsUIPSelectMessage {
            get {
                return ResourceManager.GetString("EventsUIPSelectMessage", resourceCulture);
            }
        }
        
        /// <summary>
        /// Looked up like any other key; the property supplies no default text when the entry is
        /// absent.
        /// </summary>
        internal static string foolabel {
            get {
                return ResourceManager.GetString("foolabel", resourceCulture);
            }
        }
        
        internal static string InputFieldUIPQueryCloseOpenDiagnoses {
            get {
                return ResourceManager.GetString("InputFieldUIPQueryCloseOpenDiagnoses", resourceCulture);
            }
        }
        
        internal static string InputParserQueryClose {
            get {
                return ResourceManager.GetString("InputParserQueryClose", resourceCulture);
            }
        }
        
        /// <summary>
        /// The lookup does not format the text, so any placeholders in it are left for the code
        /// that uses the string.
        /// </summary>
        internal static string interventionPropertiesUIPConfirmClose {
            get {
                return ResourceManager.GetString("interventionPropertiesUIPConfirmClose", resourceCulture);
            }
        }
        
        internal static string interventionPropertiesUIPConfirmInvalidate {
            get {
                return ResourceManager.GetString("interventionPropertiesUIPConfirmInvalidate", resourceCulture);
            }
        }
        
        internal static string InvoiceDetailsQueryClose {
            get {
                return ResourceManager.GetString("InvoiceDetailsQueryClose", resourceCulture);
            }
        }
        
        internal static string keywordUIPconfirmDeleteKeyword {
            get {
                return ResourceManager.GetString("keywordUIPconfirmDeleteKeyword", resourceCulture);
            }
        }
        
        internal static string keywordUIPconfirmDeleteKeywordElement {
            get {
                return ResourceManager.GetString("keywordUIPconfirmDeleteKeywordElement", resourceCulture);
            }
        }
        
        internal static string keywordUIPDuplicateKey {
            get {
                return ResourceManager.GetString("keywordUIPDuplicateKey", resourceCulture);
            }
        }
        
        internal static string keywordUIPDuplicateKeyValueText {
            get {
                return ResourceManager.GetString("keywordUIPDuplicateKeyValueText", resourceCulture);
            }
        }
        
        internal static string keywordUIPKeywordElementActionCancel {
            get {
                return ResourceManager.GetString("keywordUIPKeywordElementActionCancel", resourceCulture);
            }
        }
        
        /// <summary>
        /// Returns whatever text this entry holds for the active culture; it neither reads nor
        /// changes CurrentUICulture or Culture itself.
        /// </summary>
        internal static string Language {
            get {
                return ResourceManager.GetString("Language", resourceCulture);
            }
        }
        
        internal static string linkContactUIPcoTypeChanged {
            get {
                return ResourceManager.GetString("linkContactUIPcoTypeChanged", resourceCulture);
            }
        }
        
        internal static string loginUIPloginFailed {
            get {
                return ResourceManager.GetString("loginUIPloginFailed", resourceCulture);
            }
        }
        
        /// <summary>
        /// Keys that start with M and digits are used exactly as spelled, underscores included, as
        /// with M51A_StatusChange and M51A_StatusChange_I below.
        /// </summary>
        internal static string M160B1DiscardChanges {
            get {
                return ResourceManager.GetString("M160B1DiscardChanges", resourceCulture);
            }
        }
        
        internal static string M4040QueryClose {
            get {
                return ResourceManager.GetString("M4040QueryClose", resourceCulture);
            }
        }
        
        internal static string M4040SaveFailed {
            get {
                return ResourceManager.GetString("M4040SaveFailed", resourceCulture);
            }
        }
        
        internal static string M511UnableToCloseDepartmentJournal {
            get {
                return ResourceManager.GetString("M511UnableToCloseDepartmentJournal", resourceCulture);
            }
        }
        
        internal static string M51A_StatusChange {
            get {
                return ResourceManager.GetString("M51A_StatusChange", resourceCulture);
            }
        }
        
        internal static string M51A_StatusChange_I {
            get {
                return ResourceManager.GetString("M51A_StatusChange_I", resourceCulture);
            }
        }
        
        internal static string M51CPrintNonDynamicSchema {
            get {
                return ResourceManager.GetString("M51CPrintNonDynamicSchema", resourceCulture);
            }
        }
        
        internal static string M566openDepartmentJournalExists {
            get {
                return ResourceManager.GetString("M566openDepartmentJournalExists", resourceCulture);
            }
        }
        
        internal static string M700OpenPatient {
            get {
                return ResourceManager.GetString("M700OpenPatient", resourceCulture);
            }
        }
        
        /// <summary>
        /// The underscore is part of the key and must match the resource entry.
        /// </summary>
        internal static string mailMerge_templateNotFound {
            get {
                return ResourceManager.GetString("mailMerge_templateNotFound", resourceCulture);
            }
        }
        
        /// <summary>
        /// The ManageBookingUIP entries are independent keys; sharing a prefix does not group them
        /// for the ResourceManager.
        /// </summary>
        internal static string ManageBookingUIPBookingStatusMissing {
            get {
                return ResourceManager.GetString("ManageBookingUIPBookingStatusMissing", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPBookingTypeMissing {
            get {
                return ResourceManager.GetString("ManageBookingUIPBookingTypeMissing", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPChairMissing {
            get {
                return ResourceManager.GetString("ManageBookingUIPChairMissing", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPDentistMissing {
            get {
                return ResourceManager.GetString("ManageBookingUIPDentistMissing", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPDiscardChanges {
            get {
                return ResourceManager.GetString("ManageBookingUIPDiscardChanges", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPWarningBookingStatusLowerThanBefore {
            get {
                return ResourceManager.GetString("ManageBookingUIPWarningBookingStatusLowerThanBefore", resourceCulture);
            }
        }
        
        internal static string ManageBookingUIPWarningChangedTimeOfBooking {
            get {
                return ResourceManager.GetString("ManageBookingUIPWarningChangedTimeOfBooking", resourceCulture);
            }
        }
        
        internal static string MaterialListUIPwarnUserDelete {
            get {
                return ResourceManager.GetString("MaterialListUIPwarnUserDelete", resourceCulture);
            }
        }
        
        internal static string materialPropertiesUIPConfirmClose {
            get {
                return ResourceManager.GetString("materialPropertiesUIPConfirmClose", resourceCulture);
            }
        }
        
        internal static string materialPropertiesUIPConfirmInvalidate {
            get {
                return ResourceManager.GetString("materialPropertiesUIPConfirmInvalidate", resourceCulture);
            }
        }
        
        internal static string menuUIPActivitiesHeader {
            get {
                return ResourceManager.GetString("menuUIPActivitiesHeader", resourceCulture);
            }
        }
        
        internal static string menuUIPFindChildHeader {
            get {
                return ResourceManager.GetString("menuUIPFindChildHeader", resourceCulture);
            }
        }
        
        /// <summary>
        /// Like the others, reading this only returns stored text, and its one side effect is
        /// creating the manager on first use.
        /// </summary>
        internal static string notImplemented {
            get {
                return ResourceManager.GetString("notImplemented", resourceCulture);
            }
        }
        
        internal static string patientDataMainUIPwarnPatientClose {
            get {
                return ResourceManager.GetString("patientDataMainUIPwarnPatientClose", resourceCulture);
            }
        }
        
        internal static string patientDataUIPqueryClose {
            get {
                return ResourceManager.GetString("patientDataUIPqueryClose", resourceCulture);
            }
        }
        
        /// <summary>
        /// The only non-string property. A missing entry makes GetObject return null, which the
        /// cast passes through as null, while an entry of another type makes the cast throw
        /// InvalidCastException.
        /// </summary>
        internal static System.Drawing.Bitmap pdficon_small {
            get {
                object obj = ResourceManager.GetObject("pdficon_small", resourceCulture);
                return ((System.Drawing.Bitmap)(obj));
            }
        }
        
        internal static string PhasesViewUIPQueryCloseOpenDiagnoses {
            get {
                return ResourceManager.GetString("PhasesViewUIPQueryCloseOpenDiagnoses", resourceCulture);
            }
        }
        
        internal static string PrescriptionPrintError {
            get {
                return ResourceManager.GetString("PrescriptionPrintError", resourceCulture);
            }
        }
        
        internal static string SchemaUIPQueryClose {
            get {
                return ResourceManager.GetString("SchemaUIPQueryClose", resourceCulture);
            }
        }
        
        internal static string ScorSchemaUIPQueryCloseOpenDiagnoses {
            get {
                return ResourceManager.GetString("ScorSchemaUIPQueryCloseOpenDiagnoses", resourceCulture);
            }
        }
        
        /// <summary>
        /// Returns one string for the whole entry; any splitting into separate month names happens
        /// outside this class.
        /// </summary>
        internal static string shortMonths {
            get {
                return ResourceManager.GetString("shortMonths", resourceCulture);
            }
        }
        
        internal static string UserSearchUIPUserNotFound {
            get {
                return ResourceManager.GetString("UserSearchUIPUserNotFound", resourceCulture);
            }
        }
        
        /// <summary>
        /// Because lookup is case-sensitive, the lower-case ending of this key has to match the
        /// resource entry.
        /// </summary>
        internal static string VASSchemaclose {
            get {
                return ResourceManager.GetString("VASSchemaclose", resourceCulture);
            }
        }
        
        /// <summary>
        /// year and years are two separate entries, and choosing between singular and plural is
        /// left to the caller.
        /// </summary>
        internal static string year {
            get {
                return ResourceManager.GetString("year", resourceCulture);
            }
        }
        
        internal static string years {
            get {
                return ResourceManager.GetString("years", resourceCulture);
            }
        }
    }
}
