namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList {
    using System.Xml.Serialization;
    using System;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/", IsNullable=false)]
    public partial class Document {
        
        private Links linksField;
        
        private string documentIdentifierField;
        
        private string titleTextField;
        
        private int documentCategoryCodeField;
        
        private bool documentCategoryCodeFieldSpecified;
        
        private int documentStatusCodeField;
        
        private bool documentStatusCodeFieldSpecified;
        
        private int creatorReferenceField;
        
        private bool creatorReferenceFieldSpecified;
        
        private System.DateTime registrationDateField;
        
        private bool registrationDateFieldSpecified;
        
        private int documentTypeReferenceField;
        
        private bool documentTypeReferenceFieldSpecified;
        
        private int caseFileReferenceField;
        
        private bool caseFileReferenceFieldSpecified;
        
        private int caseManagerReferenceField;
        
        private bool caseManagerReferenceFieldSpecified;
        
        private System.DateTime documentDateField;
        
        private bool documentDateFieldSpecified;
        
        private int sequenceNumberField;
        
        private bool sequenceNumberFieldSpecified;
        
        private System.DateTime loanDateField;
        
        private bool loanDateFieldSpecified;
        
        private System.DateTime responseDeadlineDateField;
        
        private bool responseDeadlineDateFieldSpecified;
        
        private string alternativeDescriptionTextField;
        
        private int recordIdentifierField;
        
        private bool recordIdentifierFieldSpecified;
        
        private string documentVersionIdentifierField;
        
        private string creatorField;
        
        private string documentCategoryField;
        
        private string documentStatusField;
        
        private string documentTypeField;
        
        private string caseManagerField;
        
        private string summaryField;
        
        private string borrowerField;
        
        private int publicAccessField;
        
        private bool publicAccessFieldSpecified;
        
        private bool isAutomaticPublishedField;
        
        private bool isAutomaticPublishedFieldSpecified;
        
        private System.DateTime copyDateField;
        
        private bool copyDateFieldSpecified;
        
        private string copyDescriptionField;
        
        private int organisationReferenceField;
        
        private bool organisationReferenceFieldSpecified;
        
        private string organisationField;
        
        private int projectGroupReferenceField;
        
        private bool projectGroupReferenceFieldSpecified;
        
        private string projectGroupField;
        
        private string documentNumberField;
        
        private System.DateTime reminderDateField;
        
        private bool reminderDateFieldSpecified;
        
        private int primaryCodeField;
        
        private bool primaryCodeFieldSpecified;
        
        private string primaryCodeDescriptionField;
        
        private int checkCode01Field;
        
        private bool checkCode01FieldSpecified;
        
        private string checkCode01DescriptionField;
        
        private bool demandReplyField;
        
        private bool demandReplyFieldSpecified;
        
        private bool demandReceiptField;
        
        private bool demandReceiptFieldSpecified;
        
        private System.DateTime documentReceiptDeadlineField;
        
        private bool documentReceiptDeadlineFieldSpecified;
        
        private bool canBePublishedField;
        
        private bool canBePublishedFieldSpecified;
        
        private System.DateTime publishedDateField;
        
        private bool publishedDateFieldSpecified;
        
        private int publishedByField;
        
        private bool publishedByFieldSpecified;
        
        private string archiveFormatFileExtensionField;
        
        private string fulltextField;
        
        public Links Links {
            get {
                return this.linksField;
            }
            set {
                this.linksField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string DocumentIdentifier {
            get {
                return this.documentIdentifierField;
            }
            set {
                this.documentIdentifierField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string TitleText {
            get {
                return this.titleTextField;
            }
            set {
                this.titleTextField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int DocumentCategoryCode {
            get {
                return this.documentCategoryCodeField;
            }
            set {
                this.documentCategoryCodeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentCategoryCodeSpecified {
            get {
                return this.documentCategoryCodeFieldSpecified;
            }
            set {
                this.documentCategoryCodeFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int DocumentStatusCode {
            get {
                return this.documentStatusCodeField;
            }
            set {
                this.documentStatusCodeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentStatusCodeSpecified {
            get {
                return this.documentStatusCodeFieldSpecified;
            }
            set {
                this.documentStatusCodeFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int CreatorReference {
            get {
                return this.creatorReferenceField;
            }
            set {
                this.creatorReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CreatorReferenceSpecified {
            get {
                return this.creatorReferenceFieldSpecified;
            }
            set {
                this.creatorReferenceFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/", DataType="date")]
        public System.DateTime RegistrationDate {
            get {
                return this.registrationDateField;
            }
            set {
                this.registrationDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RegistrationDateSpecified {
            get {
                return this.registrationDateFieldSpecified;
            }
            set {
                this.registrationDateFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int DocumentTypeReference {
            get {
                return this.documentTypeReferenceField;
            }
            set {
                this.documentTypeReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentTypeReferenceSpecified {
            get {
                return this.documentTypeReferenceFieldSpecified;
            }
            set {
                this.documentTypeReferenceFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int CaseFileReference {
            get {
                return this.caseFileReferenceField;
            }
            set {
                this.caseFileReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CaseFileReferenceSpecified {
            get {
                return this.caseFileReferenceFieldSpecified;
            }
            set {
                this.caseFileReferenceFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int CaseManagerReference {
            get {
                return this.caseManagerReferenceField;
            }
            set {
                this.caseManagerReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CaseManagerReferenceSpecified {
            get {
                return this.caseManagerReferenceFieldSpecified;
            }
            set {
                this.caseManagerReferenceFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/", DataType="date")]
        public System.DateTime DocumentDate {
            get {
                return this.documentDateField;
            }
            set {
                this.documentDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentDateSpecified {
            get {
                return this.documentDateFieldSpecified;
            }
            set {
                this.documentDateFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int SequenceNumber {
            get {
                return this.sequenceNumberField;
            }
            set {
                this.sequenceNumberField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SequenceNumberSpecified {
            get {
                return this.sequenceNumberFieldSpecified;
            }
            set {
                this.sequenceNumberFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/", DataType="date")]
        public System.DateTime LoanDate {
            get {
                return this.loanDateField;
            }
            set {
                this.loanDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool LoanDateSpecified {
            get {
                return this.loanDateFieldSpecified;
            }
            set {
                this.loanDateFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/", DataType="date")]
        public System.DateTime ResponseDeadlineDate {
            get {
                return this.responseDeadlineDateField;
            }
            set {
                this.responseDeadlineDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResponseDeadlineDateSpecified {
            get {
                return this.responseDeadlineDateFieldSpecified;
            }
            set {
                this.responseDeadlineDateFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string AlternativeDescriptionText {
            get {
                return this.alternativeDescriptionTextField;
            }
            set {
                this.alternativeDescriptionTextField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public int RecordIdentifier {
            get {
                return this.recordIdentifierField;
            }
            set {
                this.recordIdentifierField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RecordIdentifierSpecified {
            get {
                return this.recordIdentifierFieldSpecified;
            }
            set {
                this.recordIdentifierFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string DocumentVersionIdentifier {
            get {
                return this.documentVersionIdentifierField;
            }
            set {
                this.documentVersionIdentifierField = value;
            }
        }
        
        public string Creator {
            get {
                return this.creatorField;
            }
            set {
                this.creatorField = value;
            }
        }
        
        public string DocumentCategory {
            get {
                return this.documentCategoryField;
            }
            set {
                this.documentCategoryField = value;
            }
        }
        
        public string DocumentStatus {
            get {
                return this.documentStatusField;
            }
            set {
                this.documentStatusField = value;
            }
        }
        
        public string DocumentType {
            get {
                return this.documentTypeField;
            }
            set {
                this.documentTypeField = value;
            }
        }
        
        public string CaseManager {
            get {
                return this.caseManagerField;
            }
            set {
                this.caseManagerField = value;
            }
        }
        
        public string Summary {
            get {
                return this.summaryField;
            }
            set {
                this.summaryField = value;
            }
        }
        
        public string Borrower {
            get {
                return this.borrowerField;
            }
            set {
                this.borrowerField = value;
            }
        }
        
        public int PublicAccess {
            get {
                return this.publicAccessField;
            }
            set {
                this.publicAccessField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PublicAccessSpecified {
            get {
                return this.publicAccessFieldSpecified;
            }
            set {
                this.publicAccessFieldSpecified = value;
            }
        }
        
        public bool IsAutomaticPublished {
            get {
                return this.isAutomaticPublishedField;
            }
            set {
                this.isAutomaticPublishedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IsAutomaticPublishedSpecified {
            get {
                return this.isAutomaticPublishedFieldSpecified;
            }
            set {
                this.isAutomaticPublishedFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime CopyDate {
            get {
                return this.copyDateField;
            }
            set {
                this.copyDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CopyDateSpecified {
            get {
                return this.copyDateFieldSpecified;
            }
            set {
                this.copyDateFieldSpecified = value;
            }
        }
        
        public string CopyDescription {
            get {
                return this.copyDescriptionField;
            }
            set {
                this.copyDescriptionField = value;
            }
        }
        
        public int OrganisationReference {
            get {
                return this.organisationReferenceField;
            }
            set {
                this.organisationReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OrganisationReferenceSpecified {
            get {
                return this.organisationReferenceFieldSpecified;
            }
            set {
                this.organisationReferenceFieldSpecified = value;
            }
        }
        
        public string Organisation {
            get {
                return this.organisationField;
            }
            set {
                this.organisationField = value;
            }
        }
        
        public int ProjectGroupReference {
            get {
                return this.projectGroupReferenceField;
            }
            set {
                this.projectGroupReferenceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ProjectGroupReferenceSpecified {
            get {
                return this.projectGroupReferenceFieldSpecified;
            }
            set {
                this.projectGroupReferenceFieldSpecified = value;
            }
        }
        
        public string ProjectGroup {
            get {
                return this.projectGroupField;
            }
            set {
                this.projectGroupField = value;
            }
        }
        
        public string DocumentNumber {
            get {
                return this.documentNumberField;
            }
            set {
                this.documentNumberField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime ReminderDate {
            get {
                return this.reminderDateField;
            }
            set {
                this.reminderDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ReminderDateSpecified {
            get {
                return this.reminderDateFieldSpecified;
            }
            set {
                this.reminderDateFieldSpecified = value;
            }
        }
        
        public int PrimaryCode {
            get {
                return this.primaryCodeField;
            }
            set {
                this.primaryCodeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrimaryCodeSpecified {
            get {
                return this.primaryCodeFieldSpecified;
            }
            set {
                this.primaryCodeFieldSpecified = value;
            }
        }
        
        public string PrimaryCodeDescription {
            get {
                return this.primaryCodeDescriptionField;
            }
            set {
                this.primaryCodeDescriptionField = value;
            }
        }
        
        public int CheckCode01 {
            get {
                return this.checkCode01Field;
            }
            set {
                this.checkCode01Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CheckCode01Specified {
            get {
                return this.checkCode01FieldSpecified;
            }
            set {
                this.checkCode01FieldSpecified = value;
            }
        }
        
        public string CheckCode01Description {
            get {
                return this.checkCode01DescriptionField;
            }
            set {
                this.checkCode01DescriptionField = value;
            }
        }
        
        public bool DemandReply {
            get {
                return this.demandReplyField;
            }
            set {
                this.demandReplyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DemandReplySpecified {
            get {
                return this.demandReplyFieldSpecified;
            }
            set {
                this.demandReplyFieldSpecified = value;
            }
        }
        
        public bool DemandReceipt {
            get {
                return this.demandReceiptField;
            }
            set {
                this.demandReceiptField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DemandReceiptSpecified {
            get {
                return this.demandReceiptFieldSpecified;
            }
            set {
                this.demandReceiptFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DocumentReceiptDeadline {
            get {
                return this.documentReceiptDeadlineField;
            }
            set {
                this.documentReceiptDeadlineField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentReceiptDeadlineSpecified {
            get {
                return this.documentReceiptDeadlineFieldSpecified;
            }
            set {
                this.documentReceiptDeadlineFieldSpecified = value;
            }
        }
        
        public bool CanBePublished {
            get {
                return this.canBePublishedField;
            }
            set {
                this.canBePublishedField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CanBePublishedSpecified {
            get {
                return this.canBePublishedFieldSpecified;
            }
            set {
                this.canBePublishedFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PublishedDate {
            get {
                return this.publishedDateField;
            }
            set {
                this.publishedDateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PublishedDateSpecified {
            get {
                return this.publishedDateFieldSpecified;
            }
            set {
                this.publishedDateFieldSpecified = value;
            }
        }
        
        public int PublishedBy {
            get {
                return this.publishedByField;
            }
            set {
                this.publishedByField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PublishedBySpecified {
            get {
                return this.publishedByFieldSpecified;
            }
            set {
                this.publishedByFieldSpecified = value;
            }
        }
        
        public string ArchiveFormatFileExtension {
            get {
                return this.archiveFormatFileExtensionField;
            }
            set {
                this.archiveFormatFileExtensionField = value;
            }
        }
        
        public string Fulltext {
            get {
                return this.fulltextField;
            }
            set {
                this.fulltextField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/", IsNullable=false)]
    public partial class Links {
        
        private string openDocumentField;
        
        private string showDocumentBinaryField;
        
        public string OpenDocument {
            get {
                return this.openDocumentField;
            }
            set {
                this.openDocumentField = value;
            }
        }
        
        public string ShowDocumentBinary {
            get {
                return this.showDocumentBinaryField;
            }
            set {
                this.showDocumentBinaryField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/", IsNullable=false)]
    public partial class Documents {
        
        private Document[] documentField;
        
        [System.Xml.Serialization.XmlElementAttribute("Document")]
        public Document[] Document {
            get {
                return this.documentField;
            }
            set {
                this.documentField = value;
            }
        }
    }
}
