// Schema types that the MedCom message classes of this namespace name but whose generated
// definitions were missing; written from their uses, with only the members that callers read.
namespace PrireRel.MedCom.DL.HospitalReferral {

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum AnalysisCodeTypeType {
        /// <summary>
        /// Each member's name is its wire text, since none carries an XmlEnum override. A property
        /// of this type that is never set holds iupac, the member numbered 0.
        /// </summary>
        iupac,
        mds,
        lokal,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class AnalysisMDSNameType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class AnswerTo {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class BookingConfirmationLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class BreakableText {
        /// <summary>
        /// XmlText on a string array gathers the element's text content into the array. When
        /// written, the entries are emitted one after another with nothing between them, so any
        /// separator must already be inside the strings.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class CCReceiverType {
        /// <summary>
        /// Kept as text, so leading zeros survive, and nothing here checks its length or digits.
        /// </summary>
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        /// <summary>
        /// As a value type this cannot be absent. An unset one holds 0, which is
        /// sygehusafdelingsnummer, and is serialized under that name, so the caller must set it
        /// whenever another kind of identifier is meant.
        /// </summary>
        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    /// <summary>
    /// An unset property of this type reads as proeve_modtaget, the first member. When reading, the
    /// serializer rejects text that matches none of the four names.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum CervixcytologyReportTypeLaboratoryResultsGeneralResultInformationResultStatusCode {
        proeve_modtaget,
        svar_midlertidigt,
        svar_endeligt,
        svar_rettet,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class ClinicalEmailLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class CollectorType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class DateTimeType {
        /// <summary>
        /// DataType "date" makes the serializer write only the calendar date of this DateTime, so
        /// any time of day held in it is dropped on output; the time travels separately in Time.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date { get; set; }

        /// <summary>
        /// Plain text that is neither parsed nor checked here, so its format is whatever the caller
        /// puts in.
        /// </summary>
        public string Time { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class DateTimeWithSecType {
        /// <summary>
        /// Same date-only rule as in DateTimeType. This is a distinct class of the same shape, so a
        /// value of one cannot be assigned to the other without copying Date and Time across.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime Date { get; set; }

        public string Time { get; set; }
    }

    /// <summary>
    /// An unset property of this type holds SKSdiagnosekode, the member numbered 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum DiagnoseTypeCodeType {
        SKSdiagnosekode,
        uspecificeretkode,
        ICPCkode,
    }

    /// <summary>
    /// The three EpisodeOfCareStatusCode enums declare the same five members in the same order, so
    /// a cast by number keeps the meaning:
    /// (EpisodeOfCareStatusCode02Type)EpisodeOfCareStatusCode01Type.doed is doed, value 3 in both.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum EpisodeOfCareStatusCode01Type {
        inaktiv,
        indlagt,
        ambulant,
        doed,
        ambulant_roentgen,
        /// <summary>
        /// Item0 is an alias of inaktiv with the same value 0. XmlIgnore leaves it out of the
        /// serializer's mapping, so a value set through Item0 is written as inaktiv.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item0 = inaktiv,
    }

    /// <summary>
    /// Unlike EpisodeOfCareStatusCode01Type, this enum has no Item0 alias, so code that names Item0
    /// must use the 01 type.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum EpisodeOfCareStatusCode02Type {
        inaktiv,
        indlagt,
        ambulant,
        doed,
        ambulant_roentgen,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum EpisodeOfCareStatusCode03Type {
        inaktiv,
        indlagt,
        ambulant,
        doed,
        ambulant_roentgen,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class FamilyDoctorType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class FormattedTextType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string[] Text { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class FullQualifiedDiagnoseOrTreatmentType {
    }

    /// <summary>
    /// Every sender and receiver class in this file uses this enum for its IdentifierCode, so an
    /// unset code in any of them is written as sygehusafdelingsnummer (0).
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum IdentifierCodeType {
        sygehusafdelingsnummer,
        ydernummer,
        lokationsnummer,
        kommunenummer,
        amt,
        sorkode,
        /// <summary>
        /// Item1 shares value 1 with ydernummer, the second member counting from 0, and the
        /// serializer ignores it, so it is written as ydernummer. Reordering the members above
        /// would change which code Item1 means without any compile error.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item1 = ydernummer,
    }

    /// <summary>
    /// IncludeInSchema=false keeps this enum out of schemas exported from these types. The
    /// serializer still maps its members by name.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType1 {
        AlternativeIdentifier,
        CivilRegistrationNumber,
        /// <summary>
        /// The serializer ignores both aliases. MedCPRId has value 1 and is written as
        /// CivilRegistrationNumber, while MedCPRID has value 0 and is written as
        /// AlternativeIdentifier, so these two spellings, which differ only in case, stand for
        /// different members.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        MedCPRId = CivilRegistrationNumber,
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        MedCPRID = AlternativeIdentifier,
    }

    /// <summary>
    /// Same two members in the same order as ItemChoiceType1, ItemChoiceType6 and ItemChoiceType9,
    /// but without aliases. Being distinct types, they convert to one another only through a cast.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType10 {
        AlternativeIdentifier,
        CivilRegistrationNumber,
    }

    /// <summary>
    /// Here CivilRegistrationNumber is numbered 0, not 1 as in the AlternativeIdentifier enums
    /// above, so a cast by number between those enums and this one switches the meaning.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType15 {
        CivilRegistrationNumber,
        SENumber,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType16 {
        /// <summary>
        /// The text before the last colon is a namespace and the part after it a local name. The
        /// serializer reads this form as a qualified name from a namespace other than this type's
        /// own.
        /// </summary>
        [System.Xml.Serialization.XmlEnumAttribute("http://rep.oio.dk/cvr.dk/xml/schemas/2002/06/28/:CVRnumber")]
        CVRnumber,
        CivilRegistrationNumber,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType6 {
        AlternativeIdentifier,
        CivilRegistrationNumber,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IncludeInSchema=false)]
    public enum ItemChoiceType9 {
        AlternativeIdentifier,
        CivilRegistrationNumber,
    }

    /// <summary>
    /// An unset property of this type holds ikkeklassificeret, the first member. Each member's wire
    /// text is its name, except for patologi below.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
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
        /// <summary>
        /// The wire text of this member ends in a space. Enum text is matched exactly, so patologi
        /// written without the space is not read as this member.
        /// </summary>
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

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class MicrobiologyReportReceiverTypePhysician {
    }

    /// <summary>
    /// With a single member, lokal is both the default value and the only text this enum accepts
    /// when reading.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum MultiSampleMicrobiologyRequestTypeRequestsPromptQuestionCodeType {
        lokal,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfAdmissionReceiverType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class NotificationOfDischargeReceiverType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class PayerType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class RadiologyReportLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class ReceiverType {
        /// <summary>
        /// Same four members as CCReceiverType, but the classes are distinct, so a receiver can
        /// stand in for a CC receiver only by copying each member across.
        /// </summary>
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        /// <summary>
        /// Unset, this holds sygehusafdelingsnummer (0) and is written as such.
        /// </summary>
        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class Reference {
        /// <summary>
        /// Optional text; when it is null, the serializer writes no RefDescription element.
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

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class Relative2Type {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class RelativeType {
    }

    /// <summary>
    /// An unset property of this type holds faktisk, the member numbered 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum SamplingDateTimeType {
        faktisk,
        oensket,
        [System.Xml.Serialization.XmlEnumAttribute("")]
        Item,
    }

    /// <summary>
    /// An unset property of this type holds rekvirenten, the member numbered 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum SamplingLocationCode {
        rekvirenten,
        laboratoriet,
        laboratoriet_eksternt,
        patienten,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class SenderNoContactType {
        /// <summary>
        /// Same shape as SenderType and the receiver classes. An unset IdentifierCode here is
        /// written as sygehusafdelingsnummer.
        /// </summary>
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class SenderType {
        /// <summary>
        /// Kept as text, like the other identifiers of this class, so nothing here checks its
        /// digits.
        /// </summary>
        public string EANIdentifier { get; set; }

        public string Identifier { get; set; }

        public IdentifierCodeType IdentifierCode { get; set; }

        public string OrganisationName { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class SocialMedicalFollowUpAnswerLetterType {
    }

    /// <summary>
    /// The third member's name contains a non-ASCII letter, and because it has no XmlEnum override,
    /// that letter is part of the wire text exactly as written.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum SocialMedicalFollowUpRequestTypeRequestCode {
        sygedagpenge,
        refusion,
        kontanthjælp,
    }

    /// <summary>
    /// Same members as StatusCodeType, but a separate type without the Item0 alias. A value of one
    /// needs a cast to become the other, and because both start with nytbrev = 0, the cast keeps
    /// the meaning.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum StatusCodeType1 {
        nytbrev,
        rettetbrev,
    }

    /// <summary>
    /// Numeric values follow declaration order, not the order of the codes' text: XDIS91 is 5,
    /// XDIS14 is 6, and XDIS20 (8) comes before XDIS19 (9). Inserting or reordering members shifts
    /// any stored numbers, while the wire text stays the name.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum TypeCodeType {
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
        /// <summary>
        /// Item0 is the ignored alias of XDIS01, value 0, so an unset TypeCode and one set to Item0
        /// are both written as XDIS01.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item0 = XDIS01,
    }

    /// <summary>
    /// As in TypeCodeType, values count up in declaration order from XA0135Z = 0, so an unset
    /// VersionCode is written as XA0135Z.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum VersionCodeType {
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
        /// <summary>
        /// Ignored alias with value 0, so it is written as XA0135Z.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item0 = XA0135Z,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class WarningOfDischargeLetterType {
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class WarningOfDischargeSenderType {
    }

    // The discharge letter (XDIS01) and its envelope, and the enum members the child-health
    // client's letter code names: ItemN stands for the N-th value (counted from 0) and keeps that
    // value's wire text.

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/", IsNullable=false)]
    public partial class Emessage {
        /// <summary>
        /// The envelope of the root element; when it is null, the serializer writes no Envelope
        /// element.
        /// </summary>
        public EnvelopeType Envelope { get; set; }

        /// <summary>
        /// XmlElement on an array writes one DischargeLetter element per entry directly under the
        /// root, with no wrapping list element. A null or empty array writes none, and reading
        /// gathers every repeated DischargeLetter element into the array.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("DischargeLetter")]
        public DischargeLetterType[] DischargeLetter { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class EnvelopeType {
        /// <summary>
        /// Uses DateTimeType, so Date is written as a date only and Time as free text.
        /// </summary>
        public DateTimeType Sent { get; set; }

        /// <summary>
        /// Kept as text; nothing here generates it or checks it.
        /// </summary>
        public string Identifier { get; set; }

        /// <summary>
        /// Unset, this holds minuspositivkvitt (0) and is written as such.
        /// </summary>
        public AcknowledgementCodeType AcknowledgementCode { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum AcknowledgementCodeType {
        minuspositivkvitt,
        pluspositivkvitt,
        /// <summary>
        /// OptionalResponse shares value 0 with minuspositivkvitt and is ignored by the serializer,
        /// so setting it writes minuspositivkvitt.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        OptionalResponse = minuspositivkvitt,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class DischargeLetterType {
        public DischargeLetterLetterType Letter { get; set; }

        /// <summary>
        /// An unset IdentifierCode inside Sender or Receiver is written as sygehusafdelingsnummer,
        /// so both codes have to be set by whoever builds the letter.
        /// </summary>
        public SenderType Sender { get; set; }

        public ReceiverType Receiver { get; set; }

        public PatientType Patient { get; set; }

        /// <summary>
        /// Admission and Discharge use DateTimeType, so any time of day held in their Date is lost
        /// on output and must be supplied through Time.
        /// </summary>
        public DateTimeType Admission { get; set; }

        public DateTimeType Discharge { get; set; }

        /// <summary>
        /// Repeated elements as with DischargeLetter in Emessage: each entry becomes one
        /// ClinicalInformation element directly inside the letter, and a null array writes none.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("ClinicalInformation")]
        public ClinicalInformationType[] ClinicalInformation { get; set; }

        /// <summary>
        /// Each entry becomes one Reference element, and the runtime type of the entry's Item
        /// decides whether it carries SUP, URL or BIN.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("Reference")]
        public Reference[] Reference { get; set; }
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class DischargeLetterLetterType {
        public string Identifier { get; set; }

        /// <summary>
        /// As a value type this can't be left empty: unset, it holds XA0135Z, the member numbered
        /// 0, and is written that way, so callers building a letter must set the real version code.
        /// </summary>
        public VersionCodeType VersionCode { get; set; }

        public string StatisticalCode { get; set; }

        public DateTimeType Authorisation { get; set; }

        /// <summary>
        /// Unset, this holds XDIS01 (0), the same value that the Item0 alias names.
        /// </summary>
        public TypeCodeType TypeCode { get; set; }

        /// <summary>
        /// Unset, this holds nytbrev (0), the value that Item0 also names.
        /// </summary>
        public StatusCodeType StatusCode { get; set; }
    }

    /// <summary>
    /// The wire names match StatusCodeType1, but this is a separate type, and only this one has the
    /// Item0 alias.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum StatusCodeType {
        nytbrev,
        rettetbrev,
        /// <summary>
        /// Item0 is the ignored alias of nytbrev, value 0, so it is written as nytbrev.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Item0 = nytbrev,
    }

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public partial class ReferenceBIN {
        /// <summary>
        /// Kept as text, so nothing here generates it or checks its form.
        /// </summary>
        public string ObjectIdentifier { get; set; }

        public ObjectCodeType ObjectCode { get; set; }

        public ObjectExtensionCodeType ObjectExtensionCode { get; set; }

        /// <summary>
        /// The size is kept as text, so nothing here parses it or checks that it is a number.
        /// </summary>
        public string OriginalObjectSize { get; set; }
    }

    /// <summary>
    /// Unset, ObjectCode holds tekstfil, the member numbered 0.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum ObjectCodeType {
        tekstfil,
        billede,
        program,
        vektor_grafik,
        biosignaler,
        multimedie,
        proprietaert_indhold,
        /// <summary>
        /// Other is the ignored alias of proprietaert_indhold, value 6 counting from tekstfil = 0,
        /// so it is written as proprietaert_indhold.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        Other = proprietaert_indhold,
    }

    /// <summary>
    /// Unset, an extension code holds pcx (0). Each member is written by its name exactly as
    /// declared, in lower case.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://rep.oio.dk/sundcom.dk/medcom.dk/xml/schemas/2005/08/07/")]
    public enum ObjectExtensionCodeType {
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
        /// <summary>
        /// PdfJournal shares value 15 with pdf, the sixteenth member counting from pcx = 0, and is
        /// ignored by the serializer, so it is written as pdf.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        PdfJournal = pdf,
    }
}
