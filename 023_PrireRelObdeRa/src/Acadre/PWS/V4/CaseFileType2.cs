namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/01/30")]
    public class CaseFileType2 : CaseFileType1 {
        
        private string multiCaseIdField;
        
        private string numberOfMemosField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer", Order=0)]
        public string MultiCaseId {
            get {
                return this.multiCaseIdField;
            }
            set {
                this.multiCaseIdField = value;
                this.RaisePropertyChanged("MultiCaseId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer", Order=1)]
        public string NumberOfMemos {
            get {
                return this.numberOfMemosField;
            }
            set {
                this.numberOfMemosField = value;
                this.RaisePropertyChanged("NumberOfMemos");
            }
        }
    }
}
