namespace PrireRel.ObdeRa.Acadre.PWS.V7
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType21))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType2))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2007/04/01")]
    public partial class CaseFileType1 : CaseFileType {
        
        private AdministrativeUnitType[] administrativeUnitField;
        
        private ClassificationType classificationField;
        
        private PartyType[] partyField;
        
        private System.DateTime closedDateField;
        
        private bool closedDateFieldSpecified;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AdministrativeUnit", Order=0)]
        public AdministrativeUnitType[] AdministrativeUnit {
            get {
                return this.administrativeUnitField;
            }
            set {
                this.administrativeUnitField = value;
                this.RaisePropertyChanged("AdministrativeUnit");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public ClassificationType Classification {
            get {
                return this.classificationField;
            }
            set {
                this.classificationField = value;
                this.RaisePropertyChanged("Classification");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Party", Order=2)]
        public PartyType[] Party {
            get {
                return this.partyField;
            }
            set {
                this.partyField = value;
                this.RaisePropertyChanged("Party");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=3)]
        public System.DateTime ClosedDate {
            get {
                return this.closedDateField;
            }
            set {
                this.closedDateField = value;
                this.RaisePropertyChanged("ClosedDate");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ClosedDateSpecified {
            get {
                return this.closedDateFieldSpecified;
            }
            set {
                this.closedDateFieldSpecified = value;
                this.RaisePropertyChanged("ClosedDateSpecified");
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="CaseFileType2", Namespace="http://www.traen.com/2008/01/30")]
    public partial class CaseFileType21 : CaseFileType1 {
        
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2008/08/20")]
    public partial class CaseFileType2 : CaseFileType1 {
        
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
