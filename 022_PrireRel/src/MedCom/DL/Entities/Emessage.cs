namespace PrireRel.MedCom.DL.Entities {
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("Patient", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class PatientType {
        private string itemField;
        private ItemChoiceType itemElementNameField;
        private string personSurnameNameField;
        private string personGivenNameField;
        private string streetNameField;
        private string suburbNameField;
        private string districtNameField;
        private string postCodeIdentifierField;
        private string occupancyTextField;
        private MaritalStatusType maritalStatusField;
        private bool maritalStatusFieldSpecified;
        private TelephoneSubscriberType telephoneSubscriberField;
        private InterpretationNeedsType interpretationNeedsField;
        private EpisodeOfCareStatusCode04Type episodeOfCareStatusCodeField;
        private bool episodeOfCareStatusCodeFieldSpecified;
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
        public ItemChoiceType ItemElementName {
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

        public string OccupancyText {
            get {
                return this.occupancyTextField;
            }
            set {
                this.occupancyTextField = value;
            }
        }

        public MaritalStatusType MaritalStatus {
            get {
                return this.maritalStatusField;
            }
            set {
                this.maritalStatusField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MaritalStatusSpecified {
            get {
                return this.maritalStatusFieldSpecified;
            }
            set {
                this.maritalStatusFieldSpecified = value;
            }
        }

        public TelephoneSubscriberType TelephoneSubscriber {
            get {
                return this.telephoneSubscriberField;
            }
            set {
                this.telephoneSubscriberField = value;
            }
        }

        public InterpretationNeedsType InterpretationNeeds {
            get {
                return this.interpretationNeedsField;
            }
            set {
                this.interpretationNeedsField = value;
            }
        }

        public EpisodeOfCareStatusCode04Type EpisodeOfCareStatusCode {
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
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("MaternityMother", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class MaternityMotherType {
        private string identifierField;
        private IdentifierCodeType identifierCodeField;
        private bool identifierCodeFieldSpecified;
        private string personNameField;
        private string organisationNameField;
        private string streetNameField;
        private string suburbNameField;
        private string districtNameField;
        private string postCodeIdentifierField;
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

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdentifierCodeSpecified {
            get {
                return this.identifierCodeFieldSpecified;
            }
            set {
                this.identifierCodeFieldSpecified = value;
            }
        }

        public string PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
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
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("ChildRelation", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class ChildRelationType {
        private RelationCodeType relationCodeField;
        private string personIdentifierField;
        private DateTimeType timeOfBirthField;
        private ChildRelationTypeBirthStatus1 birthStatus1Field;
        private ChildRelationTypeBirthStatus1 birthStatus2Field;
        private ChildRelationTypeGender genderField;
        public RelationCodeType RelationCode {
            get {
                return this.relationCodeField;
            }
            set {
                this.relationCodeField = value;
            }
        }

        public string PersonIdentifier {
            get {
                return this.personIdentifierField;
            }
            set {
                this.personIdentifierField = value;
            }
        }

        public DateTimeType TimeOfBirth {
            get {
                return this.timeOfBirthField;
            }
            set {
                this.timeOfBirthField = value;
            }
        }

        public ChildRelationTypeBirthStatus1 BirthStatus1 {
            get {
                return this.birthStatus1Field;
            }
            set {
                this.birthStatus1Field = value;
            }
        }

        public ChildRelationTypeBirthStatus1 BirthStatus2 {
            get {
                return this.birthStatus2Field;
            }
            set {
                this.birthStatus2Field = value;
            }
        }

        public ChildRelationTypeGender Gender {
            get {
                return this.genderField;
            }
            set {
                this.genderField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("Pregnancy", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class PregnancyType {
        private DateTimeType dateOfLastMenstruationField;
        private DateTimeType dateofDeliveryField;
        private FullQualifiedDiagnoseOrTreatmentType pregnancyPrincipalDiagnosesField;
        private QualifiedDiagnoseOrTreatmentType[] pregnancyAdditionalDiagnosesField;
        private PregnancyInvestigationType[] pregnancyInvestigationAndTreatmentsField;
        public DateTimeType DateOfLastMenstruation {
            get {
                return this.dateOfLastMenstruationField;
            }
            set {
                this.dateOfLastMenstruationField = value;
            }
        }

        public DateTimeType DateofDelivery {
            get {
                return this.dateofDeliveryField;
            }
            set {
                this.dateofDeliveryField = value;
            }
        }

        public FullQualifiedDiagnoseOrTreatmentType PregnancyPrincipalDiagnoses {
            get {
                return this.pregnancyPrincipalDiagnosesField;
            }
            set {
                this.pregnancyPrincipalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("PregnancyAdditionalDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] PregnancyAdditionalDiagnoses {
            get {
                return this.pregnancyAdditionalDiagnosesField;
            }
            set {
                this.pregnancyAdditionalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("PregnancyInvestigationAndTreatments")]
        public PregnancyInvestigationType[] PregnancyInvestigationAndTreatments {
            get {
                return this.pregnancyInvestigationAndTreatmentsField;
            }
            set {
                this.pregnancyInvestigationAndTreatmentsField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("Birth", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class BirthType {
        private WeeksDaysDurationType pregnancyDurationField;
        private FullQualifiedDiagnoseOrTreatmentType birthPrincipalDiagnosesField;
        private QualifiedDiagnoseOrTreatmentType[] birthAdditionalDiagnosesField;
        private QualifiedDiagnoseOrTreatmentType[] birthInvestigationAndTreatmentDiagnosesField;
        private FormattedTextType bleedingVolumeField;
        private FormattedTextType amnioticFluidDescriptionField;
        private FormattedTextType birthAdditionalInfoField;
        private string maternityMotherAppointmentField;
        public WeeksDaysDurationType PregnancyDuration {
            get {
                return this.pregnancyDurationField;
            }
            set {
                this.pregnancyDurationField = value;
            }
        }

        public FullQualifiedDiagnoseOrTreatmentType BirthPrincipalDiagnoses {
            get {
                return this.birthPrincipalDiagnosesField;
            }
            set {
                this.birthPrincipalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("BirthAdditionalDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] BirthAdditionalDiagnoses {
            get {
                return this.birthAdditionalDiagnosesField;
            }
            set {
                this.birthAdditionalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("BirthInvestigationAndTreatmentDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] BirthInvestigationAndTreatmentDiagnoses {
            get {
                return this.birthInvestigationAndTreatmentDiagnosesField;
            }
            set {
                this.birthInvestigationAndTreatmentDiagnosesField = value;
            }
        }

        public FormattedTextType BleedingVolume {
            get {
                return this.bleedingVolumeField;
            }
            set {
                this.bleedingVolumeField = value;
            }
        }

        public FormattedTextType AmnioticFluidDescription {
            get {
                return this.amnioticFluidDescriptionField;
            }
            set {
                this.amnioticFluidDescriptionField = value;
            }
        }

        public FormattedTextType BirthAdditionalInfo {
            get {
                return this.birthAdditionalInfoField;
            }
            set {
                this.birthAdditionalInfoField = value;
            }
        }

        public string MaternityMotherAppointment {
            get {
                return this.maternityMotherAppointmentField;
            }
            set {
                this.maternityMotherAppointmentField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("ChildInfo", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class ChildInfoType {
        private FullQualifiedDiagnoseOrTreatmentType childPrincipalDiagnosesField;
        private QualifiedDiagnoseOrTreatmentType[] childAdditionalDiagnosesField;
        private QualifiedDiagnoseOrTreatmentType[] childOtherDiagnosesField;
        private ChildInfoTypeChildDimensions childDimensionsField;
        private ChildInfoTypeApgarScore apgarScoreField;
        private FormattedTextType childAdditionalInfoField;
        private string childTransferralField;
        public FullQualifiedDiagnoseOrTreatmentType ChildPrincipalDiagnoses {
            get {
                return this.childPrincipalDiagnosesField;
            }
            set {
                this.childPrincipalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ChildAdditionalDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] ChildAdditionalDiagnoses {
            get {
                return this.childAdditionalDiagnosesField;
            }
            set {
                this.childAdditionalDiagnosesField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ChildOtherDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] ChildOtherDiagnoses {
            get {
                return this.childOtherDiagnosesField;
            }
            set {
                this.childOtherDiagnosesField = value;
            }
        }

        public ChildInfoTypeChildDimensions ChildDimensions {
            get {
                return this.childDimensionsField;
            }
            set {
                this.childDimensionsField = value;
            }
        }

        public ChildInfoTypeApgarScore ApgarScore {
            get {
                return this.apgarScoreField;
            }
            set {
                this.apgarScoreField = value;
            }
        }

        public FormattedTextType ChildAdditionalInfo {
            get {
                return this.childAdditionalInfoField;
            }
            set {
                this.childAdditionalInfoField = value;
            }
        }

        public string ChildTransferral {
            get {
                return this.childTransferralField;
            }
            set {
                this.childTransferralField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class ChildInfoTypeChildDimensions {
        private int weightField;
        private int lengthField;
        private int headCircumferenceField;
        public int Weight {
            get {
                return this.weightField;
            }
            set {
                this.weightField = value;
            }
        }

        public int Length {
            get {
                return this.lengthField;
            }
            set {
                this.lengthField = value;
            }
        }

        public int HeadCircumference {
            get {
                return this.headCircumferenceField;
            }
            set {
                this.headCircumferenceField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class ChildInfoTypeApgarScore {
        private int scoreAfterOneMinField;
        private bool scoreAfterOneMinFieldSpecified;
        private int scoreAfterFiveMinField;
        private bool scoreAfterFiveMinFieldSpecified;
        private int scoreAfterTenMinField;
        private bool scoreAfterTenMinFieldSpecified;
        private int minutesAtScoreTenField;
        private bool minutesAtScoreTenFieldSpecified;
        public int ScoreAfterOneMin {
            get {
                return this.scoreAfterOneMinField;
            }
            set {
                this.scoreAfterOneMinField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ScoreAfterOneMinSpecified {
            get {
                return this.scoreAfterOneMinFieldSpecified;
            }
            set {
                this.scoreAfterOneMinFieldSpecified = value;
            }
        }

        public int ScoreAfterFiveMin {
            get {
                return this.scoreAfterFiveMinField;
            }
            set {
                this.scoreAfterFiveMinField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ScoreAfterFiveMinSpecified {
            get {
                return this.scoreAfterFiveMinFieldSpecified;
            }
            set {
                this.scoreAfterFiveMinFieldSpecified = value;
            }
        }

        public int ScoreAfterTenMin {
            get {
                return this.scoreAfterTenMinField;
            }
            set {
                this.scoreAfterTenMinField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ScoreAfterTenMinSpecified {
            get {
                return this.scoreAfterTenMinFieldSpecified;
            }
            set {
                this.scoreAfterTenMinFieldSpecified = value;
            }
        }

        public int MinutesAtScoreTen {
            get {
                return this.minutesAtScoreTenField;
            }
            set {
                this.minutesAtScoreTenField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MinutesAtScoreTenSpecified {
            get {
                return this.minutesAtScoreTenFieldSpecified;
            }
            set {
                this.minutesAtScoreTenFieldSpecified = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("BirthNotification", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class BirthNotificationType {
        private BirthNotificationLetterType letterField;
        private SenderType senderField;
        private ReceiverType receiverField;
        private MaternityMotherType ownMaternityMotherField;
        private PractitionerType practitionerField;
        private MaternityMotherType birthMaternityMotherField;
        private PatientType patientField;
        private RelativeType partnerRelationField;
        private ChildRelationType[] childRelationField;
        private PregnancyType pregnancyField;
        private BirthType birthField;
        private ChildInfoType[] childInfoField;
        public BirthNotificationLetterType Letter {
            get {
                return this.letterField;
            }
            set {
                this.letterField = value;
            }
        }

        public SenderType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }

        public ReceiverType Receiver {
            get {
                return this.receiverField;
            }
            set {
                this.receiverField = value;
            }
        }

        public MaternityMotherType OwnMaternityMother {
            get {
                return this.ownMaternityMotherField;
            }
            set {
                this.ownMaternityMotherField = value;
            }
        }

        public PractitionerType Practitioner {
            get {
                return this.practitionerField;
            }
            set {
                this.practitionerField = value;
            }
        }

        public MaternityMotherType BirthMaternityMother {
            get {
                return this.birthMaternityMotherField;
            }
            set {
                this.birthMaternityMotherField = value;
            }
        }

        public PatientType Patient {
            get {
                return this.patientField;
            }
            set {
                this.patientField = value;
            }
        }

        public RelativeType PartnerRelation {
            get {
                return this.partnerRelationField;
            }
            set {
                this.partnerRelationField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ChildRelation")]
        public ChildRelationType[] ChildRelation {
            get {
                return this.childRelationField;
            }
            set {
                this.childRelationField = value;
            }
        }

        public PregnancyType Pregnancy {
            get {
                return this.pregnancyField;
            }
            set {
                this.pregnancyField = value;
            }
        }

        public BirthType Birth {
            get {
                return this.birthField;
            }
            set {
                this.birthField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ChildInfo")]
        public ChildInfoType[] ChildInfo {
            get {
                return this.childInfoField;
            }
            set {
                this.childInfoField = value;
            }
        }
    }
    [System.Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public partial class Emessage {
        private EnvelopeType envelopeField;
        private BirthNotificationType[] birthNotificationField;
        private object[] local_ElementsField;
        public EnvelopeType Envelope {
            get {
                return this.envelopeField;
            }
            set {
                this.envelopeField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("BirthNotification")]
        public BirthNotificationType[] BirthNotification {
            get {
                return this.birthNotificationField;
            }
            set {
                this.birthNotificationField = value;
            }
        }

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
