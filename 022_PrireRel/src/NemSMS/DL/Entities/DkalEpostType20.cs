/*
 * Maps the message-metadata, signature-proof, attachment, active-address and
 * message-identifier-list elements of the urn:oio:dkal:1.0.0 namespace onto classes for
 * System.Xml.Serialization.XmlSerializer. In each class the double-underscore public fields carry
 * the XML mapping and are what the serializer reads and writes. The same-named properties are
 * marked XmlIgnore and only wrap those fields for calling code. Child-object properties create an
 * empty child on first read, and date setters raise a companion Specified flag. The
 * identifier-list class forwards every list operation to a lazily created inner collection.
 */
namespace PrireRel.NemSMS.DL.Entities
{
    using System;
    using System.Xml.Serialization;
    
    
    /// <summary>
    /// Metadata of one message: identifier, sender, send time, thread identifier, mailbox metadata
    /// and FESD metadata, each mapped to a qualified child element.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="EpostMeddelelseMetadataType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("EpostMeddelelseMetadata", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class EpostMeddelelseMetadataType {
        
        /// <summary>
        /// Because IsNullable is false, XmlSerializer leaves this element out when the string is
        /// null; an empty string still produces an empty element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseIdentifikator;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseAfsender", Type=typeof(SlutbrugerIdentitetType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public SlutbrugerIdentitetType __MeddelelseAfsender;
        
        /// <summary>
        /// Holds local time as seeded by the constructor; the element is written only while
        /// __AfsendelseDatoTidSpecified is true.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="AfsendelseDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.DateTime __AfsendelseDatoTid;
        
        /// <summary>
        /// XmlSerializer pairs a bool named after a member plus "Specified" with that member: false
        /// suppresses the element on write, and on read the serializer sets it true when the
        /// element was present. It is ignored itself, so it never becomes an element.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __AfsendelseDatoTidSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseTraadIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="anyURI", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseTraadIdentifikator;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="PostkasseMetadata", Type=typeof(PostkasseMetadataType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public PostkasseMetadataType __PostkasseMetadata;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseFESDmetadata", Type=typeof(MeddelelseFESDmetadataType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public MeddelelseFESDmetadataType __MeddelelseFESDmetadata;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MeddelelseIdentifikator {
            get {
                return this.__MeddelelseIdentifikator;
            }
            set {
                this.__MeddelelseIdentifikator = value;
            }
        }
        
        /// <summary>
        /// Reading this property on a fresh object creates and stores an empty
        /// SlutbrugerIdentitetType, so a later serialization writes a MeddelelseAfsender element
        /// even though no value was ever assigned; assigning null removes it again.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public SlutbrugerIdentitetType MeddelelseAfsender {
            get {
                if ((this.__MeddelelseAfsender == null))
                    this.__MeddelelseAfsender = new SlutbrugerIdentitetType();
                return this.__MeddelelseAfsender;
            }
            set {
                this.__MeddelelseAfsender = value;
            }
        }
        
        /// <summary>
        /// The setter always raises the Specified flag, so assigning any value, even the
        /// constructor's default, makes the element appear; writing the field directly does not
        /// raise it.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime AfsendelseDatoTid {
            get {
                return this.__AfsendelseDatoTid;
            }
            set {
                this.__AfsendelseDatoTid = value;
                this.__AfsendelseDatoTidSpecified = true;
            }
        }
        
        /// <summary>
        /// Converts between the stored local value and UTC. In a zone one hour ahead of UTC,
        /// setting 12:00 UTC stores 13:00 local, and reading back gives 12:00 UTC; a value already
        /// of Local kind is stored unchanged. The getter never touches the Specified flag, so
        /// reading does not make the element appear.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime AfsendelseDatoTidUtc {
            get {
                return this.__AfsendelseDatoTid.ToUniversalTime();
            }
            set {
                this.__AfsendelseDatoTid = value.ToLocalTime();
                this.__AfsendelseDatoTidSpecified = true;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MeddelelseTraadIdentifikator {
            get {
                return this.__MeddelelseTraadIdentifikator;
            }
            set {
                this.__MeddelelseTraadIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public PostkasseMetadataType PostkasseMetadata {
            get {
                if ((this.__PostkasseMetadata == null))
                    this.__PostkasseMetadata = new PostkasseMetadataType();
                return this.__PostkasseMetadata;
            }
            set {
                this.__PostkasseMetadata = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public MeddelelseFESDmetadataType MeddelelseFESDmetadata {
            get {
                if ((this.__MeddelelseFESDmetadata == null))
                    this.__MeddelelseFESDmetadata = new MeddelelseFESDmetadataType();
                return this.__MeddelelseFESDmetadata;
            }
            set {
                this.__MeddelelseFESDmetadata = value;
            }
        }

        /// <summary>
        /// Only the send time is seeded, with the current local time, and its Specified flag stays
        /// false, so that default is not serialized until a date setter runs or the flag is set.
        /// After reading XML that lacks the element, the field still holds the construction time,
        /// so check __AfsendelseDatoTidSpecified before trusting it.
        /// </summary>
        public EpostMeddelelseMetadataType()
        {
            this.__AfsendelseDatoTid = System.DateTime.Now;
        }
    }
    
    /// <summary>
    /// Signature proof for a message: the same identifier, sender and send-time members as
    /// EpostMeddelelseMetadataType, plus the proof itself and the attachment collection, each child
    /// created on first read.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="EpostSignaturbevisType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("EpostSignaturbevis", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class EpostSignaturbevisType {
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MeddelelseIdentifikator;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseAfsender", Type=typeof(SlutbrugerIdentitetType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public SlutbrugerIdentitetType __MeddelelseAfsender;
        
        /// <summary>
        /// As in the metadata type, the constructor seeds this with the current local time, and it
        /// is written only while the companion flag is true.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="AfsendelseDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.DateTime __AfsendelseDatoTid;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __AfsendelseDatoTidSpecified;
        
        /// <summary>
        /// A null reference here omits the Signaturbevis element from the output.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="Signaturbevis", Type=typeof(SignaturbevisType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public SignaturbevisType __Signaturbevis;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="EpostVedhaeftningSamling", Type=typeof(EpostVedhaeftningSamlingType), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public EpostVedhaeftningSamlingType __EpostVedhaeftningSamling;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MeddelelseIdentifikator {
            get {
                return this.__MeddelelseIdentifikator;
            }
            set {
                this.__MeddelelseIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public SlutbrugerIdentitetType MeddelelseAfsender {
            get {
                if ((this.__MeddelelseAfsender == null))
                    this.__MeddelelseAfsender = new SlutbrugerIdentitetType();
                return this.__MeddelelseAfsender;
            }
            set {
                this.__MeddelelseAfsender = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime AfsendelseDatoTid {
            get {
                return this.__AfsendelseDatoTid;
            }
            set {
                this.__AfsendelseDatoTid = value;
                this.__AfsendelseDatoTidSpecified = true;
            }
        }
        
        /// <summary>
        /// Same rule as the metadata type: stores local time, returns UTC, and raises
        /// __AfsendelseDatoTidSpecified only when set.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime AfsendelseDatoTidUtc {
            get {
                return this.__AfsendelseDatoTid.ToUniversalTime();
            }
            set {
                this.__AfsendelseDatoTid = value.ToLocalTime();
                this.__AfsendelseDatoTidSpecified = true;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public SignaturbevisType Signaturbevis {
            get {
                if ((this.__Signaturbevis == null))
                    this.__Signaturbevis = new SignaturbevisType();
                return this.__Signaturbevis;
            }
            set {
                this.__Signaturbevis = value;
            }
        }
        
        /// <summary>
        /// Reading this on a fresh object attaches a new EpostVedhaeftningSamlingType, which from
        /// then on takes part in serialization.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public EpostVedhaeftningSamlingType EpostVedhaeftningSamling {
            get {
                if ((this.__EpostVedhaeftningSamling == null))
                    this.__EpostVedhaeftningSamling = new EpostVedhaeftningSamlingType();
                return this.__EpostVedhaeftningSamling;
            }
            set {
                this.__EpostVedhaeftningSamling = value;
            }
        }

        /// <summary>
        /// The send time defaults to now but stays unwritten until its flag is raised by a setter.
        /// </summary>
        public EpostSignaturbevisType()
        {
            this.__AfsendelseDatoTid = System.DateTime.Now;
        }
    }
    
    /// <summary>
    /// One attachment: name, file format, size, content given inline as bytes, by URL or by
    /// identifier, a MIME content identifier, and the originally received time and original sender.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="VedhaeftningType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("Vedhaeftning", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class VedhaeftningType {
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningNavn;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="FilformatNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __FilformatNavn;
        
        /// <summary>
        /// The size is held as a string mapped to the XML nonNegativeInteger type; this class
        /// neither parses nor checks it, so callers supply the decimal text, for example "2048".
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="IndholdStoerrelseMaal", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __IndholdStoerrelseMaal;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="BilagIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __BilagIdentifikator;
        
        /// <summary>
        /// Mapped as base64Binary: the serializer writes the byte array as base64 text and decodes
        /// it on read, and a null array omits the element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningIndholdData", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="base64Binary", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public byte[] __VedhaeftningIndholdData;
        
        /// <summary>
        /// Mapped as anyURI but held as a plain string; this class does not check its form.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningIndholdURLreference", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="anyURI", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningIndholdURLreference;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningIndholdIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningIndholdIdentifikator;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MIMEcontentIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __MIMEcontentIdentifikator;
        
        /// <summary>
        /// Seeded with the local construction time and written only while
        /// __VedhaeftningOprindeligModtagetDatoTidSpecified is true.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningOprindeligModtagetDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.DateTime __VedhaeftningOprindeligModtagetDatoTid;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __VedhaeftningOprindeligModtagetDatoTidSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningOprindeligAfsenderCVRnummerIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningOprindeligAfsenderCVRnummerIdentifikator;
        
        [System.Xml.Serialization.XmlElementAttribute(ElementName="VedhaeftningOprindeligAfsenderNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __VedhaeftningOprindeligAfsenderNavn;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string VedhaeftningNavn {
            get {
                return this.__VedhaeftningNavn;
            }
            set {
                this.__VedhaeftningNavn = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FilformatNavn {
            get {
                return this.__FilformatNavn;
            }
            set {
                this.__FilformatNavn = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string IndholdStoerrelseMaal {
            get {
                return this.__IndholdStoerrelseMaal;
            }
            set {
                this.__IndholdStoerrelseMaal = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string BilagIdentifikator {
            get {
                return this.__BilagIdentifikator;
            }
            set {
                this.__BilagIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public byte[] VedhaeftningIndholdData {
            get {
                return this.__VedhaeftningIndholdData;
            }
            set {
                this.__VedhaeftningIndholdData = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string VedhaeftningIndholdURLreference {
            get {
                return this.__VedhaeftningIndholdURLreference;
            }
            set {
                this.__VedhaeftningIndholdURLreference = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string VedhaeftningIndholdIdentifikator {
            get {
                return this.__VedhaeftningIndholdIdentifikator;
            }
            set {
                this.__VedhaeftningIndholdIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string MIMEcontentIdentifikator {
            get {
                return this.__MIMEcontentIdentifikator;
            }
            set {
                this.__MIMEcontentIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime VedhaeftningOprindeligModtagetDatoTid {
            get {
                return this.__VedhaeftningOprindeligModtagetDatoTid;
            }
            set {
                this.__VedhaeftningOprindeligModtagetDatoTid = value;
                this.__VedhaeftningOprindeligModtagetDatoTidSpecified = true;
            }
        }
        
        /// <summary>
        /// In a zone two hours ahead of UTC, setting 08:00 with Kind Utc stores 10:00 local, and
        /// reading returns 08:00 UTC. Only the setter raises the Specified flag.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime VedhaeftningOprindeligModtagetDatoTidUtc {
            get {
                return this.__VedhaeftningOprindeligModtagetDatoTid.ToUniversalTime();
            }
            set {
                this.__VedhaeftningOprindeligModtagetDatoTid = value.ToLocalTime();
                this.__VedhaeftningOprindeligModtagetDatoTidSpecified = true;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string VedhaeftningOprindeligAfsenderCVRnummerIdentifikator {
            get {
                return this.__VedhaeftningOprindeligAfsenderCVRnummerIdentifikator;
            }
            set {
                this.__VedhaeftningOprindeligAfsenderCVRnummerIdentifikator = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string VedhaeftningOprindeligAfsenderNavn {
            get {
                return this.__VedhaeftningOprindeligAfsenderNavn;
            }
            set {
                this.__VedhaeftningOprindeligAfsenderNavn = value;
            }
        }

        /// <summary>
        /// The received time is filled with now, but its flag stays false, so a new attachment
        /// carries no VedhaeftningOprindeligModtagetDatoTid element until one of its setters runs.
        /// </summary>
        public VedhaeftningType()
        {
            this.__VedhaeftningOprindeligModtagetDatoTid = System.DateTime.Now;
        }
    }
    
    /// <summary>
    /// Element whose own text is the address value and whose aktiv attribute carries a boolean.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="EpostAdresseAktivType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("EpostAdresseAktiv", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class EpostAdresseAktivType {
        
        /// <summary>
        /// A bool defaults to false; while __aktivSpecified is false the attribute is left out
        /// entirely rather than written as false.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(AttributeName="aktiv", Form=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType="boolean", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __aktiv;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public bool __aktivSpecified;
        
        /// <summary>
        /// XmlText maps this string to the element's own text content instead of a child element.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute(DataType="string")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public string __Value;
        
        /// <summary>
        /// Setting aktiv, even to false, raises the Specified flag so the attribute is written. A
        /// never-set value also reads as false, so only __aktivSpecified tells an explicit false
        /// from an absent attribute.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool aktiv {
            get {
                return this.__aktiv;
            }
            set {
                this.__aktiv = value;
                this.__aktivSpecified = true;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string Value {
            get {
                return this.__Value;
            }
            set {
                this.__Value = value;
            }
        }
    }
    
    /// <summary>
    /// List of message identifiers. Every list member of this class goes through the lazily created
    /// MeddelelseIdentifikatorCollection, so none of them lacks a collection on a fresh object.
    /// </summary>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MeddelelseIdentifikatorSamlingType", Namespace="urn:oio:dkal:1.0.0")]
    [System.Xml.Serialization.XmlRootAttribute("MeddelelseIdentifikatorSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
    public class MeddelelseIdentifikatorSamlingType {
        
        /// <summary>
        /// With XmlElement and no XmlArray attribute, the items are written as repeated
        /// MeddelelseIdentifikator string elements directly under the root, with no wrapping
        /// element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(ElementName="MeddelelseIdentifikator", Type=typeof(string), IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public MeddelelseIdentifikatorCollection __MeddelelseIdentifikatorCollection;
        
        /// <summary>
        /// DispId -4 is the COM DISPID_NEWENUM value, which lets COM clients enumerate this object;
        /// enumeration itself is delegated to the inner collection.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        public System.Collections.IEnumerator GetEnumerator() {
            return this.MeddelelseIdentifikatorCollection.GetEnumerator();
        }
        
        /// <summary>
        /// Returns whatever the inner collection's Add returns.
        /// </summary>
        public string Add(string obj) {
            return this.MeddelelseIdentifikatorCollection.Add(obj);
        }
        
        /// <summary>
        /// Read-only indexer; replacing an item has to go through the collection property.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string this[int index] {
            get {
                return this.MeddelelseIdentifikatorCollection[index];
            }
        }
        
        /// <summary>
        /// On a new object this creates an empty collection and returns 0.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public int Count {
            get {
                return this.MeddelelseIdentifikatorCollection.Count;
            }
        }

        #region Collection:MeddelelseIdentifikatorCollection
        /// <summary>
        /// Clearing a fresh object first creates the empty collection, so the field is non-null
        /// afterwards.
        /// </summary>
        public void Clear() {
            this.MeddelelseIdentifikatorCollection.Clear();
        }

        /// <summary>
        /// Reads the item at the index, passes that value to the inner collection's Remove, and
        /// returns it to the caller.
        /// </summary>
        public string Remove(int index) {
            string o = this.MeddelelseIdentifikatorCollection[index];
            this.MeddelelseIdentifikatorCollection.Remove(o);
            return o;
        }

        /// <summary>
        /// Calling through ArrayList uses its Remove(object) overload, so the argument need not be
        /// a string.
        /// </summary>
        public void Remove(object obj) {
            ((System.Collections.ArrayList)this.MeddelelseIdentifikatorCollection).Remove(obj);
        }
        #endregion

        /// <summary>
        /// Lazy creation keeps all collection members above usable on a new instance. After null is
        /// assigned, the next access creates a fresh empty collection.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public MeddelelseIdentifikatorCollection MeddelelseIdentifikatorCollection {
            get {
                if ((this.__MeddelelseIdentifikatorCollection == null))
                    this.__MeddelelseIdentifikatorCollection = new MeddelelseIdentifikatorCollection();
                return this.__MeddelelseIdentifikatorCollection;
            }
            set {
                this.__MeddelelseIdentifikatorCollection = value;
            }
        }

        /// <summary>
        /// XmlSerializer creates the object through this parameterless constructor before filling
        /// its fields on read.
        /// </summary>
        public MeddelelseIdentifikatorSamlingType()
        {
        }
    }
}
