namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="CaseFileType2", Namespace="http://www.traen.com/2008/08/20")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    public class CaseFileType21 : CaseFileType1 {
        
        private DeadlineType deadlineField;
        
        private CaseOBSDateType oBSDateField;
        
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
        public CaseOBSDateType OBSDate {
            get {
                return this.oBSDateField;
            }
            set {
                this.oBSDateField = value;
                this.RaisePropertyChanged("OBSDate");
            }
        }
    }
}
