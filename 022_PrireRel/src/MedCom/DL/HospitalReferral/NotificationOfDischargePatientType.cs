namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfDischargePatientType {
        
        private string civilRegistrationNumberField;
        
        private EpisodeOfCareStatusCode03Type episodeOfCareStatusCodeField;

        private bool episodeOfCareStatusCodeFieldSpecified;
        
        public string CivilRegistrationNumber {
            get {
                return this.civilRegistrationNumberField;
            }
            set {
                this.civilRegistrationNumberField = value;
            }
        }
        
        public EpisodeOfCareStatusCode03Type EpisodeOfCareStatusCode {
            get {
                return this.episodeOfCareStatusCodeField;
            }
            set {
                this.episodeOfCareStatusCodeField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EpisodeOfCareStatusCodeSpecified {
            get {
                return this.episodeOfCareStatusCodeFieldSpecified;
            }
            set {
                this.episodeOfCareStatusCodeFieldSpecified = value;
            }
        }
    }
}
