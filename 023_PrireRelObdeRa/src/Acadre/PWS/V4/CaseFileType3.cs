namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    public class CaseFileType3 : CaseFileType21 {
        
        private string subTypeField;
        
        private string deletionCodeField;
        
        private System.DateTime deletionDateField;
        
        private bool deletionDateFieldSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string SubType {
            get {
                return this.subTypeField;
            }
            set {
                this.subTypeField = value;
                this.RaisePropertyChanged("SubType");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string DeletionCode {
            get {
                return this.deletionCodeField;
            }
            set {
                this.deletionCodeField = value;
                this.RaisePropertyChanged("DeletionCode");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=2)]
        public System.DateTime DeletionDate {
            get {
                return this.deletionDateField;
            }
            set {
                this.deletionDateField = value;
                this.RaisePropertyChanged("DeletionDate");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DeletionDateSpecified {
            get {
                return this.deletionDateFieldSpecified;
            }
            set {
                this.deletionDateFieldSpecified = value;
                this.RaisePropertyChanged("DeletionDateSpecified");
            }
        }
    }
}
