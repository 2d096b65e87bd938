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
        /// <summary>
        /// With DataType "date", XmlSerializer writes only the calendar day in yyyy-MM-dd form and
        /// drops the time of day. Date is a value type, so an unset one is still written, as the
        /// day of DateTime.MinValue.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date { get; set; }

        /// <summary>
        /// The time of day travels separately as a plain string; nothing here checks its format,
        /// and a null Time leaves the element out.
        /// </summary>
        public string Time { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class EnvelopeType {
        /// <summary>
        /// Sent and the other members carry no element attributes, so each is written as an element
        /// named after the property; a null reference leaves it out.
        /// </summary>
        public DateTimeType Sent { get; set; }

        public string Identifier { get; set; }

        public AcknowledgementCodeType AcknowledgementCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class FormattedTextType {
        /// <summary>
        /// XmlText gathers the element's character data into Text, while its formatted children go
        /// to Items, so text pieces and children are held in two separate arrays.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }

        /// <summary>
        /// All six element names map to the same SimpleFormattedText type, so the type alone cannot
        /// tell them apart. XmlChoiceIdentifier makes ItemsElementName[i] name Items[i], so
        /// Items[0] with ItemsElementName[0] = Italic is written as an Italic element. The two
        /// arrays must line up index by index.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Bold", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlElementAttribute("Italic", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlElementAttribute("Underline", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlElementAttribute("FixedFont", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlElementAttribute("Center", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlElementAttribute("Right", typeof(SimpleFormattedText))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")]
        public object[] Items { get; set; }

        /// <summary>
        /// XmlIgnore keeps this array out of the XML; it only records, for each Items entry, which
        /// element name was read or is to be written.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("ItemsElementName")]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemsChoiceType[] ItemsElementName { get; set; }
    }

    /// <summary>
    /// The member names must match the element names on Items exactly, as the choice identifier is
    /// resolved by name; IncludeInSchema false keeps this helper enum out of a generated schema.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IncludeInSchema=false)]
    public enum ItemsChoiceType {
        Bold,
        Italic,
        Underline,
        FixedFont,
        Center,
        Right,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class SimpleFormattedText {
        /// <summary>
        /// Holds only character data and no further elements, so formatting does not nest: a Bold
        /// element holds plain text.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class FullQualifiedDiagnoseOrTreatmentType {
        /// <summary>
        /// Differs from QualifiedDiagnoseOrTreatmentType below by carrying the diagnosis date and
        /// time besides code and text.
        /// </summary>
        public DateTimeType DiagnoseDateTime { get; set; }

        public string DiagnoseCode { get; set; }

        public string DiagnoseText { get; set; }
    }

    /// <summary>
    /// With no XmlEnum attributes, each member is written under its own name, such as ydernummer;
    /// reading any other text for it fails with an exception.
    /// </summary>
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
        /// <summary>
        /// The two choices differ in CLR type, so no choice identifier is needed: a bool entry is
        /// written as InterpretationNeedsIndicator and a string entry as LanguageCode.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("InterpretationNeedsIndicator", typeof(bool))]
        [System.Xml.Serialization.XmlElementAttribute("LanguageCode", typeof(string))]
        public object[] Items { get; set; }
    }

    /// <summary>
    /// CprIdentifier and NonValidCprIdentifier are aliases holding the values of
    /// CivilRegistrationNumber (1) and AlternativeIdentifier (0), so either name compares equal to
    /// its partner; XmlIgnore leaves the aliases out of the XML mapping.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/", IncludeInSchema=false)]
    public enum ItemChoiceType {
        AlternativeIdentifier,
        CivilRegistrationNumber,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        CprIdentifier = CivilRegistrationNumber,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        NonValidCprIdentifier = AlternativeIdentifier,
    }

    /// <summary>
    /// Members are written verbatim, underscores included, as in registreret_partner.
    /// </summary>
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
        public string Identifier { get; set; }

        /// <summary>
        /// IdentifierCode is a value type and is always written, so if it is never set it is
        /// written as sygehusafdelingsnummer, the first member with value 0.
        /// </summary>
        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class PregnancyInvestigationType {
        public DateTimeType ClinicalInfoDate { get; set; }

        /// <summary>
        /// An XmlElement name on an array writes each entry as its own
        /// InvestigationAndTreatmentDiagnoses element with no wrapping element; a null array writes
        /// none.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("InvestigationAndTreatmentDiagnoses")]
        public QualifiedDiagnoseOrTreatmentType[] InvestigationAndTreatmentDiagnoses { get; set; }

        public FormattedTextType InvestigationAndTreatmentText { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class QualifiedDiagnoseOrTreatmentType {
        public string DiagnoseCode { get; set; }

        public string DiagnoseText { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class ReceiverType {
        /// <summary>
        /// ReceiverType and SenderType have the same four members. As in PractitionerType, an
        /// IdentifierCode that is never set is written as sygehusafdelingsnummer.
        /// </summary>
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    /// <summary>
    /// uspec_paaroerende is the first member, so it is what an unset value of this type is written
    /// as.
    /// </summary>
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
        /// <summary>
        /// Each number is optional; a null one leaves its element out.
        /// </summary>
        public string MobileSubscriberIdentifier { get; set; }

        public string PrivateSubscriberIdentifier { get; set; }

        public string WorkSubscriberIdentifier { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/medcom.dk/xml/schemas/2011/02/17/")]
    public partial class WeeksDaysDurationType {
        /// <summary>
        /// Value types are always written, so a new instance gives Weeks and Days as 0.
        /// </summary>
        public int Weeks { get; set; }

        public int Days { get; set; }
    }

}
