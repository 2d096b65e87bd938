namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class CervixcytologyReportTypeLaboratoryResultsTableFormat {

        private string resultHeadlineField;

        private string tableResultField;

        public string ResultHeadline {
            get {
                return this.resultHeadlineField;
            }
            set {
                this.resultHeadlineField = value;
            }
        }

        public string TableResult {
            get {
                return this.tableResultField;
            }
            set {
                this.tableResultField = value;
            }
        }
    }
}
