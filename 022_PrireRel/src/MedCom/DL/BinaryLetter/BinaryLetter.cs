namespace PrireRel.MedCom.DL.BinaryLetter {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/", IsNullable=false)]
    public partial class Emessage {
        private EnvelopeType envelopeField;
        private HistopathologyReportType[] histopathologyReportField;
        private BinaryLetterType[] binaryLetterField;
        public EnvelopeType Envelope {
            get {
                return this.envelopeField;
            }
            set {
                this.envelopeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("HistopathologyReport")]
        public HistopathologyReportType[] HistopathologyReport {
            get {
                return this.histopathologyReportField;
            }
            set {
                this.histopathologyReportField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("BinaryLetter")]
        public BinaryLetterType[] BinaryLetter {
            get {
                return this.binaryLetterField;
            }
            set {
                this.binaryLetterField = value;
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class EnvelopeType {
        private DateTimeType sentField;
        private string identifierField;
        private AcknowledgementCodeType acknowledgementCodeField;
        public DateTimeType Sent {
            get {
                return this.sentField;
            }
            set {
                this.sentField = value;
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
        
        public AcknowledgementCodeType AcknowledgementCode {
            get {
                return this.acknowledgementCodeField;
            }
            set {
                this.acknowledgementCodeField = value;
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class DateTimeType {
        private System.DateTime dateField;
        private string timeField;
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date {
            get {
                return this.dateField;
            }
            set {
                this.dateField = value;
            }
        }
        
        public string Time {
            get {
                return this.timeField;
            }
            set {
                this.timeField = value;
            }
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class BinaryLetterPatientType {
        private string itemField;
        private ItemChoiceType1 itemElementNameField;
        private string personSurnameNameField;
        private string personGivenNameField;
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
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class ReceiverType {
        private string eANIdentifierField;
        private string identifierField;
        private IdentifierCodeType identifierCodeField;
        private string organisationNameField;
        private string departmentNameField;
        private string unitNameField;
        private string streetNameField;
        private string suburbNameField;
        private string districtNameField;
        private string postCodeIdentifierField;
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
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class BinaryLetterSenderType {
        private string eANIdentifierField;
        private string identifierField;
        private IdentifierCodeType identifierCodeField;
        private string organisationNameField;
        private string departmentNameField;
        private string unitNameField;
        private string streetNameField;
        private string suburbNameField;
        private string districtNameField;
        private string postCodeIdentifierField;
        private string telephoneSubscriberIdentifierField;
        private MedicalSpecialityCodeType medicalSpecialityCodeField;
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
        
        public string TelephoneSubscriberIdentifier {
            get {
                return this.telephoneSubscriberIdentifierField;
            }
            set {
                this.telephoneSubscriberIdentifierField = value;
            }
        }
        
        public MedicalSpecialityCodeType MedicalSpecialityCode {
            get {
                return this.medicalSpecialityCodeField;
            }
            set {
                this.medicalSpecialityCodeField = value;
            }
        }
    }
}
