namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class RadiologyReportType {
        
        private RadiologyReportLetterType letterField;
        
        private SenderType senderField;
        
        private ReceiverType receiverField;
        
        private CCReceiverType cCReceiverField;
        
        private PatientType patientField;
        
        private RelativeType[] relativeField;
        
        private ReferralType referralField;
        
        private DateTimeType examinationStartField;
        
        private DateTimeType examinationEndField;
        
        private DiagnosesType diagnoseField;
        
        private ClinicalInformationType[] clinicalInformationField;
        
        private Reference[] referenceField;
        
        public RadiologyReportLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public SenderType Sender {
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
        public RelativeType[] Relative {
            get {
                return this.relativeField;
            }
            set {
                this.relativeField = value;
            }
        }
        
        public ReferralType Referral {
            get {
                return this.referralField;
            }
            set {
                this.referralField = value;
            }
        }
        
        public DateTimeType ExaminationStart {
            get {
                return this.examinationStartField;
            }
            set {
                this.examinationStartField = value;
            }
        }
        
        public DateTimeType ExaminationEnd {
            get {
                return this.examinationEndField;
            }
            set {
                this.examinationEndField = value;
            }
        }
        
        public DiagnosesType Diagnose {
            get {
                return this.diagnoseField;
            }
            set {
                this.diagnoseField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("ClinicalInformation")]
        public ClinicalInformationType[] ClinicalInformation {
            get {
                return this.clinicalInformationField;
            }
            set {
                this.clinicalInformationField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Reference")]
        public Reference[] Reference {
            get {
                return this.referenceField;
            }
            set {
                this.referenceField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class DiagnosesType {
        
        private SimpelDiagnoseType mainField;
        
        private SimpelDiagnoseType[] mainAdditionalField;
        
        private FullQualifiedDiagnoseOrTreatmentType[] otherField;
        
        public SimpelDiagnoseType Main {
            get {
                return this.mainField;
            }
            set {
                this.mainField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("MainAdditional")]
        public SimpelDiagnoseType[] MainAdditional {
            get {
                return this.mainAdditionalField;
            }
            set {
                this.mainAdditionalField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Other")]
        public FullQualifiedDiagnoseOrTreatmentType[] Other {
            get {
                return this.otherField;
            }
            set {
                this.otherField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class SimpelDiagnoseType {
        
        private string diagnoseCodeField;
        
        private string diagnoseTextField;
        
        public string DiagnoseCode {
            get {
                return this.diagnoseCodeField;
            }
            set {
                this.diagnoseCodeField = value;
            }
        }
        
        public string DiagnoseText {
            get {
                return this.diagnoseTextField;
            }
            set {
                this.diagnoseTextField = value;
            }
        }
    }
}
