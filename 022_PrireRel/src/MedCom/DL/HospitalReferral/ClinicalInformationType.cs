namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ClinicalInformationNotSignedType))]
    public partial class ClinicalInformationType {
        
        private DateTimeType signedField;
        
        private FormattedTextType text01Field;
        
        public DateTimeType Signed {
            get {
                return this.signedField;
            }
            set {
                this.signedField = value;
            }
        }
        
        public FormattedTextType Text01 {
            get {
                return this.text01Field;
            }
            set {
                this.text01Field = value;
            }
        }
    }
}
