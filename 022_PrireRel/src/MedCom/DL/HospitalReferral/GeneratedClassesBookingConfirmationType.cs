namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class BookingConfirmationType {
        
        private BookingConfirmationLetterType letterField;
        
        private SenderType senderField;
        
        private ReceiverType receiverField;
        
        private PatientType patientField;
        
        private BookingConfirmationReferralType referralField;
        
        private DateTimeType confirmationField;
        
        private BookingConfirmationTypeClinicalInformation clinicalInformationField;
        
        public BookingConfirmationLetterType Letter {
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
        
        public PatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }
        
        public BookingConfirmationReferralType Referral {
            get {
                return this.referralField;
            }
            set {
                this.referralField = value;
            }
        }
        
        public DateTimeType Confirmation {
            get {
                return this.confirmationField;
            }
            set {
                this.confirmationField = value;
            }
        }
        
        public BookingConfirmationTypeClinicalInformation ClinicalInformation {
            get {
                return this.clinicalInformationField;
            }
            set {
                this.clinicalInformationField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class BookingConfirmationReferralType : ReferralType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BookingConfirmationReferralType))]
    public partial class ReferralType {
        
        private string identifierField;
        
        private DateTimeType receivedField;
        
        private QualifiedDiagnoseType referField;
        
        private QualifiedDiagnoseType[] referalAdditionalField;
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public DateTimeType Received {
            get {
                return this.receivedField;
            }
            set {
                this.receivedField = value;
            }
        }
        
        public QualifiedDiagnoseType Refer {
            get {
                return this.referField;
            }
            set {
                this.referField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("ReferalAdditional")]
        public QualifiedDiagnoseType[] ReferalAdditional {
            get {
                return this.referalAdditionalField;
            }
            set {
                this.referalAdditionalField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class BookingConfirmationTypeClinicalInformation {
        
        private string text03Field;
        
        public string Text03 {
            get {
                return this.text03Field;
            }
            set {
                this.text03Field = value;
            }
        }
    }
}
