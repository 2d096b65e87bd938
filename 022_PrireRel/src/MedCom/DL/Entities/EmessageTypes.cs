// Schema types that the MedCom message classes of this namespace name but whose generated
// definitions were missing; written from their uses, with only the members that callers read.
namespace PrireRel.MedCom.DL.Entities {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class BirthNotificationLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class DateTimeType {
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date { get; set; }

        public string Time { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class EnvelopeType {
        public DateTimeType Sent { get; set; }

        public string Identifier { get; set; }

        public AcknowledgementCodeType AcknowledgementCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class FormattedTextType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class FullQualifiedDiagnoseOrTreatmentType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum IdentifierCodeType {
        sygehusafdelingsnummer,
        ydernummer,
        lokationsnummer,
        kommunenummer,
        amt,
        sorkode,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class InterpretationNeedsType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IncludeInSchema=false)]
    public enum ItemChoiceType {
        AlternativeIdentifier,
        CivilRegistrationNumber,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum MaritalStatusType {
        ugift,
        gift,
        fraskilt,
        enke,
        registreret_partner,
        ophaevet_partnerskab,
        laengstlevende_partner,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class PractitionerType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class PregnancyInvestigationType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class QualifiedDiagnoseOrTreatmentType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class ReceiverType {
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public enum RelationCodeType {
        uspec_paaroerende,
        mor,
        far,
        barn,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class RelativeType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class SenderType {
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class TelephoneSubscriberType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class WeeksDaysDurationType {
    }

}
