using System.Xml.Serialization;

namespace PrireRel.MedCom.DL.HospitalReferral {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
public partial class SocialMedicalProposalLetterType {
    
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
}
