namespace PrireRel.ObdeRa.Acadre.PWS.V4 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2558.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://www.traen.com/2010/06/01")]
    public class BUCaseFileType : CaseFileType3 {
        
        private int specialistIdField;
        
        private bool specialistIdFieldSpecified;
        
        private Genders genderField;
        
        private bool genderFieldSpecified;
        
        private int recommendationIdField;
        
        private bool recommendationIdFieldSpecified;
        
        private int subRecommendationIdField;
        
        private bool subRecommendationIdFieldSpecified;
        
        private int arrangementIdField;
        
        private bool arrangementIdFieldSpecified;
        
        private int evaluationIdField;
        
        private bool evaluationIdFieldSpecified;
        
        private int categoryIdField;
        
        private bool categoryIdFieldSpecified;
        
        private int classIdField;
        
        private bool classIdFieldSpecified;
        
        private int guardianParentsIdField;
        
        private bool guardianParentsIdFieldSpecified;
        
        private System.DateTime birthdayField;
        
        private bool birthdayFieldSpecified;
        
        private decimal ageField;
        
        private bool ageFieldSpecified;
        
        private string noteField;
        
        private BUService[] servicesField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public int SpecialistId {
            get {
                return this.specialistIdField;
            }
            set {
                this.specialistIdField = value;
                this.RaisePropertyChanged("SpecialistId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SpecialistIdSpecified {
            get {
                return this.specialistIdFieldSpecified;
            }
            set {
                this.specialistIdFieldSpecified = value;
                this.RaisePropertyChanged("SpecialistIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public Genders Gender {
            get {
                return this.genderField;
            }
            set {
                this.genderField = value;
                this.RaisePropertyChanged("Gender");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GenderSpecified {
            get {
                return this.genderFieldSpecified;
            }
            set {
                this.genderFieldSpecified = value;
                this.RaisePropertyChanged("GenderSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public int RecommendationId {
            get {
                return this.recommendationIdField;
            }
            set {
                this.recommendationIdField = value;
                this.RaisePropertyChanged("RecommendationId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool RecommendationIdSpecified {
            get {
                return this.recommendationIdFieldSpecified;
            }
            set {
                this.recommendationIdFieldSpecified = value;
                this.RaisePropertyChanged("RecommendationIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public int SubRecommendationId {
            get {
                return this.subRecommendationIdField;
            }
            set {
                this.subRecommendationIdField = value;
                this.RaisePropertyChanged("SubRecommendationId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SubRecommendationIdSpecified {
            get {
                return this.subRecommendationIdFieldSpecified;
            }
            set {
                this.subRecommendationIdFieldSpecified = value;
                this.RaisePropertyChanged("SubRecommendationIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=4)]
        public int ArrangementId {
            get {
                return this.arrangementIdField;
            }
            set {
                this.arrangementIdField = value;
                this.RaisePropertyChanged("ArrangementId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ArrangementIdSpecified {
            get {
                return this.arrangementIdFieldSpecified;
            }
            set {
                this.arrangementIdFieldSpecified = value;
                this.RaisePropertyChanged("ArrangementIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=5)]
        public int EvaluationId {
            get {
                return this.evaluationIdField;
            }
            set {
                this.evaluationIdField = value;
                this.RaisePropertyChanged("EvaluationId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool EvaluationIdSpecified {
            get {
                return this.evaluationIdFieldSpecified;
            }
            set {
                this.evaluationIdFieldSpecified = value;
                this.RaisePropertyChanged("EvaluationIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=6)]
        public int CategoryId {
            get {
                return this.categoryIdField;
            }
            set {
                this.categoryIdField = value;
                this.RaisePropertyChanged("CategoryId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CategoryIdSpecified {
            get {
                return this.categoryIdFieldSpecified;
            }
            set {
                this.categoryIdFieldSpecified = value;
                this.RaisePropertyChanged("CategoryIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=7)]
        public int ClassId {
            get {
                return this.classIdField;
            }
            set {
                this.classIdField = value;
                this.RaisePropertyChanged("ClassId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ClassIdSpecified {
            get {
                return this.classIdFieldSpecified;
            }
            set {
                this.classIdFieldSpecified = value;
                this.RaisePropertyChanged("ClassIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=8)]
        public int GuardianParentsId {
            get {
                return this.guardianParentsIdField;
            }
            set {
                this.guardianParentsIdField = value;
                this.RaisePropertyChanged("GuardianParentsId");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GuardianParentsIdSpecified {
            get {
                return this.guardianParentsIdFieldSpecified;
            }
            set {
                this.guardianParentsIdFieldSpecified = value;
                this.RaisePropertyChanged("GuardianParentsIdSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=9)]
        public System.DateTime Birthday {
            get {
                return this.birthdayField;
            }
            set {
                this.birthdayField = value;
                this.RaisePropertyChanged("Birthday");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool BirthdaySpecified {
            get {
                return this.birthdayFieldSpecified;
            }
            set {
                this.birthdayFieldSpecified = value;
                this.RaisePropertyChanged("BirthdaySpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=10)]
        public decimal Age {
            get {
                return this.ageField;
            }
            set {
                this.ageField = value;
                this.RaisePropertyChanged("Age");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AgeSpecified {
            get {
                return this.ageFieldSpecified;
            }
            set {
                this.ageFieldSpecified = value;
                this.RaisePropertyChanged("AgeSpecified");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Order=11)]
        public string Note {
            get {
                return this.noteField;
            }
            set {
                this.noteField = value;
                this.RaisePropertyChanged("Note");
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayAttribute(Order=12)]
        public BUService[] Services {
            get {
                return this.servicesField;
            }
            set {
                this.servicesField = value;
                this.RaisePropertyChanged("Services");
            }
        }
    }
}
