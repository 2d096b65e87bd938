namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfAdmissionType {
        
        private NotificationOfAdmissionLetterType letterField;
        
        private NotificationOfAdmissionSenderType senderField;
        
        private NotificationOfAdmissionReceiverType receiverField;
        
        private NotificationOfAdmissionPatientType patientField;
        
        private DateTimeType admissionField;
        
        public NotificationOfAdmissionLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public NotificationOfAdmissionSenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        public NotificationOfAdmissionReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }
        
        public NotificationOfAdmissionPatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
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
    }
}
