// Schema types that the MedCom message classes of this namespace name but whose generated
// definitions were missing; written from their uses, with only the members that callers read.
namespace PrireRel.MedCom.DL.BinaryLetter {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class BinaryLetterType {
        [System.Xml.Serialization.XmlElementAttribute("BinaryObject")]
        public BinaryLetterTypeBinaryObject[] BinaryObject { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class BinaryLetterTypeBinaryObject {
        public string ObjectIdentifier { get; set; }

        public ObjectExtensionCodeType ObjectExtensionCode { get; set; }

        public string Object_Base64Encoded { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class HistopathologyReportType {
    }

}
