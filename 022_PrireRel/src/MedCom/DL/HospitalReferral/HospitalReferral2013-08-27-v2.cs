namespace PrireRel.MedCom.DL.HospitalReferral
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class PathologyRequestTypeRequestsSupplementaryCervixInformations {
    
        private bool condylomaField;
        
        private bool condylomaFieldSpecified;
        
        private bool iUDField;
        
        private bool iUDFieldSpecified;
        
        private bool pregnantField;
        
        private bool pregnantFieldSpecified;
        
        private System.DateTime dateOfPeriodField;
        
        private bool dateOfPeriodFieldSpecified;
        
        private string hormonTherapyField;
        
        private System.DateTime dateOfCryoTherapyField;
        
        private bool dateOfCryoTherapyFieldSpecified;
        
        private System.DateTime dateOfLaserField;
        
        private bool dateOfLaserFieldSpecified;
        
        private System.DateTime dateOfConisationField;
        
        private bool dateOfConisationFieldSpecified;
        
        private System.DateTime dateOfHysterectomiField;
        
        private bool dateOfHysterectomiFieldSpecified;
        
        private System.DateTime dateOfIrradiationField;
        
        private bool dateOfIrradiationFieldSpecified;
        
        private System.DateTime dateOfChemoTherapyField;
        
        private bool dateOfChemoTherapyFieldSpecified;
        
        public bool Condyloma {
            get {
                return this.condylomaField;
            }
            set {
                this.condylomaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CondylomaSpecified {
            get {
                return this.condylomaFieldSpecified;
            }
            set {
                this.condylomaFieldSpecified = value;
            }
        }
        
        public bool IUD {
            get {
                return this.iUDField;
            }
            set {
                this.iUDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IUDSpecified {
            get {
                return this.iUDFieldSpecified;
            }
            set {
                this.iUDFieldSpecified = value;
            }
        }
        
        public bool Pregnant {
            get {
                return this.pregnantField;
            }
            set {
                this.pregnantField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PregnantSpecified {
            get {
                return this.pregnantFieldSpecified;
            }
            set {
                this.pregnantFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfPeriod {
            get {
                return this.dateOfPeriodField;
            }
            set {
                this.dateOfPeriodField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfPeriodSpecified {
            get {
                return this.dateOfPeriodFieldSpecified;
            }
            set {
                this.dateOfPeriodFieldSpecified = value;
            }
        }
        
        public string HormonTherapy {
            get {
                return this.hormonTherapyField;
            }
            set {
                this.hormonTherapyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfCryoTherapy {
            get {
                return this.dateOfCryoTherapyField;
            }
            set {
                this.dateOfCryoTherapyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfCryoTherapySpecified {
            get {
                return this.dateOfCryoTherapyFieldSpecified;
            }
            set {
                this.dateOfCryoTherapyFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfLaser {
            get {
                return this.dateOfLaserField;
            }
            set {
                this.dateOfLaserField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfLaserSpecified {
            get {
                return this.dateOfLaserFieldSpecified;
            }
            set {
                this.dateOfLaserFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfConisation {
            get {
                return this.dateOfConisationField;
            }
            set {
                this.dateOfConisationField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfConisationSpecified {
            get {
                return this.dateOfConisationFieldSpecified;
            }
            set {
                this.dateOfConisationFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfHysterectomi {
            get {
                return this.dateOfHysterectomiField;
            }
            set {
                this.dateOfHysterectomiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfHysterectomiSpecified {
            get {
                return this.dateOfHysterectomiFieldSpecified;
            }
            set {
                this.dateOfHysterectomiFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfIrradiation {
            get {
                return this.dateOfIrradiationField;
            }
            set {
                this.dateOfIrradiationField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfIrradiationSpecified {
            get {
                return this.dateOfIrradiationFieldSpecified;
            }
            set {
                this.dateOfIrradiationFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DateOfChemoTherapy {
            get {
                return this.dateOfChemoTherapyField;
            }
            set {
                this.dateOfChemoTherapyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DateOfChemoTherapySpecified {
            get {
                return this.dateOfChemoTherapyFieldSpecified;
            }
            set {
                this.dateOfChemoTherapyFieldSpecified = value;
            }
        }
    }
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestLetterType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestType {
        
        private MultiSampleMicrobiologyRequestLetterType letterField;
        
        private MicrobiologyRequestSenderType senderField;
        
        private MicrobiologyRequestReceiverType receiverField;
        
        private MicrobiologyRequestCCReceiverType cCReceiverField;
        
        private PayerType payerField;
        
        private CollectorType collectorField;
        
        private MicrobiologyRequestPatientType patientField;
        
        private MultiSampleMicrobiologyRequestTypeRequisitionInformation requisitionInformationField;
        
        private MultiSampleMicrobiologyRequestTypeRequests requestsField;
        
        public MultiSampleMicrobiologyRequestLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }
        
        public MicrobiologyRequestSenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        public MicrobiologyRequestReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }
        
        public MicrobiologyRequestCCReceiverType CCReceiver {
            get {
                return this.cCReceiverField;
            }
            set {
                this.cCReceiverField = value;
            }
        }
        
        public PayerType Payer {
            get {
                return this.payerField;
            }
            set {
                this.payerField = value;
            }
        }
        
        public CollectorType Collector {
            get {
                return this.collectorField;
            }
            set {
                this.collectorField = value;
            }
        }
        
        public MicrobiologyRequestPatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }
        
        public MultiSampleMicrobiologyRequestTypeRequisitionInformation RequisitionInformation {
            get {
                return this.requisitionInformationField;
            }
            set {
                this.requisitionInformationField = value;
            }
        }
        
        public MultiSampleMicrobiologyRequestTypeRequests Requests {
            get {
                return this.requestsField;
            }
            set {
                this.requestsField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestSenderType {
        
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
        
        private string telephoneSubscriberIdentifierField;
        
        private MedicalSpecialityCodeType medicalSpecialityCodeField;
        
        private MicrobiologyRequestSenderTypePhysician physicianField;
        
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
        
        public string TelephoneSubscriberIdentifier {
            get {
                return this.telephoneSubscriberIdentifierField;
            }
            set {
                this.telephoneSubscriberIdentifierField = value;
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
        
        public MicrobiologyRequestSenderTypePhysician Physician {
            get {
                return this.physicianField;
            }
            set {
                this.physicianField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestSenderTypePhysician {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestReceiverType {
        
        private string eANIdentifierField;
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestCCReceiverType {
        
        private string identifierField;
        
        private IdentifierCodeType identifierCodeField;
        
        private string organisationNameField;
        
        private string departmentNameField;
        
        private string unitNameField;
        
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestPatientType {
        
        private string itemField;
        
        private ItemChoiceType6 itemElementNameField;
        
        private string personSurnameNameField;
        
        private string personGivenNameField;
        
        private string streetNameField;
        
        private string suburbNameField;
        
        private string districtNameField;
        
        private string postCodeIdentifierField;
        
        private string telephoneSubscriberIdentifierField;
        
        private MicrobiologyRequestPatientTypeConsent consentField;
        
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
        public ItemChoiceType6 ItemElementName {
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
        
        public string TelephoneSubscriberIdentifier {
            get {
                return this.telephoneSubscriberIdentifierField;
            }
            set {
                this.telephoneSubscriberIdentifierField = value;
            }
        }
        
        public MicrobiologyRequestPatientTypeConsent Consent {
            get {
                return this.consentField;
            }
            set {
                this.consentField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestPatientTypeConsent {
        
        private bool givenField;
        
        public bool Given {
            get {
                return this.givenField;
            }
            set {
                this.givenField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequisitionInformation {
        
        private string requestersRequisitionIdentifierField;
        
        private DateTimeType requisitionDateTimeField;
        
        private SamplingLocationCode samplingLocationCodeField;
        
        private SamplingDateTimeType samplingDateTimeTypeField;
        
        private DateTimeType samplingDateTimeField;
        
        private MultiSampleMicrobiologyRequestTypeRequisitionInformationSample[] sampleField;
        
        private int numberOfTestTubesField;
        
        private BreakableText clinicalInformationField;
        
        private BreakableText commentsField;
        
        private string carbonCopyReceiverField;

        public string RequestersRequisitionIdentifier {
            get {
                return this.requestersRequisitionIdentifierField;
            }
            set {
                this.requestersRequisitionIdentifierField = value;
            }
        }

        public DateTimeType RequisitionDateTime {
            get {
                return this.requisitionDateTimeField;
            }
            set {
                this.requisitionDateTimeField = value;
            }
        }
        
        public SamplingLocationCode SamplingLocationCode {
            get {
                return this.samplingLocationCodeField;
            }
            set {
                this.samplingLocationCodeField = value;
            }
        }
        
        public SamplingDateTimeType SamplingDateTimeType {
            get {
                return this.samplingDateTimeTypeField;
            }
            set {
                this.samplingDateTimeTypeField = value;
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
        
        [System.Xml.Serialization.XmlElementAttribute("Sample")]
        public MultiSampleMicrobiologyRequestTypeRequisitionInformationSample[] Sample {
            get {
                return this.sampleField;
            }
            set {
                this.sampleField = value;
            }
        }

        public int NumberOfTestTubes {
            get {
                return this.numberOfTestTubesField;
            }
            set {
                this.numberOfTestTubesField = value;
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
        
        public string CarbonCopyReceiver {
            get {
                return this.carbonCopyReceiverField;
            }
            set {
                this.carbonCopyReceiverField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequisitionInformationSample {
        
        private string requesterSampleIdentifierField;
        
        private Reference[] referenceField;
        
        public string RequesterSampleIdentifier {
            get {
                return this.requesterSampleIdentifierField;
            }
            set {
                this.requesterSampleIdentifierField = value;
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequests {
        
        private MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysis requestedAnalysisField;
        
        private MultiSampleMicrobiologyRequestTypeRequestsPrompt[] promptField;
        
        public MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysis RequestedAnalysis {
            get {
                return this.requestedAnalysisField;
            }
            set {
                this.requestedAnalysisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Prompt")]
        public MultiSampleMicrobiologyRequestTypeRequestsPrompt[] Prompt {
            get {
                return this.promptField;
            }
            set {
                this.promptField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysis {
        
        private MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysisAnalysis analysisField;
        
        private string supplementaryLocationField;
        
        private string supplementaryAnalysisField;
        
        public MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysisAnalysis Analysis {
            get {
                return this.analysisField;
            }
            set {
                this.analysisField = value;
            }
        }
        
        public string SupplementaryLocation {
            get {
                return this.supplementaryLocationField;
            }
            set {
                this.supplementaryLocationField = value;
            }
        }
        
        public string SupplementaryAnalysis {
            get {
                return this.supplementaryAnalysisField;
            }
            set {
                this.supplementaryAnalysisField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequestsRequestedAnalysisAnalysis {
        
        private string mICAnalysisCodeField;
        
        private AnalysisCodeTypeType analysisCodeTypeField;
        
        private string analysisCodeResponsibleField;
        
        private AnalysisMDSNameType analysisMDSNameField;
        
        public string MICAnalysisCode {
            get {
                return this.mICAnalysisCodeField;
            }
            set {
                this.mICAnalysisCodeField = value;
            }
        }
        
        public AnalysisCodeTypeType AnalysisCodeType {
            get {
                return this.analysisCodeTypeField;
            }
            set {
                this.analysisCodeTypeField = value;
            }
        }
        
        public string AnalysisCodeResponsible {
            get {
                return this.analysisCodeResponsibleField;
            }
            set {
                this.analysisCodeResponsibleField = value;
            }
        }
        
        public AnalysisMDSNameType AnalysisMDSName {
            get {
                return this.analysisMDSNameField;
            }
            set {
                this.analysisMDSNameField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequestsPrompt {
        
        private MultiSampleMicrobiologyRequestTypeRequestsPromptQuestion questionField;
        
        private MultiSampleMicrobiologyRequestTypeRequestsPromptAnswer answerField;
        
        public MultiSampleMicrobiologyRequestTypeRequestsPromptQuestion Question {
            get {
                return this.questionField;
            }
            set {
                this.questionField = value;
            }
        }
        
        public MultiSampleMicrobiologyRequestTypeRequestsPromptAnswer Answer {
            get {
                return this.answerField;
            }
            set {
                this.answerField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequestsPromptQuestion {
        
        private string codeField;
        
        private MultiSampleMicrobiologyRequestTypeRequestsPromptQuestionCodeType codeTypeField;
        
        private string codeResponsibleField;
        
        private string codeTextField;
        
        public string Code {
            get {
                return this.codeField;
            }
            set {
                this.codeField = value;
            }
        }
        
        public MultiSampleMicrobiologyRequestTypeRequestsPromptQuestionCodeType CodeType {
            get {
                return this.codeTypeField;
            }
            set {
                this.codeTypeField = value;
            }
        }
        
        public string CodeResponsible {
            get {
                return this.codeResponsibleField;
            }
            set {
                this.codeResponsibleField = value;
            }
        }
        
        public string CodeText {
            get {
                return this.codeTextField;
            }
            set {
                this.codeTextField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MultiSampleMicrobiologyRequestTypeRequestsPromptAnswer {
        
        private string textField;
        
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public class MicrobiologyRequestLetterType {
        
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
}
