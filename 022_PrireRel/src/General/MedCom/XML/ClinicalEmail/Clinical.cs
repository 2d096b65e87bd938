namespace PrireRel.General.MedCom.XML.ClinicalEmail
{
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum LaboratoryRequestTypeRequestsRequestedAnalysisResultPriority
    {
        straks,
        fremskyndet,
        rutine,
        telefonsvar,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("MedicalSpecialityCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum MedicalSpecialityCodeType
    {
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
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("ObjectCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum ObjectCodeType
    {
        tekstfil,
        billede,
        program,
        vektor_grafik,
        biosignaler,
        multimedie,
        proprietaert_indhold,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Other = proprietaert_indhold,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("ObjectExtensionCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum ObjectExtensionCodeType
    {
        pcx,
        tiff,
        jpeg,
        gif,
        bmp,
        png,
        mpg,
        dcm,
        scp,
        txt,
        rtf,
        doc,
        xls,
        wpd,
        exe,
        pdf,
        wav,
        avi,
        mid,
        rmi,
        com,
        zip,
        bin,
        inh,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        PdfJournal = pdf,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum PathologyAnalysisCodeTypeType
    {
        PA1,
        PA2,
        PA3,
        PA4,
        PA5,
        PA6,
        PA7,
        PA8,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum PayerTypeIdentifierCode
    {
        amt,
        lokationsnummer,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("PayersTypeCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum PayersTypeCodeType
    {
        sygesikring_gruppe_1,
        sygesikring_gruppe_2,
        rekvirent,
        anden,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("RelationCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum RelationCodeType
    {
        uspec_paaroerende,
        mor,
        far,
        barn,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum SamplingDateTimeType
    {
        faktisk,
        oensket,
        [System.Xml.Serialization.XmlEnumAttribute("")]
        Item,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum SamplingLocationCode
    {
        rekvirenten,
        laboratoriet,
        laboratoriet_eksternt,
        patienten,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum StatusCodeType
    {
        nytbrev,
        rettetbrev,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item0 = nytbrev,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlRootAttribute("TelephoneCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum TelephoneCodeType
    {
        privat,
        arbejde,
        mobil,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum TypeCodeType
    {
        XDIS01,
        XDIS02,
        XDIS03,
        XDIS05,
        XDIS13,
        XDIS91,
        XDIS14,
        XDIS17,
        XDIS20,
        XDIS19,
        XREF01,
        XREF02,
        XRPT01,
        XRPT02,
        XRPT03,
        XRPT04,
        XPRE01,
        XPRE60,
        XCONTRL,
        XREQ01,
        XREQ02,
        XREQ03,
        XREQ04,
        XDAO01,
        XBIN01,
        XLA121,
        XLA125,
        XLA141,
        XLA145,
        XLA165,
        XLA201,
        XLA205,
        XLA211,
        XLA215,
        XI0001,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item5 = XDIS91,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum VersionCodeType
    {
        XA0135Z,
        XD0133L,
        XD0233L,
        XD0333L,
        XD0533L,
        XD1333L,
        XD9133L,
        XD9134L,
        XD1431C,
        XD1730C,
        XD2030C,
        XD1930C,
        XH0130R,
        XH0230R,
        XR0130K,
        XR0230M,
        XR0330P,
        XR0430P,
        XLMS015,
        XLMS016,
        XR6031W,
        XC0130Q,
        XC0230Q,
        XC0330Q,
        XQ0131K,
        XQ0230M,
        XQ0330P,
        XQ0430M,
        XB0130X,
        XLA1211203A,
        XLA1251001A,
        XLA1411203A,
        XLA1451001A,
        XLA1651001A,
        XLA2011001A,
        XLA2051001A,
        XLA2111001A,
        XLA2151001A,
        XI0001D,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item7 = XD9134L,
    }
}
