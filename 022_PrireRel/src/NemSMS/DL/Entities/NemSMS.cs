/*
 * Maps three message-metadata records to and from XML in the urn:oio:dkal:1.0.0 namespace through
 * XmlSerializer. In each class, public double-underscore fields carry all the XML mapping, and
 * public properties marked XmlIgnore wrap those fields for code, so each value is written only
 * once. Value-type elements are paired with a bool Specified field; the property setters raise
 * that flag, and it decides whether the element is written. Reference-type and collection
 * properties create an empty instance the first time they are read, so callers can fill nested
 * parts without null checks.
 */
namespace PrireRel.NemSMS.DL.Entities
{
	/// <summary>
	/// Root type for the send-metadata record. XmlRoot lets it be serialized as a document of its
	/// own, and XmlType names it when it is nested in another type. EditorBrowsable Advanced can
	/// hide its raw fields from IntelliSense, which steers callers toward the properties below.
	/// </summary>
	[System.Serializable]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName = "EpostAfsendelseMetadataType", Namespace = "urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("EpostAfsendelseMetadata", Namespace = "urn:oio:dkal:1.0.0", IsNullable = false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class EpostAfsendelseMetadataType
	{

		/// <summary>
		/// The serializer reads and writes this field directly. Qualified form puts the element in
		/// the urn:oio:dkal:1.0.0 namespace, and DataType nonNegativeInteger keeps the number as
		/// text in a string, so an identifier longer than any CLR integer still round-trips. With
		/// IsNullable false, a null value leaves the element out instead of writing xsi:nil.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("SystemIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SystemIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseIdentifikator;

		/// <summary>
		/// Nested recipient element. It is written only while this field is non-null, and reading
		/// the AfsendelseModtager property alone makes it non-null.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("AfsendelseModtager", typeof(SlutbrugerIdentitetType), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerIdentitetType __AfsendelseModtager;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseIndholdstypeIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseIndholdstypeIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseSvarTypeNavn", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseSvarTypeNavnType __MeddelelseSvarTypeNavn;

		/// <summary>
		/// XmlSerializer pairs a bool named like a member plus "Specified" with that member. When
		/// false, __MeddelelseSvarTypeNavn is not written; after deserializing, it is true only if
		/// the element was present. The field itself is XmlIgnore so it never becomes an element.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MeddelelseSvarTypeNavnSpecified;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseSvarPostkasseIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseSvarPostkasseIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseSvarEmneIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseSvarEmneIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTraadIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTraadIdentifikator;

		/// <summary>
		/// DataType date writes only the calendar day. A stored value of 15:30 on some day
		/// serializes as that day alone, and reading it back gives midnight.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTidsfristDato", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "date", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MeddelelseTidsfristDato;

		/// <summary>
		/// Starts false even though the constructor fills the date, so the deadline is written only
		/// after a caller sets it or deserialization finds it.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MeddelelseTidsfristDatoSpecified;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTidsfristTekst", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "string", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTidsfristTekst;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseFESDmetadata", typeof(MeddelelseFESDmetadataType), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseFESDmetadataType __MeddelelseFESDmetadata;

		[System.Xml.Serialization.XmlElementAttribute("BilagSamling", typeof(BilagSamlingType), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public BilagSamlingType __BilagSamling;

		/// <summary>
		/// XmlIgnore keeps this property from being serialized a second time beside
		/// __SystemIdentifikator, which it simply wraps.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string SystemIdentifikator
		{
			get
			{
				return this.__SystemIdentifikator;
			}
			set
			{
				this.__SystemIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseIdentifikator
		{
			get
			{
				return this.__MeddelelseIdentifikator;
			}
			set
			{
				this.__MeddelelseIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public SlutbrugerIdentitetType AfsendelseModtager
		{
			// Lazily creates an empty recipient on first read. After any read, even one that only
			// inspects the value, the element is serialized, possibly empty. Assigning null
			// through the setter removes it again.
			get { if (this.__AfsendelseModtager == null) this.__AfsendelseModtager = new SlutbrugerIdentitetType(); return this.__AfsendelseModtager; }
			set
			{
				this.__AfsendelseModtager = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseIndholdstypeIdentifikator
		{
			get
			{
				return this.__MeddelelseIndholdstypeIdentifikator;
			}
			set
			{
				this.__MeddelelseIndholdstypeIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MeddelelseSvarTypeNavnType MeddelelseSvarTypeNavn
		{
			get
			{
				return this.__MeddelelseSvarTypeNavn;
			}
			set
			{
				// Any assignment through the property, including the type's default value, marks
				// the element as present.
				this.__MeddelelseSvarTypeNavn = value;
				// Without this, the value set above would be left out of the XML.
				this.__MeddelelseSvarTypeNavnSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseSvarPostkasseIdentifikator
		{
			get
			{
				return this.__MeddelelseSvarPostkasseIdentifikator;
			}
			set
			{
				this.__MeddelelseSvarPostkasseIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseSvarEmneIdentifikator
		{
			get
			{
				return this.__MeddelelseSvarEmneIdentifikator;
			}
			set
			{
				this.__MeddelelseSvarEmneIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseTraadIdentifikator
		{
			get
			{
				return this.__MeddelelseTraadIdentifikator;
			}
			set
			{
				this.__MeddelelseTraadIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseTidsfristDato
		{
			get
			{
				return this.__MeddelelseTidsfristDato;
			}
			set
			{
				this.__MeddelelseTidsfristDato = value;
				this.__MeddelelseTidsfristDatoSpecified = true;
			}
		}

		/// <summary>
		/// UTC view of the same stored deadline. Nothing extra is stored; both properties read and
		/// write __MeddelelseTidsfristDato.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseTidsfristDatoUtc
		{
			get
			{
				// A stored value of Kind Local or Unspecified is treated as local time and
				// shifted. On a UTC+2 machine, 12:00 stored reads back as 10:00 UTC.
				return this.__MeddelelseTidsfristDato.ToUniversalTime();
			}
			set
			{
				// Stored as local time. A Utc or Unspecified input is treated as UTC, so 10:00
				// given on a UTC+2 machine is stored as 12:00. A Local input is stored unchanged.
				// Either way, the setter also flags the element as present.
				this.__MeddelelseTidsfristDato = value.ToLocalTime();
				this.__MeddelelseTidsfristDatoSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string MeddelelseTidsfristTekst
		{
			get
			{
				return this.__MeddelelseTidsfristTekst;
			}
			set
			{
				this.__MeddelelseTidsfristTekst = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MeddelelseFESDmetadataType MeddelelseFESDmetadata
		{
			get
			{
				// Same lazy creation as AfsendelseModtager: the first read makes the nested FESD
				// element appear in the output.
				if (this.__MeddelelseFESDmetadata == null) this.__MeddelelseFESDmetadata = new MeddelelseFESDmetadataType();
				return this.__MeddelelseFESDmetadata;
			}
			set
			{
				this.__MeddelelseFESDmetadata = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public BilagSamlingType BilagSamling
		{
			get
			{
				// The first read creates an empty attachment collection object, which is then
				// serialized even if nothing is added to it.
				if (this.__BilagSamling == null) this.__BilagSamling = new BilagSamlingType();
				return this.__BilagSamling;
			}
			set
			{
				this.__BilagSamling = value;
			}
		}
		/// <summary>
		/// The parameterless constructor is required by XmlSerializer, which calls it before
		/// filling fields from the XML.
		/// </summary>
		public EpostAfsendelseMetadataType()
		{
			// Fills the deadline with the current local time. Because
			// __MeddelelseTidsfristDatoSpecified stays false, that value never reaches the XML
			// unless a caller sets the deadline.
			this.__MeddelelseTidsfristDato = System.DateTime.Now;
		}
	}

	/// <summary>
	/// Record of end-user collection references. It uses the same field/property/Specified layout
	/// as the send metadata and can also be a document root.
	/// </summary>
	[System.Serializable]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName = "SlutbrugerSamlingReferenceSamlingType", Namespace = "urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("SlutbrugerSamlingReferenceSamling", Namespace = "urn:oio:dkal:1.0.0", IsNullable = false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class SlutbrugerSamlingReferenceSamlingType
	{

		[System.Xml.Serialization.XmlElementAttribute("SystemIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SystemIdentifikator;

		/// <summary>
		/// DataType dateTime writes date and time. The offset written depends on the DateTime Kind,
		/// which the Utc property below sets to Local on assignment.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerSamlingReferenceSamlingDannetDatoTid", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "dateTime", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __SlutbrugerSamlingReferenceSamlingDannetDatoTid;

		/// <summary>
		/// Until set, the creation time stays DateTime.MinValue because the constructor assigns
		/// nothing. This flag keeps that default out of the XML.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerSamlingReferenceSamlingDannetDatoTidSpecified;

		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerSamlingKompletIndikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerSamlingKompletIndikator;

		/// <summary>
		/// Needed because a bool cannot be null. Without the flag, the serializer could not tell an
		/// unset indicator from an explicit false.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerSamlingKompletIndikatorSpecified;

		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerSamlingIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SlutbrugerSamlingIdentifikator;

		/// <summary>
		/// The typeof(string) argument declares each collected item as a string. The items are
		/// written as repeated SlutbrugerDelSamlingIdentifikator elements rather than one wrapping
		/// element, and each item is kept as nonNegativeInteger text.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerDelSamlingIdentifikator", typeof(string), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerDelSamlingIdentifikatorCollection __SlutbrugerDelSamlingIdentifikatorCollection;

		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerSamlingURLreference", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SlutbrugerSamlingURLreference;

		/// <summary>
		/// Repeated anyURI elements. Like the identifiers above, each item is a plain string, and
		/// the serializer does not check that it is a valid URI.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("SlutbrugerDelSamlingURLreference", typeof(string), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerDelSamlingURLreferenceCollection __SlutbrugerDelSamlingURLreferenceCollection;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string SystemIdentifikator
		{
			get
			{
				return this.__SystemIdentifikator;
			}
			set
			{
				this.__SystemIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime SlutbrugerSamlingReferenceSamlingDannetDatoTid
		{
			get
			{
				return this.__SlutbrugerSamlingReferenceSamlingDannetDatoTid;
			}
			set
			{
				this.__SlutbrugerSamlingReferenceSamlingDannetDatoTid = value;
				// Marks the creation time as present, so the value just set is serialized.
				this.__SlutbrugerSamlingReferenceSamlingDannetDatoTidSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime SlutbrugerSamlingReferenceSamlingDannetDatoTidUtc
		{
			get
			{
				// Converts on read only. A value stored with Kind Local or Unspecified is shifted
				// by the machine's UTC offset.
				return this.__SlutbrugerSamlingReferenceSamlingDannetDatoTid.ToUniversalTime();
			}
			set
			{
				// A value given with Kind Utc or Unspecified is converted to local time before
				// storing. The element is flagged as present in either case.
				this.__SlutbrugerSamlingReferenceSamlingDannetDatoTid = value.ToLocalTime();
				this.__SlutbrugerSamlingReferenceSamlingDannetDatoTidSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool SlutbrugerSamlingKompletIndikator
		{
			get
			{
				return this.__SlutbrugerSamlingKompletIndikator;
			}
			set
			{
				this.__SlutbrugerSamlingKompletIndikator = value;
				// Setting false through this property still writes the element with the value
				// false, because only the flag, not the value, controls output.
				this.__SlutbrugerSamlingKompletIndikatorSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string SlutbrugerSamlingIdentifikator
		{
			get
			{
				return this.__SlutbrugerSamlingIdentifikator;
			}
			set
			{
				this.__SlutbrugerSamlingIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public SlutbrugerDelSamlingIdentifikatorCollection SlutbrugerDelSamlingIdentifikatorCollection
		{
			get
			{
				// Reading creates an empty collection. If the collection stays empty, no repeated
				// elements are written, since none exist.
				if (this.__SlutbrugerDelSamlingIdentifikatorCollection == null) this.__SlutbrugerDelSamlingIdentifikatorCollection = new SlutbrugerDelSamlingIdentifikatorCollection();
				return this.__SlutbrugerDelSamlingIdentifikatorCollection;
			}
			set
			{
				this.__SlutbrugerDelSamlingIdentifikatorCollection = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string SlutbrugerSamlingURLreference
		{
			get
			{
				return this.__SlutbrugerSamlingURLreference;
			}
			set
			{
				this.__SlutbrugerSamlingURLreference = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public SlutbrugerDelSamlingURLreferenceCollection SlutbrugerDelSamlingURLreferenceCollection
		{
			get
			{
				// Same lazy creation as the identifier collection, so callers can add URLs
				// directly through the property.
				if (this.__SlutbrugerDelSamlingURLreferenceCollection == null) this.__SlutbrugerDelSamlingURLreferenceCollection = new SlutbrugerDelSamlingURLreferenceCollection();
				return this.__SlutbrugerDelSamlingURLreferenceCollection;
			}
			set
			{
				this.__SlutbrugerDelSamlingURLreferenceCollection = value;
			}
		}
		/// <summary>
		/// Leaves every field at its default, so no value-type element is written until a setter or
		/// deserialization raises its flag.
		/// </summary>
		public SlutbrugerSamlingReferenceSamlingType()
		{
		}
	}

	/// <summary>
	/// Record of subscription collection references. Its members mirror the end-user record, with
	/// SystemIdentifikator declared after the collection fields.
	/// </summary>
	[System.Serializable]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName = "TilmeldingSamlingReferenceSamlingType", Namespace = "urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("TilmeldingSamlingReferenceSamling", Namespace = "urn:oio:dkal:1.0.0", IsNullable = false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class TilmeldingSamlingReferenceSamlingType
	{

		[System.Xml.Serialization.XmlElementAttribute("TilmeldingSamlingIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __TilmeldingSamlingIdentifikator;

		/// <summary>
		/// Repeated TilmeldingDelSamlingIdentifikator elements, each a string item kept as
		/// nonNegativeInteger text, with no wrapping element.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("TilmeldingDelSamlingIdentifikator", typeof(string), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public TilmeldingDelSamlingIdentifikatorCollection __TilmeldingDelSamlingIdentifikatorCollection;

		[System.Xml.Serialization.XmlElementAttribute("TilmeldingSamlingURLreference", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __TilmeldingSamlingURLreference;

		/// <summary>
		/// Repeated anyURI elements, each a string item of the collection.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("TilmeldingDelSamlingURLreference", typeof(string), IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "anyURI", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public TilmeldingDelSamlingURLreferenceCollection __TilmeldingDelSamlingURLreferenceCollection;

		[System.Xml.Serialization.XmlElementAttribute("TilmeldingSamlingDannetDatoTid", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "dateTime", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __TilmeldingSamlingDannetDatoTid;

		/// <summary>
		/// False until set, which keeps the constructor's current-time default out of the XML.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __TilmeldingSamlingDannetDatoTidSpecified;

		[System.Xml.Serialization.XmlElementAttribute("SystemIdentifikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "nonNegativeInteger", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SystemIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("TilmeldingSamlingKompletIndikator", IsNullable = false, Form = System.Xml.Schema.XmlSchemaForm.Qualified, DataType = "boolean", Namespace = "urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __TilmeldingSamlingKompletIndikator;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __TilmeldingSamlingKompletIndikatorSpecified;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string TilmeldingSamlingIdentifikator
		{
			get
			{
				return this.__TilmeldingSamlingIdentifikator;
			}
			set
			{
				this.__TilmeldingSamlingIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public TilmeldingDelSamlingIdentifikatorCollection TilmeldingDelSamlingIdentifikatorCollection
		{
			get
			{
				// Lazily creates the collection, so a caller can add subscription part identifiers
				// without assigning one first.
				if (this.__TilmeldingDelSamlingIdentifikatorCollection == null) this.__TilmeldingDelSamlingIdentifikatorCollection = new TilmeldingDelSamlingIdentifikatorCollection();
				return this.__TilmeldingDelSamlingIdentifikatorCollection;
			}
			set
			{
				this.__TilmeldingDelSamlingIdentifikatorCollection = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string TilmeldingSamlingURLreference
		{
			get
			{
				return this.__TilmeldingSamlingURLreference;
			}
			set
			{
				this.__TilmeldingSamlingURLreference = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public TilmeldingDelSamlingURLreferenceCollection TilmeldingDelSamlingURLreferenceCollection
		{
			get
			{
				// Lazily creates the URL collection on first read.
				if (this.__TilmeldingDelSamlingURLreferenceCollection == null) this.__TilmeldingDelSamlingURLreferenceCollection = new TilmeldingDelSamlingURLreferenceCollection();
				return this.__TilmeldingDelSamlingURLreferenceCollection;
			}
			set
			{
				this.__TilmeldingDelSamlingURLreferenceCollection = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime TilmeldingSamlingDannetDatoTid
		{
			get
			{
				return this.__TilmeldingSamlingDannetDatoTid;
			}
			set
			{
				this.__TilmeldingSamlingDannetDatoTid = value;
				// Assigning a creation time, even one equal to the constructor default, flags it
				// for serialization.
				this.__TilmeldingSamlingDannetDatoTidSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime TilmeldingSamlingDannetDatoTidUtc
		{
			get
			{
				// Reads the same stored field as the property above, shifted to UTC when its Kind
				// is Local or Unspecified.
				return this.__TilmeldingSamlingDannetDatoTid.ToUniversalTime();
			}
			set
			{
				// Stored as local time. A 10:00 UTC input on a UTC+2 machine is kept as 12:00, and
				// the setter flags the field as set.
				this.__TilmeldingSamlingDannetDatoTid = value.ToLocalTime();
				this.__TilmeldingSamlingDannetDatoTidSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public string SystemIdentifikator
		{
			get
			{
				return this.__SystemIdentifikator;
			}
			set
			{
				this.__SystemIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool TilmeldingSamlingKompletIndikator
		{
			get
			{
				return this.__TilmeldingSamlingKompletIndikator;
			}
			set
			{
				this.__TilmeldingSamlingKompletIndikator = value;
				// The flag, not the value, controls output: after this setter runs, the indicator
				// is written even when false.
				this.__TilmeldingSamlingKompletIndikatorSpecified = true;
			}
		}
		/// <summary>
		/// XmlSerializer calls this constructor before it reads any elements, so values from the
		/// XML overwrite the defaults set here.
		/// </summary>
		public TilmeldingSamlingReferenceSamlingType()
		{
			// Default creation time is the local time when the object was built. It is serialized
			// only once __TilmeldingSamlingDannetDatoTidSpecified becomes true.
			this.__TilmeldingSamlingDannetDatoTid = System.DateTime.Now;
		}
	}
}
