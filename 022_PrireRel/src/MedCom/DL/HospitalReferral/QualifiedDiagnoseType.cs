namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class QualifiedDiagnoseType {
        
        private string diagnoseCodeField;
        
        private DiagnoseTypeCodeType diagnoseTypeCodeField;
        
        private string diagnoseTextField;
        
        public string DiagnoseCode {
            get {
                return this.diagnoseCodeField;
            }
            set {
                this.diagnoseCodeField = value;
            }
        }
        
        public DiagnoseTypeCodeType DiagnoseTypeCode {
            get {
                return this.diagnoseTypeCodeField;
            }
            set {
                this.diagnoseTypeCodeField = value;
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
