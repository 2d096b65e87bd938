namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CervixcytologyReportTypeLaboratoryResultsTextualFormat {

        private CervixcytologyReportTypeLaboratoryResultsTextualFormatMicroscopic microscopicField;

        private CervixcytologyReportTypeLaboratoryResultsTextualFormatConclusion conclusionField;

        private CervixcytologyReportTypeLaboratoryResultsTextualFormatComments commentsField;

        public CervixcytologyReportTypeLaboratoryResultsTextualFormatMicroscopic Microscopic {
            get {
                return this.microscopicField;
            }
            set {
                this.microscopicField = value;
            }
        }

        public CervixcytologyReportTypeLaboratoryResultsTextualFormatConclusion Conclusion {
            get {
                return this.conclusionField;
            }
            set {
                this.conclusionField = value;
            }
        }

        public CervixcytologyReportTypeLaboratoryResultsTextualFormatComments Comments {
            get {
                return this.commentsField;
            }
            set {
                this.commentsField = value;
            }
        }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CervixcytologyReportTypeLaboratoryResultsTextualFormatMicroscopic {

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

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CervixcytologyReportTypeLaboratoryResultsTextualFormatConclusion {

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

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CervixcytologyReportTypeLaboratoryResultsTextualFormatComments {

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
