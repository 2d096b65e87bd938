/*
 * Holds the data of one message dispatch as an XML record in the urn:oio:dkal:1.0.0 namespace.
 * Each element is backed by a public double-underscore field and mirrored by an XmlIgnore
 * property, so XmlSerializer works only on the fields. Five members (state name, send time,
 * message type name, reply type name and deadline date) also carry a ...Specified flag that
 * decides whether their element is written. The property setters raise that flag, but assigning
 * the raw field does not. Reference-typed members are omitted while null. The constructor seeds
 * both DateTime fields with the current local time, but it raises no flag, so those defaults stay
 * out of the output.
 */
using System;
using System.ComponentModel;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities
{
    /// <summary>
    /// XmlRoot gives the element name Afsendelse, used when an instance is the document root, which
    /// differs from the schema type name AfsendelseType.
    /// </summary>
    [Serializable()]
    [XmlType(Namespace = "urn:oio:dkal:1.0.0", TypeName = "AfsendelseType")]
    [XmlRoot(Namespace = "urn:oio:dkal:1.0.0", IsNullable = false, ElementName = "Afsendelse")]
    [EditorBrowsable(EditorBrowsableState.Advanced)]
    public class AfsendelseType
    {
        /// <summary>
        /// The schema types this as anyURI, but it is held as a plain string and the property does
        /// no format check, so any text can be stored, or null to omit the element.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "anyURI", IsNullable = false, ElementName = "AfsendelseURLreference", Namespace = "urn:oio:dkal:1.0.0")]
        public string __AfsendelseURLreference;

        [XmlIgnore()]
        public string AfsendelseURLreference
        {
            get { return __AfsendelseURLreference; }
            set { __AfsendelseURLreference = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "MeddelelseIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseIdentifikator;

        [XmlIgnore()]
        public string MeddelelseIdentifikator
        {
            get { return __MeddelelseIdentifikator; }
            set { __MeddelelseIdentifikator = value; }
        }

        /// <summary>
        /// Assigning through the AfsendelseTilstandNavn property also raises
        /// __AfsendelseTilstandNavnSpecified. Writing this field directly does not, and the value
        /// is then not serialized.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "AfsendelseTilstandNavn", Namespace = "urn:oio:dkal:1.0.0")]
        public AfsendelseTilstandNavnType __AfsendelseTilstandNavn;

        [XmlIgnore()]
        public AfsendelseTilstandNavnType AfsendelseTilstandNavn
        {
            get { return __AfsendelseTilstandNavn; }
            set { __AfsendelseTilstandNavn = value; __AfsendelseTilstandNavnSpecified = true; }
        }

        /// <summary>
        /// XmlSerializer writes AfsendelseTilstandNavn only while this is true and sets it to true
        /// when it reads the element, so clearing it hides the value from output without changing
        /// the field.
        /// </summary>
        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __AfsendelseTilstandNavnSpecified;

        /// <summary>
        /// This is written with date and time of day, and the offset follows the DateTime's Kind,
        /// which is Local both for the constructor default and for values stored through the Utc
        /// property.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "dateTime", IsNullable = false, ElementName = "AfsendelseDatoTid", Namespace = "urn:oio:dkal:1.0.0")]
        public DateTime __AfsendelseDatoTid;

        [XmlIgnore()]
        public DateTime AfsendelseDatoTid
        {
            get { return __AfsendelseDatoTid; }
            set { __AfsendelseDatoTid = value; __AfsendelseDatoTidSpecified = true; }
        }

        /// <summary>
        /// This is a UTC view over the same field: the getter converts the stored value to UTC, and
        /// the setter converts to local time before storing, so the field keeps local time. In a
        /// zone at UTC+1, setting 10:00 UTC stores 11:00 local, and reading back gives 10:00 UTC.
        /// </summary>
        [XmlIgnore()]
        public DateTime AfsendelseDatoTidUtc
        {
            get { return __AfsendelseDatoTid.ToUniversalTime(); }
            set { __AfsendelseDatoTid = value.ToLocalTime(); __AfsendelseDatoTidSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __AfsendelseDatoTidSpecified;

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(SlutbrugerIdentitetType), Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "AfsendelseModtager", Namespace = "urn:oio:dkal:1.0.0")]
        public SlutbrugerIdentitetType __AfsendelseModtager;

        [XmlIgnore()]
        public SlutbrugerIdentitetType AfsendelseModtager
        {
            // The getter creates an empty recipient on first read, so merely reading this property
            // makes the field non-null, and the next serialization writes an AfsendelseModtager
            // element even if no identifier was set. Assigning null makes it omitted again until
            // the next read.
            get
            {
                if (__AfsendelseModtager == null) __AfsendelseModtager = new SlutbrugerIdentitetType();
                return __AfsendelseModtager;
            }
            set { __AfsendelseModtager = value; }
        }

        /// <summary>
        /// As with the state name, set this through the property so the Specified flag follows; a
        /// value left with the flag false never reaches the output.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "MeddelelseTypeNavn", Namespace = "urn:oio:dkal:1.0.0")]
        public MeddelelseTypeNavnType __MeddelelseTypeNavn;

        [XmlIgnore()]
        public MeddelelseTypeNavnType MeddelelseTypeNavn
        {
            get { return __MeddelelseTypeNavn; }
            set { __MeddelelseTypeNavn = value; __MeddelelseTypeNavnSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __MeddelelseTypeNavnSpecified;

        /// <summary>
        /// The schema type is nonNegativeInteger, but the value is kept as a string, so the caller
        /// must supply the digits; nothing here parses or checks them.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "MeddelelseIndholdstypeIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseIndholdstypeIdentifikator;

        [XmlIgnore()]
        public string MeddelelseIndholdstypeIdentifikator
        {
            get { return __MeddelelseIndholdstypeIdentifikator; }
            set { __MeddelelseIndholdstypeIdentifikator = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "IndholdStoerrelseMaal", Namespace = "urn:oio:dkal:1.0.0")]
        public string __IndholdStoerrelseMaal;

        [XmlIgnore()]
        public string IndholdStoerrelseMaal
        {
            get { return __IndholdStoerrelseMaal; }
            set { __IndholdStoerrelseMaal = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "MeddelelseServicebeskedTekst", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseServicebeskedTekst;

        [XmlIgnore()]
        public string MeddelelseServicebeskedTekst
        {
            get { return __MeddelelseServicebeskedTekst; }
            set { __MeddelelseServicebeskedTekst = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "MeddelelseTitelTekst", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseTitelTekst;

        [XmlIgnore()]
        public string MeddelelseTitelTekst
        {
            get { return __MeddelelseTitelTekst; }
            set { __MeddelelseTitelTekst = value; }
        }

        /// <summary>
        /// The bytes are written as base64 text. The property stores the caller's array reference
        /// as is, so changing that array later changes what is serialized.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(DataType = "base64Binary", Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "MeddelelseIndholdData", Namespace = "urn:oio:dkal:1.0.0")]
        public byte[] __MeddelelseIndholdData;

        [XmlIgnore()]
        public byte[] MeddelelseIndholdData
        {
            get { return __MeddelelseIndholdData; }
            set { __MeddelelseIndholdData = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "anyURI", IsNullable = false, ElementName = "MeddelelseIndholdURLreference", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseIndholdURLreference;

        [XmlIgnore()]
        public string MeddelelseIndholdURLreference
        {
            get { return __MeddelelseIndholdURLreference; }
            set { __MeddelelseIndholdURLreference = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "FilformatNavn", Namespace = "urn:oio:dkal:1.0.0")]
        public string __FilformatNavn;

        [XmlIgnore()]
        public string FilformatNavn
        {
            get { return __FilformatNavn; }
            set { __FilformatNavn = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "MeddelelseSvarTypeNavn", Namespace = "urn:oio:dkal:1.0.0")]
        public MeddelelseSvarTypeNavnType __MeddelelseSvarTypeNavn;

        [XmlIgnore()]
        public MeddelelseSvarTypeNavnType MeddelelseSvarTypeNavn
        {
            get { return __MeddelelseSvarTypeNavn; }
            set { __MeddelelseSvarTypeNavn = value; __MeddelelseSvarTypeNavnSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __MeddelelseSvarTypeNavnSpecified;

        /// <summary>
        /// The reply mailbox and reply subject identifiers are independent strings; nothing in this
        /// class requires them to accompany MeddelelseSvarTypeNavn.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "MeddelelseSvarPostkasseIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseSvarPostkasseIdentifikator;

        [XmlIgnore()]
        public string MeddelelseSvarPostkasseIdentifikator
        {
            get { return __MeddelelseSvarPostkasseIdentifikator; }
            set { __MeddelelseSvarPostkasseIdentifikator = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "MeddelelseSvarEmneIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseSvarEmneIdentifikator;

        [XmlIgnore()]
        public string MeddelelseSvarEmneIdentifikator
        {
            get { return __MeddelelseSvarEmneIdentifikator; }
            set { __MeddelelseSvarEmneIdentifikator = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "anyURI", IsNullable = false, ElementName = "MeddelelseTraadIdentifikator", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseTraadIdentifikator;

        [XmlIgnore()]
        public string MeddelelseTraadIdentifikator
        {
            get { return __MeddelelseTraadIdentifikator; }
            set { __MeddelelseTraadIdentifikator = value; }
        }

        /// <summary>
        /// DataType date writes only the date part, so any time of day held here is dropped on
        /// serialization and comes back as midnight after a round trip.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "date", IsNullable = false, ElementName = "MeddelelseTidsfristDato", Namespace = "urn:oio:dkal:1.0.0")]
        public DateTime __MeddelelseTidsfristDato;

        [XmlIgnore()]
        public DateTime MeddelelseTidsfristDato
        {
            get { return __MeddelelseTidsfristDato; }
            set { __MeddelelseTidsfristDato = value; __MeddelelseTidsfristDatoSpecified = true; }
        }

        /// <summary>
        /// This uses the same local/UTC conversion as AfsendelseDatoTidUtc, but because only the
        /// date is written, a conversion across midnight changes the serialized day. At UTC+1,
        /// 23:30 UTC stores 00:30 local on the next day, and that next date is what gets written.
        /// </summary>
        [XmlIgnore()]
        public DateTime MeddelelseTidsfristDatoUtc
        {
            get { return __MeddelelseTidsfristDato.ToUniversalTime(); }
            set { __MeddelelseTidsfristDato = value.ToLocalTime(); __MeddelelseTidsfristDatoSpecified = true; }
        }

        [XmlIgnore()]
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public bool __MeddelelseTidsfristDatoSpecified;

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "string", IsNullable = false, ElementName = "MeddelelseTidsfristTekst", Namespace = "urn:oio:dkal:1.0.0")]
        public string __MeddelelseTidsfristTekst;

        [XmlIgnore()]
        public string MeddelelseTidsfristTekst
        {
            get { return __MeddelelseTidsfristTekst; }
            set { __MeddelelseTidsfristTekst = value; }
        }

        /// <summary>
        /// Unlike AfsendelseModtager, this field and VedhaeftningSamling have no lazy getter, so
        /// they stay null and are omitted until a value is assigned.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(MeddelelseFESDmetadataType), Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "MeddelelseFESDmetadata", Namespace = "urn:oio:dkal:1.0.0")]
        public MeddelelseFESDmetadataType __MeddelelseFESDmetadata;

        [XmlIgnore()]
        public MeddelelseFESDmetadataType MeddelelseFESDmetadata
        {
            get { return __MeddelelseFESDmetadata; }
            set { __MeddelelseFESDmetadata = value; }
        }

        /// <summary>
        /// This holds the attachment count as a string; nothing here derives it from
        /// VedhaeftningSamling, so the caller must keep the two in step.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Form = XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", IsNullable = false, ElementName = "VedhaeftningSamlingKvantitet", Namespace = "urn:oio:dkal:1.0.0")]
        public string __VedhaeftningSamlingKvantitet;

        [XmlIgnore()]
        public string VedhaeftningSamlingKvantitet
        {
            get { return __VedhaeftningSamlingKvantitet; }
            set { __VedhaeftningSamlingKvantitet = value; }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        [XmlElement(Type = typeof(VedhaeftningSamlingType), Form = XmlSchemaForm.Qualified, IsNullable = false, ElementName = "VedhaeftningSamling", Namespace = "urn:oio:dkal:1.0.0")]
        public VedhaeftningSamlingType __VedhaeftningSamling;

        [XmlIgnore()]
        public VedhaeftningSamlingType VedhaeftningSamling
        {
            get { return __VedhaeftningSamling; }
            set { __VedhaeftningSamling = value; }
        }

        /// <summary>
        /// Seeding both DateTime fields with DateTime.Now (Kind Local) makes the properties read as
        /// the creation time rather than DateTime.MinValue. The Specified flags stay false, so
        /// neither default is serialized unless a setter is called later.
        /// </summary>
        public AfsendelseType()
        {
            __AfsendelseDatoTid = DateTime.Now;
            __MeddelelseTidsfristDato = DateTime.Now;
        }
    }
}
