namespace PrireRel.General.MedCom.XML.ClinicalEmail
{
    using System;
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;

    [SerializableAttribute()]
    [GeneratedCodeAttribute("xsd", "2.0.50727.42")]
    [XmlTypeAttribute(Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [XmlRootAttribute("IdentifierCode", Namespace = "http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/", IsNullable = false)]
    public enum IdentifierCodeType
    {

        sygehusafdelingsnummer,

        ydernummer,

        lokationsnummer,

        kommunenummer,

        amt,

        sorkode,

        [XmlIgnoreAttribute()]
        Item1 = ydernummer,
    }
}
