namespace PrireRel.MedCom.DL.HospitalReferral {
    using System.Xml.Serialization;

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportPatientType {
        
        private string itemField;

        private ItemChoiceType10 itemElementNameField;

        private string personSurnameNameField;

        private string personGivenNameField;

        private string streetNameField;

        private string suburbNameField;

        private string districtNameField;

        private string postCodeIdentifierField;

        private int municipalityIdField;

        private bool municipalityIdFieldSpecified;

        private string municipalityNameField;

        private CervixcytologyReportPatientTypeConsent consentField;

        [System.Xml.Serialization.XmlElementAttribute("AlternativeIdentifier", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("CivilRegistrationNumber", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType10 ItemElementName {
            get {
                return this.itemElementNameField;
            }
            set {
                this.itemElementNameField = value;
            }
        }
        
        public string PersonSurnameName {
            get {
                return this.personSurnameNameField;
            }
            set {
                this.personSurnameNameField = value;
            }
        }
        
        public string PersonGivenName {
            get {
                return this.personGivenNameField;
            }
            set {
                this.personGivenNameField = value;
            }
        }
        
        public string StreetName {
            get {
                return this.streetNameField;
            }
            set {
                this.streetNameField = value;
            }
        }
        
        public string SuburbName {
            get {
                return this.suburbNameField;
            }
            set {
                this.suburbNameField = value;
            }
        }
        
        public string DistrictName {
            get {
                return this.districtNameField;
            }
            set {
                this.districtNameField = value;
            }
        }
        
        public string PostCodeIdentifier {
            get {
                return this.postCodeIdentifierField;
            }
            set {
                this.postCodeIdentifierField = value;
            }
        }
        
        public int MunicipalityId {
            get {
                return this.municipalityIdField;
            }
            set {
                this.municipalityIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MunicipalityIdSpecified {
            get {
                return this.municipalityIdFieldSpecified;
            }
            set {
                this.municipalityIdFieldSpecified = value;
            }
        }
        
        public string MunicipalityName {
            get {
                return this.municipalityNameField;
            }
            set {
                this.municipalityNameField = value;
            }
        }
        
        public CervixcytologyReportPatientTypeConsent Consent {
            get {
                return this.consentField;
            }
            set {
                this.consentField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportPatientTypeConsent {
        
        private bool givenField;
        
        private string textField;
        
        public bool Given {
            get {
                return this.givenField;
            }
            set {
                this.givenField = value;
            }
        }
        
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportCCReceiverType {
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
        private CervixcytologyReportCCReceiverTypePhysician physicianField;
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public IdentifierCodeType IdentifierCode {
            get {
                return this.identifierCodeField;
            }
            set {
                this.identifierCodeField = value;
            }
        }
        
        public string OrganisationName {
            get {
                return this.organisationNameField;
            }
            set {
                this.organisationNameField = value;
            }
        }
        
        public string DepartmentName {
            get {
                return this.departmentNameField;
            }
            set {
                this.departmentNameField = value;
            }
        }
        
        public string UnitName {
            get {
                return this.unitNameField;
            }
            set {
                this.unitNameField = value;
            }
        }
        
        public CervixcytologyReportCCReceiverTypePhysician Physician {
            get {
                return this.physicianField;
            }
            set {
                this.physicianField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportCCReceiverTypePhysician {
        
        private string personInitialsField;
        
        public string PersonInitials {
            get {
                return this.personInitialsField;
            }
            set {
                this.personInitialsField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportReceiverType {
        
        private string eANIdentifierField;
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
        private string streetNameField;
        
        private string suburbNameField;
        
        private string districtNameField;
        
        private string postCodeIdentifierField;
        
        private CervixcytologyReportReceiverTypePhysician physicianField;
        
        public string EANIdentifier {
            get {
                return this.eANIdentifierField;
            }
            set {
                this.eANIdentifierField = value;
            }
        }
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public IdentifierCodeType IdentifierCode {
            get {
                return this.identifierCodeField;
            }
            set {
                this.identifierCodeField = value;
            }
        }
        
        public string OrganisationName {
            get {
                return this.organisationNameField;
            }
            set {
                this.organisationNameField = value;
            }
        }
        
        public string DepartmentName {
            get {
                return this.departmentNameField;
            }
            set {
                this.departmentNameField = value;
            }
        }
        
        public string UnitName {
            get {
                return this.unitNameField;
            }
            set {
                this.unitNameField = value;
            }
        }
        
        public string StreetName {
            get {
                return this.streetNameField;
            }
            set {
                this.streetNameField = value;
            }
        }
        
        public string SuburbName {
            get {
                return this.suburbNameField;
            }
            set {
                this.suburbNameField = value;
            }
        }
        
        public string DistrictName {
            get {
                return this.districtNameField;
            }
            set {
                this.districtNameField = value;
            }
        }
        
        public string PostCodeIdentifier {
            get {
                return this.postCodeIdentifierField;
            }
            set {
                this.postCodeIdentifierField = value;
            }
        }
        
        public CervixcytologyReportReceiverTypePhysician Physician {
            get {
                return this.physicianField;
            }
            set {
                this.physicianField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportReceiverTypePhysician {
        
        private string personInitialsField;
        
        public string PersonInitials {
            get {
                return this.personInitialsField;
            }
            set {
                this.personInitialsField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportSenderType {
        
        private string eANIdentifierField;
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
        private MedicalSpecialityCodeType medicalSpecialityCodeField;

        private bool medicalSpecialityCodeFieldSpecified;

        private CervixcytologyReportSenderTypeExaminator examinatorField;
        
        public string EANIdentifier {
            get {
                return this.eANIdentifierField;
            }
            set {
                this.eANIdentifierField = value;
            }
        }
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public IdentifierCodeType IdentifierCode {
            get {
                return this.identifierCodeField;
            }
            set {
                this.identifierCodeField = value;
            }
        }
        
        public string OrganisationName {
            get {
                return this.organisationNameField;
            }
            set {
                this.organisationNameField = value;
            }
        }
        
        public string DepartmentName {
            get {
                return this.departmentNameField;
            }
            set {
                this.departmentNameField = value;
            }
        }
        
        public string UnitName {
            get {
                return this.unitNameField;
            }
            set {
                this.unitNameField = value;
            }
        }
        
        public MedicalSpecialityCodeType MedicalSpecialityCode {
            get {
                return this.medicalSpecialityCodeField;
            }
            set {
                this.medicalSpecialityCodeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MedicalSpecialityCodeSpecified {
            get {
                return this.medicalSpecialityCodeFieldSpecified;
            }
            set {
                this.medicalSpecialityCodeFieldSpecified = value;
            }
        }
        
        public CervixcytologyReportSenderTypeExaminator Examinator {
            get {
                return this.examinatorField;
            }
            set {
                this.examinatorField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportSenderTypeExaminator {
        
        private string personInitialsField;
        
        public string PersonInitials {
            get {
                return this.personInitialsField;
            }
            set {
                this.personInitialsField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportLetterType {
        
        private string identifierField;
        
        private VersionCodeType versionCodeField;
        
        private string statisticalCodeField;
        
        private DateTimeType authorisationField;
        
        private TypeCodeType typeCodeField;
        
        public string Identifier {
            get {
                return this.identifierField;
            }
            set {
                this.identifierField = value;
            }
        }
        
        public VersionCodeType VersionCode {
            get {
                return this.versionCodeField;
            }
            set {
                this.versionCodeField = value;
            }
        }
        
        public string StatisticalCode {
            get {
                return this.statisticalCodeField;
            }
            set {
                this.statisticalCodeField = value;
            }
        }
        
        public DateTimeType Authorisation {
            get {
                return this.authorisationField;
            }
            set {
                this.authorisationField = value;
            }
        }
        
        public TypeCodeType TypeCode {
            get {
                return this.typeCodeField;
            }
            set {
                this.typeCodeField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportType {
        
        private CervixcytologyReportLetterType letterField;
        
        private CervixcytologyReportSenderType senderField;
        
        private CervixcytologyReportReceiverType receiverField;
        
        private CervixcytologyReportCCReceiverType cCReceiverField;
        
        private CervixcytologyReportPatientType patientField;
        
        private CervixcytologyReportTypeRequisitionInformation requisitionInformationField;
        
        private CervixcytologyReportTypeLaboratoryResults laboratoryResultsField;
        
        public CervixcytologyReportLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public CervixcytologyReportSenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        public CervixcytologyReportReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }
        
        public CervixcytologyReportCCReceiverType CCReceiver {
            get {
                return this.cCReceiverField;
            }
            set {
                this.cCReceiverField = value;
            }
        }
        
        public CervixcytologyReportPatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }
        
        public CervixcytologyReportTypeRequisitionInformation RequisitionInformation {
            get {
                return this.requisitionInformationField;
            }
            set {
                this.requisitionInformationField = value;
            }
        }
        
        public CervixcytologyReportTypeLaboratoryResults LaboratoryResults {
            get {
                return this.laboratoryResultsField;
            }
            set {
                this.laboratoryResultsField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeRequisitionInformation {
        
        private string laboratoryInternalSampleIdentifierField;
        
        private string requesterSampleIdentifierField;
        
        private DateTimeType samplingDateTimeField;
        
        private DateTimeType sampleReceivedDateTimeField;
        
        private BreakableText clinicalInformationField;
        
        private BreakableText commentsField;
        
        private Reference[] referenceField;
        
        public string LaboratoryInternalSampleIdentifier {
            get {
                return this.laboratoryInternalSampleIdentifierField;
            }
            set {
                this.laboratoryInternalSampleIdentifierField = value;
            }
        }
        
        public string RequesterSampleIdentifier {
            get {
                return this.requesterSampleIdentifierField;
            }
            set {
                this.requesterSampleIdentifierField = value;
            }
        }
        
        public DateTimeType SamplingDateTime {
            get {
                return this.samplingDateTimeField;
            }
            set {
                this.samplingDateTimeField = value;
            }
        }
        
        public DateTimeType SampleReceivedDateTime {
            get {
                return this.sampleReceivedDateTimeField;
            }
            set {
                this.sampleReceivedDateTimeField = value;
            }
        }
        
        public BreakableText ClinicalInformation {
            get {
                return this.clinicalInformationField;
            }
            set {
                this.clinicalInformationField = value;
            }
        }
        
        public BreakableText Comments {
            get {
                return this.commentsField;
            }
            set {
                this.commentsField = value;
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
    public class CervixcytologyReportTypeLaboratoryResults {
        
        private CervixcytologyReportTypeLaboratoryResultsGeneralResultInformation generalResultInformationField;
        
        private CervixcytologyReportTypeLaboratoryResultsCodedFormat codedFormatField;

        private CervixcytologyReportTypeLaboratoryResultsTableFormat tableFormatField;
        
        private CervixcytologyReportTypeLaboratoryResultsTextualFormat textualFormatField;
        
        public CervixcytologyReportTypeLaboratoryResultsGeneralResultInformation GeneralResultInformation {
            get {
                return this.generalResultInformationField;
            }
            set {
                this.generalResultInformationField = value;
            }
        }
        
        public CervixcytologyReportTypeLaboratoryResultsCodedFormat CodedFormat {
            get {
                return this.codedFormatField;
            }
            set {
                this.codedFormatField = value;
            }
        }

        public CervixcytologyReportTypeLaboratoryResultsTableFormat TableFormat {
            get {
                return this.tableFormatField;
            }
            set {
                this.tableFormatField = value;
            }
        }
        
        public CervixcytologyReportTypeLaboratoryResultsTextualFormat TextualFormat {
            get {
                return this.textualFormatField;
            }
            set {
                this.textualFormatField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeLaboratoryResultsGeneralResultInformation {
        
        private CervixcytologyReportTypeLaboratoryResultsGeneralResultInformationResultStatusCode resultStatusCodeField;
        
        private DateTimeType resultsDateTimeField;
        
        private string laboratoryInternalProductionIdentifierField;
        
        public CervixcytologyReportTypeLaboratoryResultsGeneralResultInformationResultStatusCode ResultStatusCode {
            get {
                return this.resultStatusCodeField;
            }
            set {
                this.resultStatusCodeField = value;
            }
        }
        
        public DateTimeType ResultsDateTime {
            get {
                return this.resultsDateTimeField;
            }
            set {
                this.resultsDateTimeField = value;
            }
        }
        
        public string LaboratoryInternalProductionIdentifier {
            get {
                return this.laboratoryInternalProductionIdentifierField;
            }
            set {
                this.laboratoryInternalProductionIdentifierField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeLaboratoryResultsCodedFormat {
        
        private string diagnosisHeadlineField;
        
        private CervixcytologyReportTypeLaboratoryResultsCodedFormatSample sampleField;
        
        public string DiagnosisHeadline {
            get {
                return this.diagnosisHeadlineField;
            }
            set {
                this.diagnosisHeadlineField = value;
            }
        }
        
        public CervixcytologyReportTypeLaboratoryResultsCodedFormatSample Sample {
            get {
                return this.sampleField;
            }
            set {
                this.sampleField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeLaboratoryResultsCodedFormatSample {
        
        private string laboratoryInternalSampleIdentifierField;
        
        private string requesterSampleIdentifierField;
        
        private string materialDescriptionField;
        
        private CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResults codedResultsField;
        
        public string LaboratoryInternalSampleIdentifier {
            get {
                return this.laboratoryInternalSampleIdentifierField;
            }
            set {
                this.laboratoryInternalSampleIdentifierField = value;
            }
        }
        
        public string RequesterSampleIdentifier {
            get {
                return this.requesterSampleIdentifierField;
            }
            set {
                this.requesterSampleIdentifierField = value;
            }
        }
        
        public string MaterialDescription {
            get {
                return this.materialDescriptionField;
            }
            set {
                this.materialDescriptionField = value;
            }
        }
        
        public CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResults CodedResults {
            get {
                return this.codedResultsField;
            }
            set {
                this.codedResultsField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResults {
        
        private CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsTopography topographyField;
        
        private CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsResult[] resultField;
        
        public CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsTopography Topography {
            get {
                return this.topographyField;
            }
            set {
                this.topographyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Result")]
        public CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsResult[] Result {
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
    public class CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsTopography {
        
        private string codeField;
        
        private string textField;
        
        private string commentField;
        
        public string Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
        
        public string Comment {
            get {
                return this.commentField;
            }
            set {
                this.commentField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    public class CervixcytologyReportTypeLaboratoryResultsCodedFormatSampleCodedResultsResult {
        
        private string codeField;
        
        private string textField;
        
        private string commentField;
        
        public string Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
        
        public string Comment {
            get {
                return this.commentField;
            }
            set {
                this.commentField = value;
            }
        }
    }
}
