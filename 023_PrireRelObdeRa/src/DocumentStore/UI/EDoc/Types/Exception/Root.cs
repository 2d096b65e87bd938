namespace PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.Exception {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="", IsNullable=false)]
    public partial class Root {
        
        private string errorCodeField;
        
        private string errorDescriptionTextField;
        
        private string errorParameterTextField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string ErrorCode {
            get {
                return this.errorCodeField;
            }
            set {
                this.errorCodeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string ErrorDescriptionText {
            get {
                return this.errorDescriptionTextField;
            }
            set {
                this.errorDescriptionTextField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/")]
        public string ErrorParameterText {
            get {
                return this.errorParameterTextField;
            }
            set {
                this.errorParameterTextField = value;
            }
        }
    }
}
