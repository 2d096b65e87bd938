namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatMicroscopic {
        
        private string headlineField;
        
        private FormattedTextType textField;
        
        private Reference[] referenceField;
        
        public string Headline {
            get {
                return this.headlineField;
            }
            set {
                this.headlineField = value;
            }
        }
        
        public FormattedTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Reference")]
        public Reference[] Reference {
            get {
                return this.referenceField;
            }
            set {
                this.referenceField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatConclusion {
        
        private string headlineField;
        
        private FormattedTextType textField;
        
        public string Headline {
            get {
                return this.headlineField;
            }
            set {
                this.headlineField = value;
            }
        }
        
        public FormattedTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatHematology {
        
        private string headlineField;
        
        private HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyLabels labelsField;
        
        private HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyResult[] resultField;
        
        public string Headline {
            get {
                return this.headlineField;
            }
            set {
                this.headlineField = value;
            }
        }
        
        public HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyLabels Labels {
            get {
                return this.labelsField;
            }
            set {
                this.labelsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Result")]
        public HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyResult[] Result {
            get {
                return this.resultField;
            }
            set {
                this.resultField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyLabels {
        
        private string cellTypesField;
        
        private string marrowField;
        
        private string peripheralField;
        
        public string CellTypes {
            get {
                return this.cellTypesField;
            }
            set {
                this.cellTypesField = value;
            }
        }
        
        public string Marrow {
            get {
                return this.marrowField;
            }
            set {
                this.marrowField = value;
            }
        }
        
        public string Peripheral {
            get {
                return this.peripheralField;
            }
            set {
                this.peripheralField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatHematologyResult {
        
        private string cellTypeField;
        
        private string marrowField;
        
        private string peripheralField;
        
        public string CellType {
            get {
                return this.cellTypeField;
            }
            set {
                this.cellTypeField = value;
            }
        }
        
        public string Marrow {
            get {
                return this.marrowField;
            }
            set {
                this.marrowField = value;
            }
        }
        
        public string Peripheral {
            get {
                return this.peripheralField;
            }
            set {
                this.peripheralField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class HistopathologyReportTypeLaboratoryResultsTextualFormatComments {
        
        private string headlineField;
        
        private FormattedTextType textField;
        
        public string Headline {
            get {
                return this.headlineField;
            }
            set {
                this.headlineField = value;
            }
        }
        
        public FormattedTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
}
