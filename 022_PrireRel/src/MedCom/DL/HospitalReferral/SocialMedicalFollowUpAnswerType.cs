using System.Xml.Serialization;

namespace PrireRel.MedCom.DL.HospitalReferral {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class SocialMedicalFollowUpAnswerType {
    
    private SocialMedicalFollowUpAnswerLetterType letterField;
    
    private LA_SenderType senderField;
    
    private ReceiverType receiverField;
    
    private LA_PatientType patientField;

    private PaymentInformationType paymentInformationField;
    
    private System.DateTime creationDateField;
    
    private string firstDayOffTextField;
    
    private string currentDiagnosisTextField;
    
    private string otherDiagnosisTextField;
    
    private string currentTreatmentTextField;
    
    private int expectedDurationInDaysField;
    
    private bool rehabilitationFromTreatmentCodeField;
    
    private bool rehabilitationFromTreatmentCodeFieldSpecified;
    
    private bool rehabilitationFromCombinedCodeField;
    
    private bool rehabilitationFromCombinedCodeFieldSpecified;
    
    private string healthDetailTextField;
    
    private string extraInformationTextField;
    
    /// <remarks/>
    public SocialMedicalFollowUpAnswerLetterType Letter {
        get {
            return this.letterField;
        }
        set {
            this.letterField = value;
        }
    }
    
    /// <remarks/>
    public LA_SenderType Sender {
        get {
            return this.senderField;
        }
        set {
            this.senderField = value;
        }
    }
    
    /// <remarks/>
    public ReceiverType Receiver {
        get {
            return this.receiverField;
        }
        set {
            this.receiverField = value;
        }
    }
    
    /// <remarks/>
    public LA_PatientType Patient {
        get {
            return this.patientField;
        }
        set {
            this.patientField = value;
        }
    }
    
    /// <remarks/>
    public PaymentInformationType PaymentInformation {
        get {
            return this.paymentInformationField;
        }
        set {
            this.paymentInformationField = value;
        }
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
    public System.DateTime CreationDate {
        get {
            return this.creationDateField;
        }
        set {
            this.creationDateField = value;
        }
    }
    
    /// <remarks/>
    public string FirstDayOffText {
        get {
            return this.firstDayOffTextField;
        }
        set {
            this.firstDayOffTextField = value;
        }
    }
    
    /// <remarks/>
    public string CurrentDiagnosisText {
        get {
            return this.currentDiagnosisTextField;
        }
        set {
            this.currentDiagnosisTextField = value;
        }
    }
    
    /// <remarks/>
    public string OtherDiagnosisText {
        get {
            return this.otherDiagnosisTextField;
        }
        set {
            this.otherDiagnosisTextField = value;
        }
    }
    
    /// <remarks/>
    public string CurrentTreatmentText {
        get {
            return this.currentTreatmentTextField;
        }
        set {
            this.currentTreatmentTextField = value;
        }
    }
    
    /// <remarks/>
    public int ExpectedDurationInDays {
        get {
            return this.expectedDurationInDaysField;
        }
        set {
            this.expectedDurationInDaysField = value;
        }
    }
    
    /// <remarks/>
    public bool RehabilitationFromTreatmentCode {
        get {
            return this.rehabilitationFromTreatmentCodeField;
        }
        set {
            this.rehabilitationFromTreatmentCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool RehabilitationFromTreatmentCodeSpecified {
        get {
            return this.rehabilitationFromTreatmentCodeFieldSpecified;
        }
        set {
            this.rehabilitationFromTreatmentCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public bool RehabilitationFromCombinedCode {
        get {
            return this.rehabilitationFromCombinedCodeField;
        }
        set {
            this.rehabilitationFromCombinedCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool RehabilitationFromCombinedCodeSpecified {
        get {
            return this.rehabilitationFromCombinedCodeFieldSpecified;
        }
        set {
            this.rehabilitationFromCombinedCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public string HealthDetailText {
        get {
            return this.healthDetailTextField;
        }
        set {
            this.healthDetailTextField = value;
        }
    }
    
    /// <remarks/>
    public string ExtraInformationText {
        get {
            return this.extraInformationTextField;
        }
        set {
            this.extraInformationTextField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class LA_SenderType {
    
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
    
    private string personSurnameNameField;
    
    private string personGivenNameField;
    
    private string itemField;
    
    private ItemChoiceType15 itemElementNameField;

    /// <remarks/>
    public string EANIdentifier {
        get {
            return this.eANIdentifierField;
        }
        set {
            this.eANIdentifierField = value;
        }
    }
    
    /// <remarks/>
    public string Identifier {
        get {
            return this.identifierField;
        }
        set {
            this.identifierField = value;
        }
    }
    
    /// <remarks/>
    public IdentifierCodeType IdentifierCode {
        get {
            return this.identifierCodeField;
        }
        set {
            this.identifierCodeField = value;
        }
    }
    
    /// <remarks/>
    public string OrganisationName {
        get {
            return this.organisationNameField;
        }
        set {
            this.organisationNameField = value;
        }
    }
    
    /// <remarks/>
    public string DepartmentName {
        get {
            return this.departmentNameField;
        }
        set {
            this.departmentNameField = value;
        }
    }
    
    /// <remarks/>
    public string UnitName {
        get {
            return this.unitNameField;
        }
        set {
            this.unitNameField = value;
        }
    }
    
    /// <remarks/>
    public string StreetName {
        get {
            return this.streetNameField;
        }
        set {
            this.streetNameField = value;
        }
    }
    
    /// <remarks/>
    public string SuburbName {
        get {
            return this.suburbNameField;
        }
        set {
            this.suburbNameField = value;
        }
    }
    
    /// <remarks/>
    public string DistrictName {
        get {
            return this.districtNameField;
        }
        set {
            this.districtNameField = value;
        }
    }
    
    /// <remarks/>
    public string PostCodeIdentifier {
        get {
            return this.postCodeIdentifierField;
        }
        set {
            this.postCodeIdentifierField = value;
        }
    }
    
    /// <remarks/>
    public string TelephoneSubscriberIdentifier {
        get {
            return this.telephoneSubscriberIdentifierField;
        }
        set {
            this.telephoneSubscriberIdentifierField = value;
        }
    }
    
    /// <remarks/>
    public string PersonSurnameName {
        get {
            return this.personSurnameNameField;
        }
        set {
            this.personSurnameNameField = value;
        }
    }
    
    /// <remarks/>
    public string PersonGivenName {
        get {
            return this.personGivenNameField;
        }
        set {
            this.personGivenNameField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("CivilRegistrationNumber", typeof(string))]
    [System.Xml.Serialization.XmlElementAttribute("SENumber", typeof(string))]
    [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
    public string Item {
        get {
            return this.itemField;
        }
        set {
            this.itemField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public ItemChoiceType15 ItemElementName {
        get {
            return this.itemElementNameField;
        }
        set {
            this.itemElementNameField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class LA_PatientType {
    
    private string civilRegistrationNumberField;
    
    private string personSurnameNameField;
    
    private string personGivenNameField;
    
    private string streetNameField;
    
    private string suburbNameField;
    
    private string districtNameField;
    
    private string postCodeIdentifierField;
    
    private string occupancyTextField;
    
    private EpisodeOfCareStatusCode01Type episodeOfCareStatusCodeField;
    
    private bool episodeOfCareStatusCodeFieldSpecified;
    
    private string telephoneSubscriberIdentifierField;
    
    /// <remarks/>
    public string CivilRegistrationNumber {
        get {
            return this.civilRegistrationNumberField;
        }
        set {
            this.civilRegistrationNumberField = value;
        }
    }
    
    /// <remarks/>
    public string PersonSurnameName {
        get {
            return this.personSurnameNameField;
        }
        set {
            this.personSurnameNameField = value;
        }
    }
    
    /// <remarks/>
    public string PersonGivenName {
        get {
            return this.personGivenNameField;
        }
        set {
            this.personGivenNameField = value;
        }
    }
    
    /// <remarks/>
    public string StreetName {
        get {
            return this.streetNameField;
        }
        set {
            this.streetNameField = value;
        }
    }
    
    /// <remarks/>
    public string SuburbName {
        get {
            return this.suburbNameField;
        }
        set {
            this.suburbNameField = value;
        }
    }
    
    /// <remarks/>
    public string DistrictName {
        get {
            return this.districtNameField;
        }
        set {
            this.districtNameField = value;
        }
    }
    
    /// <remarks/>
    public string PostCodeIdentifier {
        get {
            return this.postCodeIdentifierField;
        }
        set {
            this.postCodeIdentifierField = value;
        }
    }
    
    /// <remarks/>
    public string OccupancyText {
        get {
            return this.occupancyTextField;
        }
        set {
            this.occupancyTextField = value;
        }
    }
    
    /// <remarks/>
    public EpisodeOfCareStatusCode01Type EpisodeOfCareStatusCode {
        get {
            return this.episodeOfCareStatusCodeField;
        }
        set {
            this.episodeOfCareStatusCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool EpisodeOfCareStatusCodeSpecified {
        get {
            return this.episodeOfCareStatusCodeFieldSpecified;
        }
        set {
            this.episodeOfCareStatusCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public string TelephoneSubscriberIdentifier {
        get {
            return this.telephoneSubscriberIdentifierField;
        }
        set {
            this.telephoneSubscriberIdentifierField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class PaymentInformationType {
    
    private BankContactInformationType bankContactField;
    
    private string bankRegNoField;
    
    private string bankAccountNoField;
    
    private PaymentReceiverIdentifierType paymentReceiverIdentifierField;
    
    /// <remarks/>
    public BankContactInformationType BankContact {
        get {
            return this.bankContactField;
        }
        set {
            this.bankContactField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
    public string BankRegNo {
        get {
            return this.bankRegNoField;
        }
        set {
            this.bankRegNoField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
    public string BankAccountNo {
        get {
            return this.bankAccountNoField;
        }
        set {
            this.bankAccountNoField = value;
        }
    }
    
    /// <remarks/>
    public PaymentReceiverIdentifierType PaymentReceiverIdentifier {
        get {
            return this.paymentReceiverIdentifierField;
        }
        set {
            this.paymentReceiverIdentifierField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class BankContactInformationType {
    
    private string bankNameField;
    
    private DKAddressType dKAddressField;
    
    /// <remarks/>
    public string BankName {
        get {
            return this.bankNameField;
        }
        set {
            this.bankNameField = value;
        }
    }
    
    /// <remarks/>
    public DKAddressType DKAddress {
        get {
            return this.dKAddressField;
        }
        set {
            this.dKAddressField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class DKAddressType {
    
    private string streetNameField;
    
    private string suburbNameField;
    
    private string districtNameField;
    
    private string postCodeIdentifierField;
    
    /// <remarks/>
    public string StreetName {
        get {
            return this.streetNameField;
        }
        set {
            this.streetNameField = value;
        }
    }
    
    /// <remarks/>
    public string SuburbName {
        get {
            return this.suburbNameField;
        }
        set {
            this.suburbNameField = value;
        }
    }
    
    /// <remarks/>
    public string DistrictName {
        get {
            return this.districtNameField;
        }
        set {
            this.districtNameField = value;
        }
    }
    
    /// <remarks/>
    public string PostCodeIdentifier {
        get {
            return this.postCodeIdentifierField;
        }
        set {
            this.postCodeIdentifierField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class PaymentReceiverIdentifierType {
    
    private string itemField;
    
    private ItemChoiceType16 itemElementNameField;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("CVRnumber", typeof(string), Namespace="http://rep.oio.dk/cvr.dk/xml/schemas/2002/06/28/")]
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
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public ItemChoiceType16 ItemElementName {
        get {
            return this.itemElementNameField;
        }
        set {
            this.itemElementNameField = value;
        }
    }
}
}
