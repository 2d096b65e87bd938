namespace PrireRel.ObdeRa.Acadre.PWS.V7 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/fesd.dk/xml/schemas/2005/10/26/")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AddressStructureType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AddressStructureType2))]
    public partial class AddressStructureType : AddressCompleteType {
        
        private string uniqueIdentifierField;
        
        private AddressLocationType addressLocationField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0, DataType="nonNegativeInteger")]
        public string UniqueIdentifier {
            get {
                return this.uniqueIdentifierField;
            }
            set {
                this.uniqueIdentifierField = value;
                this.RaisePropertyChanged("UniqueIdentifier");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public AddressLocationType AddressLocation {
            get {
                return this.addressLocationField;
            }
            set {
                this.addressLocationField = value;
                this.RaisePropertyChanged("AddressLocation");
            }
        }
    }
}
