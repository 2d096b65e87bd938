// Schema types that the MedCom message classes of this namespace name but whose generated
// definitions were missing; written from their uses, with only the members that callers read.
namespace PrireRel.MedCom.DL.BinaryLetter {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class BinaryLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2012/03/28/")]
    public partial class HistopathologyReportType {
    }

}
