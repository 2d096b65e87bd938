namespace PrireRel.ObdeRa.Acadre.PWS.V6 {
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public class RecordType1 : RecordType {
        
        private DeadlineType deadlineField;
        
        private bool evenOutRequiredField;
        
        private bool evenOutRequiredFieldSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public DeadlineType Deadline {
            get {
                return this.deadlineField;
            }
            set {
                this.deadlineField = value;
                this.RaisePropertyChanged("Deadline");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public bool EvenOutRequired {
            get {
                return this.evenOutRequiredField;
            }
            set {
                this.evenOutRequiredField = value;
                this.RaisePropertyChanged("EvenOutRequired");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EvenOutRequiredSpecified {
            get {
                return this.evenOutRequiredFieldSpecified;
            }
            set {
                this.evenOutRequiredFieldSpecified = value;
                this.RaisePropertyChanged("EvenOutRequiredSpecified");
            }
        }
    }
}
