#pragma warning disable 1591

namespace PrireRel.MedCom.DL.Entities {
    using System.Xml.Serialization;
    using System;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum AcknowledgementCodeType {
        
        /// <remarks/>
        minuspositivkvitt,
        
        /// <remarks/>
        pluspositivkvitt,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum ChildRelationTypeBirthStatus1 {
        
        /// <remarks/>
        levendefødt,
        
        /// <remarks/>
        dødfødt,
        
        /// <remarks/>
        enkeltfødt,
        
        /// <remarks/>
        flerfødt,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum ChildRelationTypeGender {
        
        /// <remarks/>
        kvinde,
        
        /// <remarks/>
        mand,
        
        /// <remarks/>
        pige,
        
        /// <remarks/>
        dreng,

        [System.Xml.Serialization.XmlEnumAttribute("andet")]
        Andet,

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Mand = mand,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum DiagnoseDescriptionCodeType {
        
        /// <remarks/>
        uspec_diagnose,
        
        /// <remarks/>
        henv_diagnose,
        
        /// <remarks/>
        bidiagnose,
        
        /// <remarks/>
        tillaegsdiagnose,
        
        /// <remarks/>
        aktionsdiagnose,
        
        /// <remarks/>
        midlertidig_diagnose,
        
        /// <remarks/>
        forloebsdiagnose,
        
        /// <remarks/>
        operation,
        
        /// <remarks/>
        roentgenundersoegelse,
        
        /// <remarks/>
        speciallaegehenvisning,
        
        /// <remarks/>
        fysioterapihenvisning,
        
        /// <remarks/>
        psykologhenvisning,
        
        /// <remarks/>
        fysioterapihenvisningspgruppe,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum DiagnoseTypeCodeType {
        
        /// <remarks/>
        SKSdiagnosekode,
        
        /// <remarks/>
        uspecificeretkode,
        
        /// <remarks/>
        ICPCkode,
        
        /// <remarks/>
        speciallaegehenvisning,
        
        /// <remarks/>
        fysioterapihenvisning,
        
        /// <remarks/>
        psykologhenvisning,
        
        /// <remarks/>
        Fysioterapihenvisningsdiagnose,
        
        /// <remarks/>
        Psykologhenvisningsdiagnose,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    [System.Xml.Serialization.XmlRootAttribute("EpisodeOfCareStatusCode", Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IsNullable=false)]
    public enum EpisodeOfCareStatusCode01Type {
        
        /// <remarks/>
        inaktiv,
        
        /// <remarks/>
        indlagt,
        
        /// <remarks/>
        ambulant,
        
        /// <remarks/>
        doed,
        
        /// <remarks/>
        ambulant_roentgen,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum EpisodeOfCareStatusCode04Type {
        
        /// <remarks/>
        direkte_hjem_fra_fødegang,
        
        /// <remarks/>
        forventet_udskrevet_inden_24_timer_efter_fødslen,
        
        /// <remarks/>
        forventet_udskrevet_senere_end_24_timer_efter_fødslen,
    }
}

#pragma warning restore 1591
