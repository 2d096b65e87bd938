namespace PrireRel.General.MedCom.XML.ClinicalEmail
{
    using System;
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;

    [SerializableAttribute()]
    [GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IncludeInSchema = false)]
    public enum ItemChoiceType
    {

        AlternativeIdentifier,

        CivilRegistrationNumber,

        [XmlIgnoreAttribute()]
        MedCPRId = CivilRegistrationNumber,

        [XmlIgnoreAttribute()]
        MedCPRID = AlternativeIdentifier,
    }
}
