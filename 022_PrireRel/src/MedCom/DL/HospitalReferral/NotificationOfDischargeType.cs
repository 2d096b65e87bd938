namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfDischargeType {
        
        private NotificationOfDischargeLetterType letterField;
        
        private NotificationOfDischargeSenderType senderField;
        
        private NotificationOfDischargeReceiverType receiverField;
        
        private NotificationOfDischargePatientType patientField;
        
        private DateTimeType dischargeField;
        
        public NotificationOfDischargeLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public NotificationOfDischargeSenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        public NotificationOfDischargeReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }
        
        public NotificationOfDischargePatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }
        
        public DateTimeType Discharge {
            get {
                return this.dischargeField;
            }
            set {
                this.dischargeField = value;
            }
        }
    }
}
