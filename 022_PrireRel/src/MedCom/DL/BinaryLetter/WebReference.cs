#pragma warning disable 1591

namespace PrireRel.MedCom.DL.BinaryLetter {
    using System.Xml.Serialization;
    using System;
    using System.Web.Services.Protocols;
    using System.Web.Services;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum AcknowledgementCodeType {
        
        /// <remarks/>
        minuspositivkvitt,
        
        /// <remarks/>
        pluspositivkvitt,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum BinaryLetterLetterTypeStatusCode {
        
        /// <remarks/>
        nytbrev,
        
        /// <remarks/>
        rettetbrev,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum HistopathologyReportLetterTypeTypeCode {
        
        /// <remarks/>
        XRPT04,
        
        /// <remarks/>
        XBIN01,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum HistopathologyReportLetterTypeVersionCode {
        
        /// <remarks/>
        XR0431P,
        
        /// <remarks/>
        XB0131X,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum HistopathologyReportTypeLaboratoryResultsGeneralResultInformationResultStatusCode {
        
        /// <remarks/>
        proeve_modtaget,
        
        /// <remarks/>
        svar_midlertidigt,
        
        /// <remarks/>
        svar_endeligt,
        
        /// <remarks/>
        svar_rettet,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum IdentifierCodeType {
        
        /// <remarks/>
        sygehusafdelingsnummer,
        
        /// <remarks/>
        ydernummer,
        
        /// <remarks/>
        lokationsnummer,
        
        /// <remarks/>
        kommunenummer,
        
        /// <remarks/>
        sorkode,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/", IncludeInSchema=false)]
    public enum ItemChoiceType {
        
        /// <remarks/>
        AlternativeIdentifier,
        
        /// <remarks/>
        CivilRegistrationNumber,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/", IncludeInSchema=false)]
    public enum ItemChoiceType1 {
        
        /// <remarks/>
        AlternativeIdentifier,
        
        /// <remarks/>
        CivilRegistrationNumber,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/", IncludeInSchema=false)]
    public enum ItemsChoiceType {
        
        /// <remarks/>
        Bold,
        
        /// <remarks/>
        Break,
        
        /// <remarks/>
        Center,
        
        /// <remarks/>
        Italic,
        
        /// <remarks/>
        Right,
        
        /// <remarks/>
        Space,
        
        /// <remarks/>
        Underline,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/", IncludeInSchema=false)]
    public enum ItemsChoiceType1 {
        
        /// <remarks/>
        Bold,
        
        /// <remarks/>
        Break,
        
        /// <remarks/>
        Center,
        
        /// <remarks/>
        FixedFont,
        
        /// <remarks/>
        Italic,
        
        /// <remarks/>
        Right,
        
        /// <remarks/>
        Space,
        
        /// <remarks/>
        Underline,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum MedicalSpecialityCodeType {
        ikkeklassificeret,
        intern_medicin_sygehus,
        geriatri,
        hepatologi,
        haematologi,
        infektionsmedicin,
        kardiologi,
        med_allergologi,
        med_endokrinologi,
        med_gastroenterologi,
        med_lungesygdomme,
        nefrologi,
        reumatologi,
        dermato_venerologi_sygehus,
        neurologi,
        onkologi,
        kirurgi_sygehus,
        karkirurgi,
        kir_gastroenterologi,
        plastikkirurgi,
        thoraxkirurgi,
        urologi,
        gynaekologi_obstetrik_sygehus,
        neurokirurgi,
        ortopaedisk_kirurgi_sygehus,
        oftalmologi,
        oto_rhino_laryngologi,
        hospitalsodontologi,
        psykiatri_sygehus,
        boerne_ungdomspsykiatri,
        klin_biokemi,
        klin_fys_nuklearmedicin,
        klin_immunologi,
        klin_mikrobiologi,
        klin_neurofysiologi,
        patologisk_anatomi,
        diagnostisk_radiologi,
        klin_farmakologi,
        klin_genetik,
        anaestesiologi_sygehus,
        arbejdsmedicin,
        almen_medicin,
        samfundsmedicin,
        almenlaege_laegevagt,
        oejenlaege,
        oere_naese_halslaege,
        anaestesiologi_praksis,
        roentgen_kbh,
        dermato_venerologi_praksis,
        roentgen,
        reumatologi_fysiurgi,
        gynaekologi_obstetrik_praksis,
        intern_medicin_praksis,
        kirurgi_praksis,
        klinisk_kemi,
        neuromedicin,
        ortopaedisk_kirurgi_praksis,
        
        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("patologi ")]
        patologi,
        plastkirurgi,
        psykiatri_praksis,
        paediatri,
        boernepsykiatri,
        tropemedicin,
        tandlaege,
        fysioterapi,
        kiropraktor,
        briller,
        fodterapi,
        fodbehandlking,
        med_laboratorier,
        omegnslaboratorier,
        psykolog,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum ObjectCodeType {
        
        /// <remarks/>
        tekstfil,
        
        /// <remarks/>
        billede,
        
        /// <remarks/>
        program,
        
        /// <remarks/>
        vektor_grafik,
        
        /// <remarks/>
        biosignaler,
        
        /// <remarks/>
        multimedie,
        
        /// <remarks/>
        proprietaert_indhold,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum ObjectExtensionCodeType {
        
        /// <remarks/>
        pcx,
        
        /// <remarks/>
        tiff,
        
        /// <remarks/>
        jpeg,
        
        /// <remarks/>
        gif,
        
        /// <remarks/>
        bmp,
        
        /// <remarks/>
        png,
        
        /// <remarks/>
        mpg,
        
        /// <remarks/>
        dcm,
        
        /// <remarks/>
        scp,
        
        /// <remarks/>
        txt,
        
        /// <remarks/>
        rtf,
        
        /// <remarks/>
        doc,
        
        /// <remarks/>
        xls,
        
        /// <remarks/>
        wpd,
        
        /// <remarks/>
        exe,
        
        /// <remarks/>
        pdf,
        
        /// <remarks/>
        wav,
        
        /// <remarks/>
        avi,
        
        /// <remarks/>
        mid,
        
        /// <remarks/>
        rmi,
        
        /// <remarks/>
        com,
        
        /// <remarks/>
        zip,
        
        /// <remarks/>
        bin,
        
        /// <remarks/>
        inh,

        /// <remarks/>
        plo,
        
        /// <remarks/>
        fnx,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.18020")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public enum RelationCodeType {
        
        /// <remarks/>
        uspec_paaroerende,
        
        /// <remarks/>
        mor,
        
        /// <remarks/>
        far,
        
        /// <remarks/>
        barn,
    }
}

#pragma warning restore 1591
