namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2007/04/01")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType21))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType3))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BUCaseFileType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CaseFileType2))]
    public class CaseFileType1 : CaseFileType {
        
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
}
