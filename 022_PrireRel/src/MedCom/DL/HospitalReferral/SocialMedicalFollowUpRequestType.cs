using System.Xml.Serialization;

namespace PrireRel.MedCom.DL.HospitalReferral {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class SocialMedicalFollowUpRequestLetterType {
    
    private string identifierField;
    
    private VersionCodeType versionCodeField;
    
    private string statisticalCodeField;
    
    private DateTimeType authorisationField;
    
    private TypeCodeType typeCodeField;
    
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
    public VersionCodeType VersionCode {
        get {
            return this.versionCodeField;
        }
        set {
            this.versionCodeField = value;
        }
    }
    
    /// <remarks/>
    public string StatisticalCode {
        get {
            return this.statisticalCodeField;
        }
        set {
            this.statisticalCodeField = value;
        }
    }
    
    /// <remarks/>
    public DateTimeType Authorisation {
        get {
            return this.authorisationField;
        }
        set {
            this.authorisationField = value;
        }
    }
    
    /// <remarks/>
    public TypeCodeType TypeCode {
        get {
            return this.typeCodeField;
        }
        set {
            this.typeCodeField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class SocialMedicalFollowUpRequestType {

    private SocialMedicalFollowUpRequestLetterType letterField;
    
    private LA_MunicipalitySenderType senderField;
    
    private ReceiverType receiverField;
    
    private LA_PatientType patientField;

    private System.DateTime creationDateField;
    
    private System.DateTime appointmentByDateField;
    
    private System.DateTime answerByDateField;
    
    private object itemField;

    /// <remarks/>
    public SocialMedicalFollowUpRequestLetterType Letter {
        get {
            return this.letterField;
        }
        set {
            this.letterField = value;
        }
    }
    
    /// <remarks/>
    public LA_MunicipalitySenderType Sender {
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
    [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
    public System.DateTime AppointmentByDate {
        get {
            return this.appointmentByDateField;
        }
        set {
            this.appointmentByDateField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
    public System.DateTime AnswerByDate {
        get {
            return this.answerByDateField;
        }
        set {
            this.answerByDateField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("OtherReasonText", typeof(string))]
    [System.Xml.Serialization.XmlElementAttribute("RequestCode", typeof(SocialMedicalFollowUpRequestTypeRequestCode))]
    public object Item {
        get {
            return this.itemField;
        }
        set {
            this.itemField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class LA_MunicipalitySenderType {
    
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
}
}
