using System.Xml.Serialization;

namespace PrireRel.MedCom.DL.HospitalReferral {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class WorkingDisabilityRequestLetterType {
    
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
public partial class WorkingDisabilityRequestType {

    private WorkingDisabilityRequestLetterType letterField;
    
    private LA_MunicipalitySenderType senderField;
    
    private ReceiverType receiverField;
    
    private LA_PatientType patientField;

    private System.DateTime creationDateField;
    
    private System.DateTime appointmentByDateField;
    
    private System.DateTime answerByDateField;
    
    private object itemField;

    /// <remarks/>
    public WorkingDisabilityRequestLetterType Letter {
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
    [System.Xml.Serialization.XmlElementAttribute("RequestCode", typeof(WorkingDisabilityRequestTypeRequestCode))]
    public object Item {
        get {
            return this.itemField;
        }
        set {
            this.itemField = value;
        }
    }
}
}
