namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class CommentType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string commentIdentifierField;
        
        private string itemField;
        
        private ItemChoiceType itemElementNameField;
        
        private string[] itemsField;
        
        private ItemsChoiceType[] itemsElementNameField;
        
        private int sequenceNumberField;
        
        private bool sequenceNumberFieldSpecified;
        
        private string informationTypeCodeField;
        
        private System.DateTime deletionDateField;
        
        private bool deletionDateFieldSpecified;
        
        private System.DateTime creationDateField;
        
        private bool creationDateFieldSpecified;
        
        private System.DateTime creationTimeField;
        
        private bool creationTimeFieldSpecified;
        
        private string creatorReferenceField;
        
        private string commentResponsibleReferenceField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=0)]
        public string CommentIdentifier {
            get {
                return this.commentIdentifierField;
            }
            set {
                this.commentIdentifierField = value;
                this.RaisePropertyChanged("CommentIdentifier");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("CommentDocumentReference", typeof(string), DataType="nonNegativeInteger", Order=1)]
        [System.Xml.Serialization.XmlElementAttribute("CommentText", typeof(string), Order=1)]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
                this.RaisePropertyChanged("Item");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
                this.RaisePropertyChanged("ItemElementName");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("CaseFileReference", typeof(string), DataType="nonNegativeInteger", Order=3)]
        [System.Xml.Serialization.XmlElementAttribute("DocumentReference", typeof(string), DataType="nonNegativeInteger", Order=3)]
        [System.Xml.Serialization.XmlElementAttribute("DocumentVersionReference", typeof(string), DataType="nonNegativeInteger", Order=3)]
        [System.Xml.Serialization.XmlElementAttribute("RecordReference", typeof(string), DataType="nonNegativeInteger", Order=3)]
        [System.Xml.Serialization.XmlElementAttribute("VariantTypeCode", typeof(string), Order=3)]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")]
        public string[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
                this.RaisePropertyChanged("Items");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("ItemsElementName", Order=4)]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemsChoiceType[] ItemsElementName {
            get {
                return this.itemsElementNameField;
            }
            set {
                this.itemsElementNameField = value;
                this.RaisePropertyChanged("ItemsElementName");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=5)]
        public int SequenceNumber {
            get {
                return this.sequenceNumberField;
            }
            set {
                this.sequenceNumberField = value;
                this.RaisePropertyChanged("SequenceNumber");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SequenceNumberSpecified {
            get {
                return this.sequenceNumberFieldSpecified;
            }
            set {
                this.sequenceNumberFieldSpecified = value;
                this.RaisePropertyChanged("SequenceNumberSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=6)]
        public string InformationTypeCode {
            get {
                return this.informationTypeCodeField;
            }
            set {
                this.informationTypeCodeField = value;
                this.RaisePropertyChanged("InformationTypeCode");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=7)]
        public System.DateTime DeletionDate {
            get {
                return this.deletionDateField;
            }
            set {
                this.deletionDateField = value;
                this.RaisePropertyChanged("DeletionDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DeletionDateSpecified {
            get {
                return this.deletionDateFieldSpecified;
            }
            set {
                this.deletionDateFieldSpecified = value;
                this.RaisePropertyChanged("DeletionDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=8)]
        public System.DateTime CreationDate {
            get {
                return this.creationDateField;
            }
            set {
                this.creationDateField = value;
                this.RaisePropertyChanged("CreationDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CreationDateSpecified {
            get {
                return this.creationDateFieldSpecified;
            }
            set {
                this.creationDateFieldSpecified = value;
                this.RaisePropertyChanged("CreationDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="time", Order=9)]
        public System.DateTime CreationTime {
            get {
                return this.creationTimeField;
            }
            set {
                this.creationTimeField = value;
                this.RaisePropertyChanged("CreationTime");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CreationTimeSpecified {
            get {
                return this.creationTimeFieldSpecified;
            }
            set {
                this.creationTimeFieldSpecified = value;
                this.RaisePropertyChanged("CreationTimeSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=10)]
        public string CreatorReference {
            get {
                return this.creatorReferenceField;
            }
            set {
                this.creatorReferenceField = value;
                this.RaisePropertyChanged("CreatorReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=11)]
        public string CommentResponsibleReference {
            get {
                return this.commentResponsibleReferenceField;
            }
            set {
                this.commentResponsibleReferenceField = value;
                this.RaisePropertyChanged("CommentResponsibleReference");
            }
        }

        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RecordType1))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2006/08/01/case")]
    public partial class RecordType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string recordIdentifierField;
        
        private string creationYearField;
        
        private string recordSerialNumberField;
        
        private string caseFileReferenceField;
        
        private string recordSequenceNumberField;
        
        private System.DateTime registrationDateField;
        
        private System.DateTime documentDateField;
        
        private bool documentDateFieldSpecified;
        
        private bool documentDateUnknownIndicatorField;
        
        private string descriptionTextField;
        
        private bool descriptionUnofficialIndicatorField;
        
        private bool descriptionUnofficialIndicatorFieldSpecified;
        
        private string alternativeDescriptionTextField;
        
        private System.DateTime depricationDateField;
        
        private bool depricationDateFieldSpecified;
        
        private System.DateTime responseDateField;
        
        private bool responseDateFieldSpecified;
        
        private System.DateTime responseDeadlineDateField;
        
        private bool responseDeadlineDateFieldSpecified;
        
        private string publicationIndicatorField;
        
        private System.DateTime publicationEvaluationDateField;
        
        private bool publicationEvaluationDateFieldSpecified;
        
        private bool recordPaperStorageIndicatorField;
        
        private System.DateTime recordLoanDateField;
        
        private bool recordLoanDateFieldSpecified;
        
        private string borrowerReferenceField;
        
        private string creatorReferenceField;
        
        private System.DateTime recordLatestUpdateDateField;
        
        private bool recordLatestUpdateDateFieldSpecified;
        
        private string latestEditorReferenceField;
        
        private string caseFileManagerReferenceField;
        
        private string documentTypeCodeField;
        
        private CommentType[] commentField;
        
        private string recordStatusCodeField;
        
        private string accessCodeField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=0)]
        public string RecordIdentifier {
            get {
                return this.recordIdentifierField;
            }
            set {
                this.recordIdentifierField = value;
                this.RaisePropertyChanged("RecordIdentifier");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=1)]
        public string CreationYear {
            get {
                return this.creationYearField;
            }
            set {
                this.creationYearField = value;
                this.RaisePropertyChanged("CreationYear");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=2)]
        public string RecordSerialNumber {
            get {
                return this.recordSerialNumberField;
            }
            set {
                this.recordSerialNumberField = value;
                this.RaisePropertyChanged("RecordSerialNumber");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=3)]
        public string CaseFileReference {
            get {
                return this.caseFileReferenceField;
            }
            set {
                this.caseFileReferenceField = value;
                this.RaisePropertyChanged("CaseFileReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=4)]
        public string RecordSequenceNumber {
            get {
                return this.recordSequenceNumberField;
            }
            set {
                this.recordSequenceNumberField = value;
                this.RaisePropertyChanged("RecordSequenceNumber");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=5)]
        public System.DateTime RegistrationDate {
            get {
                return this.registrationDateField;
            }
            set {
                this.registrationDateField = value;
                this.RaisePropertyChanged("RegistrationDate");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=6)]
        public System.DateTime DocumentDate {
            get {
                return this.documentDateField;
            }
            set {
                this.documentDateField = value;
                this.RaisePropertyChanged("DocumentDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DocumentDateSpecified {
            get {
                return this.documentDateFieldSpecified;
            }
            set {
                this.documentDateFieldSpecified = value;
                this.RaisePropertyChanged("DocumentDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=7)]
        public bool DocumentDateUnknownIndicator {
            get {
                return this.documentDateUnknownIndicatorField;
            }
            set {
                this.documentDateUnknownIndicatorField = value;
                this.RaisePropertyChanged("DocumentDateUnknownIndicator");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=8)]
        public string DescriptionText {
            get {
                return this.descriptionTextField;
            }
            set {
                this.descriptionTextField = value;
                this.RaisePropertyChanged("DescriptionText");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=9)]
        public bool DescriptionUnofficialIndicator {
            get {
                return this.descriptionUnofficialIndicatorField;
            }
            set {
                this.descriptionUnofficialIndicatorField = value;
                this.RaisePropertyChanged("DescriptionUnofficialIndicator");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DescriptionUnofficialIndicatorSpecified {
            get {
                return this.descriptionUnofficialIndicatorFieldSpecified;
            }
            set {
                this.descriptionUnofficialIndicatorFieldSpecified = value;
                this.RaisePropertyChanged("DescriptionUnofficialIndicatorSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=10)]
        public string AlternativeDescriptionText {
            get {
                return this.alternativeDescriptionTextField;
            }
            set {
                this.alternativeDescriptionTextField = value;
                this.RaisePropertyChanged("AlternativeDescriptionText");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=11)]
        public System.DateTime DepricationDate {
            get {
                return this.depricationDateField;
            }
            set {
                this.depricationDateField = value;
                this.RaisePropertyChanged("DepricationDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DepricationDateSpecified {
            get {
                return this.depricationDateFieldSpecified;
            }
            set {
                this.depricationDateFieldSpecified = value;
                this.RaisePropertyChanged("DepricationDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=12)]
        public System.DateTime ResponseDate {
            get {
                return this.responseDateField;
            }
            set {
                this.responseDateField = value;
                this.RaisePropertyChanged("ResponseDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResponseDateSpecified {
            get {
                return this.responseDateFieldSpecified;
            }
            set {
                this.responseDateFieldSpecified = value;
                this.RaisePropertyChanged("ResponseDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=13)]
        public System.DateTime ResponseDeadlineDate {
            get {
                return this.responseDeadlineDateField;
            }
            set {
                this.responseDeadlineDateField = value;
                this.RaisePropertyChanged("ResponseDeadlineDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ResponseDeadlineDateSpecified {
            get {
                return this.responseDeadlineDateFieldSpecified;
            }
            set {
                this.responseDeadlineDateFieldSpecified = value;
                this.RaisePropertyChanged("ResponseDeadlineDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=14)]
        public string PublicationIndicator {
            get {
                return this.publicationIndicatorField;
            }
            set {
                this.publicationIndicatorField = value;
                this.RaisePropertyChanged("PublicationIndicator");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=15)]
        public System.DateTime PublicationEvaluationDate {
            get {
                return this.publicationEvaluationDateField;
            }
            set {
                this.publicationEvaluationDateField = value;
                this.RaisePropertyChanged("PublicationEvaluationDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PublicationEvaluationDateSpecified {
            get {
                return this.publicationEvaluationDateFieldSpecified;
            }
            set {
                this.publicationEvaluationDateFieldSpecified = value;
                this.RaisePropertyChanged("PublicationEvaluationDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=16)]
        public bool RecordPaperStorageIndicator {
            get {
                return this.recordPaperStorageIndicatorField;
            }
            set {
                this.recordPaperStorageIndicatorField = value;
                this.RaisePropertyChanged("RecordPaperStorageIndicator");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=17)]
        public System.DateTime RecordLoanDate {
            get {
                return this.recordLoanDateField;
            }
            set {
                this.recordLoanDateField = value;
                this.RaisePropertyChanged("RecordLoanDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RecordLoanDateSpecified {
            get {
                return this.recordLoanDateFieldSpecified;
            }
            set {
                this.recordLoanDateFieldSpecified = value;
                this.RaisePropertyChanged("RecordLoanDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=18)]
        public string BorrowerReference {
            get {
                return this.borrowerReferenceField;
            }
            set {
                this.borrowerReferenceField = value;
                this.RaisePropertyChanged("BorrowerReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=19)]
        public string CreatorReference {
            get {
                return this.creatorReferenceField;
            }
            set {
                this.creatorReferenceField = value;
                this.RaisePropertyChanged("CreatorReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=20)]
        public System.DateTime RecordLatestUpdateDate {
            get {
                return this.recordLatestUpdateDateField;
            }
            set {
                this.recordLatestUpdateDateField = value;
                this.RaisePropertyChanged("RecordLatestUpdateDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RecordLatestUpdateDateSpecified {
            get {
                return this.recordLatestUpdateDateFieldSpecified;
            }
            set {
                this.recordLatestUpdateDateFieldSpecified = value;
                this.RaisePropertyChanged("RecordLatestUpdateDateSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=21)]
        public string LatestEditorReference {
            get {
                return this.latestEditorReferenceField;
            }
            set {
                this.latestEditorReferenceField = value;
                this.RaisePropertyChanged("LatestEditorReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=22)]
        public string CaseFileManagerReference {
            get {
                return this.caseFileManagerReferenceField;
            }
            set {
                this.caseFileManagerReferenceField = value;
                this.RaisePropertyChanged("CaseFileManagerReference");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=23)]
        public string DocumentTypeCode {
            get {
                return this.documentTypeCodeField;
            }
            set {
                this.documentTypeCodeField = value;
                this.RaisePropertyChanged("DocumentTypeCode");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Comment", Order=24)]
        public CommentType[] Comment {
            get {
                return this.commentField;
            }
            set {
                this.commentField = value;
                this.RaisePropertyChanged("Comment");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=25)]
        public string RecordStatusCode {
            get {
                return this.recordStatusCodeField;
            }
            set {
                this.recordStatusCodeField = value;
                this.RaisePropertyChanged("RecordStatusCode");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=26)]
        public string AccessCode {
            get {
                return this.accessCodeField;
            }
            set {
                this.accessCodeField = value;
                this.RaisePropertyChanged("AccessCode");
            }
        }

        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class DeadlineType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private System.DateTime creationDateField;
        
        private string creatorIDField;
        
        private System.DateTime deadlineDateField;
        
        private string noteField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=0)]
        public System.DateTime CreationDate {
            get {
                return this.creationDateField;
            }
            set {
                this.creationDateField = value;
                this.RaisePropertyChanged("CreationDate");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=1)]
        public string CreatorID {
            get {
                return this.creatorIDField;
            }
            set {
                this.creatorIDField = value;
                this.RaisePropertyChanged("CreatorID");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=2)]
        public System.DateTime DeadlineDate {
            get {
                return this.deadlineDateField;
            }
            set {
                this.deadlineDateField = value;
                this.RaisePropertyChanged("DeadlineDate");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true, Order=3)]
        public string Note {
            get {
                return this.noteField;
            }
            set {
                this.noteField = value;
                this.RaisePropertyChanged("Note");
            }
        }

        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType21))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType2))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2007/04/01")]
    public partial class CaseFileType1 : CaseFileType {
        
        private AdministrativeUnitType[] administrativeUnitField;
        
        private ClassificationType classificationField;
        
        private PartyType[] partyField;
        
        private System.DateTime closedDateField;
        
        private bool closedDateFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute("AdministrativeUnit", Order=0)]
        public AdministrativeUnitType[] AdministrativeUnit {
            get {
                return this.administrativeUnitField;
            }
            set {
                this.administrativeUnitField = value;
                this.RaisePropertyChanged("AdministrativeUnit");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public ClassificationType Classification {
            get {
                return this.classificationField;
            }
            set {
                this.classificationField = value;
                this.RaisePropertyChanged("Classification");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Party", Order=2)]
        public PartyType[] Party {
            get {
                return this.partyField;
            }
            set {
                this.partyField = value;
                this.RaisePropertyChanged("Party");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=3)]
        public System.DateTime ClosedDate {
            get {
                return this.closedDateField;
            }
            set {
                this.closedDateField = value;
                this.RaisePropertyChanged("ClosedDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ClosedDateSpecified {
            get {
                return this.closedDateFieldSpecified;
            }
            set {
                this.closedDateFieldSpecified = value;
                this.RaisePropertyChanged("ClosedDateSpecified");
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="CaseFileType2", Namespace="http://www.traen.com/2008/01/30")]
    public partial class CaseFileType21 : CaseFileType1 {
        
        private string multiCaseIdField;
        
        private string numberOfMemosField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer", Order=0)]
        public string MultiCaseId {
            get {
                return this.multiCaseIdField;
            }
            set {
                this.multiCaseIdField = value;
                this.RaisePropertyChanged("MultiCaseId");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer", Order=1)]
        public string NumberOfMemos {
            get {
                return this.numberOfMemosField;
            }
            set {
                this.numberOfMemosField = value;
                this.RaisePropertyChanged("NumberOfMemos");
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class CaseFileType2 : CaseFileType1 {
        
        private DeadlineType deadlineField;
        
        private CaseOBSDateType oBSDateField;
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public DeadlineType Deadline {
            get {
                return this.deadlineField;
            }
            set {
                this.deadlineField = value;
                this.RaisePropertyChanged("Deadline");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public CaseOBSDateType OBSDate {
            get {
                return this.oBSDateField;
            }
            set {
                this.oBSDateField = value;
                this.RaisePropertyChanged("OBSDate");
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01")]
    public partial class CaseFileType3 : CaseFileType2 {
        
        private string subTypeField;
        
        private string deletionCodeField;
        
        private System.DateTime deletionDateField;
        
        private bool deletionDateFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string SubType {
            get {
                return this.subTypeField;
            }
            set {
                this.subTypeField = value;
                this.RaisePropertyChanged("SubType");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string DeletionCode {
            get {
                return this.deletionCodeField;
            }
            set {
                this.deletionCodeField = value;
                this.RaisePropertyChanged("DeletionCode");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=2)]
        public System.DateTime DeletionDate {
            get {
                return this.deletionDateField;
            }
            set {
                this.deletionDateField = value;
                this.RaisePropertyChanged("DeletionDate");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DeletionDateSpecified {
            get {
                return this.deletionDateFieldSpecified;
            }
            set {
                this.deletionDateFieldSpecified = value;
                this.RaisePropertyChanged("DeletionDateSpecified");
            }
        }
    }
}
