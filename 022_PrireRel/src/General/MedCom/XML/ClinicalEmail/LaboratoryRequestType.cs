namespace PrireRel.General.MedCom.XML.ClinicalEmail {
    using System.Xml.Serialization;
    using BookingConfirmationType = PrireRel.MedCom.DL.HospitalReferral.BookingConfirmationType;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequisitionInformation {
        
        private DateTimeType requisitionDateTimeField;
        
        private SamplingLocationCode samplingLocationCodeField;
        
        private BreakableText samplingLocationField;
        
        private SamplingDateTimeType samplingDateTimeTypeField;
        
        private DateTimeType samplingDateTimeField;
        
        private LaboratoryRequestTypeRequisitionInformationSample sampleField;
        
        private int numberOfTestTubesField;
        
        private BreakableText clinicalInformationField;
        
        private BreakableText commentsField;
        
        private string carbonCopyReceiverField;
        
        /// <remarks/>
        public DateTimeType RequisitionDateTime {
            get {
                return this.requisitionDateTimeField;
            }
            set {
                this.requisitionDateTimeField = value;
            }
        }
        
        /// <remarks/>
        public SamplingLocationCode SamplingLocationCode {
            get {
                return this.samplingLocationCodeField;
            }
            set {
                this.samplingLocationCodeField = value;
            }
        }
        
        /// <remarks/>
        public BreakableText SamplingLocation {
            get {
                return this.samplingLocationField;
            }
            set {
                this.samplingLocationField = value;
            }
        }
        
        /// <remarks/>
        public SamplingDateTimeType SamplingDateTimeType {
            get {
                return this.samplingDateTimeTypeField;
            }
            set {
                this.samplingDateTimeTypeField = value;
            }
        }
        
        /// <remarks/>
        public DateTimeType SamplingDateTime {
            get {
                return this.samplingDateTimeField;
            }
            set {
                this.samplingDateTimeField = value;
            }
        }
        
        /// <remarks/>
        public LaboratoryRequestTypeRequisitionInformationSample Sample {
            get {
                return this.sampleField;
            }
            set {
                this.sampleField = value;
            }
        }
        
        /// <remarks/>
        public int NumberOfTestTubes {
            get {
                return this.numberOfTestTubesField;
            }
            set {
                this.numberOfTestTubesField = value;
            }
        }
        
        /// <remarks/>
        public BreakableText ClinicalInformation {
            get {
                return this.clinicalInformationField;
            }
            set {
                this.clinicalInformationField = value;
            }
        }
        
        /// <remarks/>
        public BreakableText Comments {
            get {
                return this.commentsField;
            }
            set {
                this.commentsField = value;
            }
        }
        
        /// <remarks/>
        public string CarbonCopyReceiver {
            get {
                return this.carbonCopyReceiverField;
            }
            set {
                this.carbonCopyReceiverField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequisitionInformationSample {
        
        private string requesterSampleIdentifierField;
        
        private string originalRequesterSampleIdentifierField;
        
        private Reference[] referenceField;
        
        /// <remarks/>
        public string RequesterSampleIdentifier {
            get {
                return this.requesterSampleIdentifierField;
            }
            set {
                this.requesterSampleIdentifierField = value;
            }
        }
        
        /// <remarks/>
        public string OriginalRequesterSampleIdentifier {
            get {
                return this.originalRequesterSampleIdentifierField;
            }
            set {
                this.originalRequesterSampleIdentifierField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequests {
        
        private LaboratoryRequestTypeRequestsRequestedAnalysis[] requestedAnalysisField;
        
        private LaboratoryRequestTypeRequestsPrompt[] promptField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("RequestedAnalysis")]
        public LaboratoryRequestTypeRequestsRequestedAnalysis[] RequestedAnalysis {
            get {
                return this.requestedAnalysisField;
            }
            set {
                this.requestedAnalysisField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Prompt")]
        public LaboratoryRequestTypeRequestsPrompt[] Prompt {
            get {
                return this.promptField;
            }
            set {
                this.promptField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequestsRequestedAnalysis {
        
        private LaboratoryRequestTypeRequestsRequestedAnalysisResultPriority resultPriorityField;
        
        private AnalysisType analysisField;
        
        private string sampleMaterialField;
        
        private string testTubeIdentifierField;
        
        /// <remarks/>
        public LaboratoryRequestTypeRequestsRequestedAnalysisResultPriority ResultPriority {
            get {
                return this.resultPriorityField;
            }
            set {
                this.resultPriorityField = value;
            }
        }
        
        /// <remarks/>
        public AnalysisType Analysis {
            get {
                return this.analysisField;
            }
            set {
                this.analysisField = value;
            }
        }
        
        /// <remarks/>
        public string SampleMaterial {
            get {
                return this.sampleMaterialField;
            }
            set {
                this.sampleMaterialField = value;
            }
        }
        
        /// <remarks/>
        public string TestTubeIdentifier {
            get {
                return this.testTubeIdentifierField;
            }
            set {
                this.testTubeIdentifierField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequestsPrompt {
        
        private LaboratoryRequestTypeRequestsPromptQuestion questionField;
        
        private LaboratoryRequestTypeRequestsPromptAnswer answerField;
        
        /// <remarks/>
        public LaboratoryRequestTypeRequestsPromptQuestion Question {
            get {
                return this.questionField;
            }
            set {
                this.questionField = value;
            }
        }
        
        /// <remarks/>
        public LaboratoryRequestTypeRequestsPromptAnswer Answer {
            get {
                return this.answerField;
            }
            set {
                this.answerField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequestsPromptQuestion {
        
        private string codeField;
        
        private LaboratoryRequestTypeRequestsPromptQuestionCodeType codeTypeField;
        
        private string codeResponsibleField;
        
        private string codeTextField;
        
        /// <remarks/>
        public string Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        /// <remarks/>
        public LaboratoryRequestTypeRequestsPromptQuestionCodeType CodeType {
            get {
                return this.codeTypeField;
            }
            set {
                this.codeTypeField = value;
            }
        }
        
        /// <remarks/>
        public string CodeResponsible {
            get {
                return this.codeResponsibleField;
            }
            set {
                this.codeResponsibleField = value;
            }
        }
        
        /// <remarks/>
        public string CodeText {
            get {
                return this.codeTextField;
            }
            set {
                this.codeTextField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestTypeRequestsPromptAnswer {
        
        private object itemField;
        
        private ItemChoiceType3 itemElementNameField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("DateTime", typeof(DateTimeType))]
        [System.Xml.Serialization.XmlElementAttribute("DiagnoseCode", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("Numerical", typeof(decimal))]
        [System.Xml.Serialization.XmlElementAttribute("Text", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType3 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable=false)]
    public partial class Emessage {
        
        private EnvelopeType envelopeField;
        
        private LaboratoryAnalysisFileType[] laboratoryAnalysisFileField;
        
        private LaboratoryRequestType[] laboratoryRequestField;
        
        private ClinicalEmailType[] clinicalEmailField;
        
        private BookingConfirmationType[] bookingConfirmationField;
        
        private object[] local_ElementsField;
        
        /// <remarks/>
        public EnvelopeType Envelope {
            get {
                return this.envelopeField;
            }
            set {
                this.envelopeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("LaboratoryAnalysisFile")]
        public LaboratoryAnalysisFileType[] LaboratoryAnalysisFile {
            get {
                return this.laboratoryAnalysisFileField;
            }
            set {
                this.laboratoryAnalysisFileField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("LaboratoryRequest")]
        public LaboratoryRequestType[] LaboratoryRequest {
            get {
                return this.laboratoryRequestField;
            }
            set {
                this.laboratoryRequestField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ClinicalEmail")]
        public ClinicalEmailType[] ClinicalEmail {
            get {
                return this.clinicalEmailField;
            }
            set {
                this.clinicalEmailField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("BookingConfirmation")]
        public BookingConfirmationType[] BookingConfirmation {
            get {
                return this.bookingConfirmationField;
            }
            set {
                this.bookingConfirmationField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Local_Elements")]
        public object[] Local_Elements {
            get {
                return this.local_ElementsField;
            }
            set {
                this.local_ElementsField = value;
            }
        }
    }
}
