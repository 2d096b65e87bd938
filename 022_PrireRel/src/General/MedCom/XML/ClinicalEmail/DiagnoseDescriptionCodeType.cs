namespace PrireRel.General.MedCom.XML.ClinicalEmail
{
    using System;
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;

    [SerializableAttribute()]
    [GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public enum DiagnoseDescriptionCodeType
    {

        uspec_diagnose,

        henv_diagnose,

        bidiagnose,

        tillaegsdiagnose,

        aktionsdiagnose,

        midlertidig_diagnose,

        forloebsdiagnose,

        operation,

        roentgenundersoegelse,
    }
}
