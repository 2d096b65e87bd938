// Schema types that the MedCom message classes of this namespace name but whose generated
// definitions were missing; written from their uses, with only the members that callers read.
namespace PrireRel.General.MedCom.XML.ClinicalEmail {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class AnalysisType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class BreakableText {
        /// <summary>
        /// XmlText maps the element's character content, not a child element, to this array. Each
        /// text node read becomes one entry, and on writing the entries are output back to back
        /// with no separator.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class DateTimeType {
        /// <summary>
        /// The "date" data type writes only the calendar day (yyyy-MM-dd) and drops any time of day
        /// in the DateTime. The time travels separately in Time.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date { get; set; }

        /// <summary>
        /// Time is a plain string, written and read as it stands with no format check.
        /// </summary>
        public string Time { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class EnvelopeType {
        /// <summary>
        /// Because Sent reuses DateTimeType, its date and time come as two separate child elements.
        /// </summary>
        public DateTimeType Sent { get; set; }

        public string Identifier { get; set; }

        public AcknowledgementCodeType AcknowledgementCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryAnalysisFileType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class LaboratoryRequestType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class Reference {
        /// <summary>
        /// XmlSerializer writes members in declaration order, so RefDescription comes before the
        /// SUP, URL or BIN element. That element is picked by the runtime type of Item: bool gives
        /// SUP, string gives URL and ReferenceBIN gives BIN.
        /// </summary>
        public string RefDescription { get; set; }

        /// <summary>
        /// The referred thing: a supplementary-mail flag (SUP), a link (URL) or a binary object (BIN).
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("SUP", typeof(bool))]
        [System.Xml.Serialization.XmlElementAttribute("URL", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("BIN", typeof(ReferenceBIN))]
        public object Item { get; set; }
    }

    // The clinical e-mail (XDIS91) of this schema, which the Emessage of this namespace holds.

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ClinicalEmailType {
        /// <summary>
        /// Elements come out in this declaration order: Letter, Sender, Receiver, Patient and
        /// AdditionalInformation, then the repeated ClinicalInformation and Reference elements. A
        /// null member is left out of the output.
        /// </summary>
        public ClinicalEmailLetterType Letter { get; set; }

        public SenderNoContactType Sender { get; set; }

        public ReceiverType Receiver { get; set; }

        public PatientType Patient { get; set; }

        public ClinicalEmailTypeAdditionalInformation AdditionalInformation { get; set; }

        /// <summary>
        /// XmlElement on an array writes each entry as a sibling ClinicalInformation element with
        /// no wrapping element. A null array writes none.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("ClinicalInformation")]
        public ClinicalInformationNotSignedType[] ClinicalInformation { get; set; }

        /// <summary>
        /// As with ClinicalInformation, each Reference is a bare repeated element, and a null array
        /// leaves all of them out.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Reference")]
        public Reference[] Reference { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ClinicalEmailLetterType {
        public string Identifier { get; set; }

        public VersionCodeType VersionCode { get; set; }

        public string StatisticalCode { get; set; }

        /// <summary>
        /// Authorisation splits into a date part and a time string, like Sent in the envelope.
        /// </summary>
        public DateTimeType Authorisation { get; set; }

        public TypeCodeType TypeCode { get; set; }

        public StatusCodeType StatusCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class SenderNoContactType {
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ReceiverType {
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class PatientType {
        /// <summary>
        /// Both choices are strings, so the type of Item cannot pick the element name.
        /// XmlChoiceIdentifier makes the serializer take the name, AlternativeIdentifier or
        /// CivilRegistrationNumber, from ItemElementName instead.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("AlternativeIdentifier", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("CivilRegistrationNumber", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")]
        public string Item { get; set; }

        /// <summary>
        /// XmlIgnore keeps the selector itself out of the XML. It must be set together with Item
        /// before writing, and reading fills it from the element name that was found.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemChoiceType ItemElementName { get; set; }

        public string PersonSurnameName { get; set; }

        public string PersonGivenName { get; set; }

        public string StreetName { get; set; }

        public string PostCodeIdentifier { get; set; }

        public EpisodeOfCareStatusCode01Type EpisodeOfCareStatusCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ClinicalEmailTypeAdditionalInformation {
        public ClinicalEmailTypeAdditionalInformationPriority Priority { get; set; }

        /// <summary>
        /// XmlSerializer's Specified pattern applies here: Priority is written only while
        /// PrioritySpecified is true. On reading, PrioritySpecified becomes true only when a
        /// Priority element was present.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrioritySpecified { get; set; }

        public string Subject { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ClinicalInformationNotSignedType))]
    public partial class ClinicalInformationType {
        /// <summary>
        /// Text01 is inherited by ClinicalInformationNotSignedType, the type that the
        /// ClinicalInformation array holds. The XmlInclude on this class makes the serializer
        /// accept that derived type wherever the base is expected.
        /// </summary>
        public string Text01 { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ClinicalInformationNotSignedType : ClinicalInformationType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2006/07/01/")]
    public partial class ReferenceBIN {
        public string ObjectIdentifier { get; set; }

        public ObjectCodeType ObjectCode { get; set; }

        public ObjectExtensionCodeType ObjectExtensionCode { get; set; }

        /// <summary>
        /// The size is kept as text, so no numeric check or conversion happens when it is read or
        /// written.
        /// </summary>
        public string OriginalObjectSize { get; set; }
    }

}
