using System.Xml.Serialization;

namespace PrireRel.MedCom.DL.HospitalReferral {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class WorkingDisabilityAnswerLetterType {
    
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
public partial class WorkingDisabilityAnswerType {

    private WorkingDisabilityAnswerLetterType letterField;
    
    private LA_SenderType senderField;
    
    private ReceiverType receiverField;
    
    private LA_PatientType patientField;

    private PaymentInformationType paymentInformationField;
    
    private System.DateTime creationDateField;
    
    private string firstDayOffTextField;
    
    private bool workingDisabilityFromCodeField;
    
    private bool workingDisabilityFromCodeFieldSpecified;
    
    private WorkingDisabilityAnswerTypePartlyOrFullWorkingDisabilityCode partlyOrFullWorkingDisabilityCodeField;
    
    private bool partlyOrFullWorkingDisabilityCodeFieldSpecified;
    
    private string expectedDurationTextField;
    
    private bool startedWorkingAgainCodeField;
    
    private bool startedWorkingAgainCodeFieldSpecified;
    
    private string descriptionTextField;
    
    private System.DateTime firstVisitDateField;
    
    private string otherTreatmentTextField;
    
    private string additionalInformationTextField;

    /// <remarks/>
    public WorkingDisabilityAnswerLetterType Letter {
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
    public bool WorkingDisabilityFromCode {
        get {
            return this.workingDisabilityFromCodeField;
        }
        set {
            this.workingDisabilityFromCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool WorkingDisabilityFromCodeSpecified {
        get {
            return this.workingDisabilityFromCodeFieldSpecified;
        }
        set {
            this.workingDisabilityFromCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public WorkingDisabilityAnswerTypePartlyOrFullWorkingDisabilityCode PartlyOrFullWorkingDisabilityCode {
        get {
            return this.partlyOrFullWorkingDisabilityCodeField;
        }
        set {
            this.partlyOrFullWorkingDisabilityCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool PartlyOrFullWorkingDisabilityCodeSpecified {
        get {
            return this.partlyOrFullWorkingDisabilityCodeFieldSpecified;
        }
        set {
            this.partlyOrFullWorkingDisabilityCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public string ExpectedDurationText {
        get {
            return this.expectedDurationTextField;
        }
        set {
            this.expectedDurationTextField = value;
        }
    }
    
    /// <remarks/>
    public bool StartedWorkingAgainCode {
        get {
            return this.startedWorkingAgainCodeField;
        }
        set {
            this.startedWorkingAgainCodeField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool StartedWorkingAgainCodeSpecified {
        get {
            return this.startedWorkingAgainCodeFieldSpecified;
        }
        set {
            this.startedWorkingAgainCodeFieldSpecified = value;
        }
    }
    
    /// <remarks/>
    public string DescriptionText {
        get {
            return this.descriptionTextField;
        }
        set {
            this.descriptionTextField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
    public System.DateTime FirstVisitDate {
        get {
            return this.firstVisitDateField;
        }
        set {
            this.firstVisitDateField = value;
        }
    }
    
    /// <remarks/>
    public string OtherTreatmentText {
        get {
            return this.otherTreatmentTextField;
        }
        set {
            this.otherTreatmentTextField = value;
        }
    }
    
    /// <remarks/>
    public string AdditionalInformationText {
        get {
            return this.additionalInformationTextField;
        }
        set {
            this.additionalInformationTextField = value;
        }
    }
}
}
