namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class WarningOfDischargeType {
        
        private WarningOfDischargeLetterType letterField;
        
        private WarningOfDischargeSenderType senderField;
        
        private ReceiverType receiverField;
        
        private CCReceiverType cCReceiverField;
        
        private PatientType patientField;
        
        private Relative2Type[] relativeField;
        
        private FamilyDoctorType familyDoctorField;
        
        private DateTimeType admissionField;
        
        private DateTimeType planConferenceField;
        
        private DateTimeType endOfTreatmentField;
        
        private DateTimeType plannedDischargeField;
        
        private WarningOfDischargeTypeCareDescription careDescriptionField;
        
        public WarningOfDischargeLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public WarningOfDischargeSenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        public ReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }
        
        public CCReceiverType CCReceiver {
            get {
                return this.cCReceiverField;
            }
            set {
                this.cCReceiverField = value;
            }
        }
        
        public PatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Relative")]
        public Relative2Type[] Relative {
            get {
                return this.relativeField;
            }
            set {
                this.relativeField = value;
            }
        }
        
        public FamilyDoctorType FamilyDoctor {
            get {
                return this.familyDoctorField;
            }
            set {
                this.familyDoctorField = value;
            }
        }
        
        public DateTimeType Admission {
            get {
                return this.admissionField;
            }
            set {
                this.admissionField = value;
            }
        }
        
        public DateTimeType PlanConference {
            get {
                return this.planConferenceField;
            }
            set {
                this.planConferenceField = value;
            }
        }
        
        public DateTimeType EndOfTreatment {
            get {
                return this.endOfTreatmentField;
            }
            set {
                this.endOfTreatmentField = value;
            }
        }
        
        public DateTimeType PlannedDischarge {
            get {
                return this.plannedDischargeField;
            }
            set {
                this.plannedDischargeField = value;
            }
        }
        
        public WarningOfDischargeTypeCareDescription CareDescription {
            get {
                return this.careDescriptionField;
            }
            set {
                this.careDescriptionField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class PatientType {
        
        private string itemField;
        
        private ItemChoiceType1 itemElementNameField;
        
        private string personSurnameNameField;
        
        private string personGivenNameField;
        
        private string streetNameField;
        
        private string suburbNameField;
        
        private string districtNameField;
        
        private string postCodeIdentifierField;
        
        private string occupancyTextField;
        
        private EpisodeOfCareStatusCode01Type episodeOfCareStatusCodeField;
        
        [System.Xml.Serialization.XmlElementAttribute("AlternativeIdentifier", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("CivilRegistrationNumber", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType1 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
        
        public string PersonSurnameName {
            get {
                return this.personSurnameNameField;
            }
            set {
                this.personSurnameNameField = value;
            }
        }
        
        public string PersonGivenName {
            get {
                return this.personGivenNameField;
            }
            set {
                this.personGivenNameField = value;
            }
        }
        
        public string StreetName {
            get {
                return this.streetNameField;
            }
            set {
                this.streetNameField = value;
            }
        }
        
        public string SuburbName {
            get {
                return this.suburbNameField;
            }
            set {
                this.suburbNameField = value;
            }
        }
        
        public string DistrictName {
            get {
                return this.districtNameField;
            }
            set {
                this.districtNameField = value;
            }
        }
        
        public string PostCodeIdentifier {
            get {
                return this.postCodeIdentifierField;
            }
            set {
                this.postCodeIdentifierField = value;
            }
        }
        
        public string OccupancyText {
            get {
                return this.occupancyTextField;
            }
            set {
                this.occupancyTextField = value;
            }
        }
        
        public EpisodeOfCareStatusCode01Type EpisodeOfCareStatusCode {
            get {
                return this.episodeOfCareStatusCodeField;
            }
            set {
                this.episodeOfCareStatusCodeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class WarningOfDischargeTypeCareDescription {
        
        private FormattedTextType commentsTextField;
        
        public FormattedTextType CommentsText {
            get {
                return this.commentsTextField;
            }
            set {
                this.commentsTextField = value;
            }
        }
    }
}
