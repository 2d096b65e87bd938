namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfAdmissionSenderType {
        
        private string eANIdentifierField;
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
        private string telephoneSubscriberIdentifierField;
        
        private AnswerTo answerToField;
        
        public string EANIdentifier {
            get {
                return this.eANIdentifierField;
            }
            set {
                this.eANIdentifierField = value;
            }
        }
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public IdentifierCodeType IdentifierCode {
            get {
                return this.identifierCodeField;
            }
            set {
                this.identifierCodeField = value;
            }
        }
        
        public string OrganisationName {
            get {
                return this.organisationNameField;
            }
            set {
                this.organisationNameField = value;
            }
        }
        
        public string DepartmentName {
            get {
                return this.departmentNameField;
            }
            set {
                this.departmentNameField = value;
            }
        }
        
        public string UnitName {
            get {
                return this.unitNameField;
            }
            set {
                this.unitNameField = value;
            }
        }
        
        public string TelephoneSubscriberIdentifier {
            get {
                return this.telephoneSubscriberIdentifierField;
            }
            set {
                this.telephoneSubscriberIdentifierField = value;
            }
        }
        
        public AnswerTo AnswerTo {
            get {
                return this.answerToField;
            }
            set {
                this.answerToField = value;
            }
        }
    }
}
