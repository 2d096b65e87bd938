/*
 * Defines XML-serializable data classes in the urn:oio:dkal:1.0.0 namespace: a message overview,
 * an e-mail attachment, an end user, a message receipt, and a wrapper that holds many message
 * overviews. In each class, XmlSerializer reads and writes the public double-underscore fields,
 * while the same-named properties are marked XmlIgnore and only give code access to those fields.
 * Optional value-type elements each have a paired field ending in Specified. The serializer writes
 * the element only when that flag is true, and sets it to true when the element is read. Property
 * setters raise the flag, so a value stored straight into the field stays out of the XML unless
 * the flag is also set. Getters for child objects and the collection create an empty instance on
 * first read.
 */
using System;
using System.Xml.Serialization;
using System.Collections;

namespace PrireRel.NemSMS.DL.Entities
{
	/// <summary>
	/// Overview record for one message. All its optional dateTime, date, boolean and type-name
	/// elements follow the field-plus-Specified pattern described for the file.
	/// </summary>
	[System.Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="MeddelelseOversigtType", Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("MeddelelseOversigt", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class MeddelelseOversigtType 
	{

		/// <summary>
		/// IsNullable=false makes the serializer leave the element out when the string is null,
		/// rather than writing an xsi:nil element.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseIdentifikator;

		/// <summary>
		/// Kept as a plain string; the anyURI schema type only changes the declared XML type, and
		/// this class does no URI checks.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseURLreference", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="anyURI", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseURLreference;

		/// <summary>
		/// A DateTime can never be null, so whether this element appears is decided only by the
		/// flag below.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseModtagetDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MeddelelseModtagetDatoTid;

		/// <summary>
		/// Keeps the received timestamp out of the output while false. The constructor's default
		/// value is therefore not written until a setter or caller sets this to true.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __MeddelelseModtagetDatoTidSpecified;

		/// <summary>
		/// The type-name element has its own presence flag below, so it is omitted until assigned.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTypeNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseTypeNavnType __MeddelelseTypeNavn;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __MeddelelseTypeNavnSpecified;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseAfsenderNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseAfsenderNavn;

		/// <summary>
		/// Without the Specified flag, false could not be told apart from an absent element; the
		/// flag carries that difference.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseLaestIndikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="boolean", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __MeddelelseLaestIndikator;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __MeddelelseLaestIndikatorSpecified;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseServicebeskedTekst", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseServicebeskedTekst;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTitelTekst", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseTitelTekst;

		[System.Xml.Serialization.XmlElementAttribute("FilformatNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __FilformatNavn;

		/// <summary>
		/// With DataType "date" only the calendar date is written, so any time of day in this
		/// DateTime is lost on a round trip through XML.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MeddelelseTidsfristDato", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="date", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MeddelelseTidsfristDato;

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __MeddelelseTidsfristDatoSpecified;

		/// <summary>
		/// A nonNegativeInteger held as text; this class does no numeric parsing or range check, so
		/// any string is stored and written as given.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("VedhaeftningSamlingKvantitet", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __VedhaeftningSamlingKvantitet;

		#region Properties
		/// <summary>
		/// Plain pass-through property; setting null removes the element from the next
		/// serialization.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String MeddelelseIdentifikator 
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
		public System.String MeddelelseURLreference 
		{
			get 
			{
				return this.__MeddelelseURLreference;
			}
			set 
			{
				this.__MeddelelseURLreference = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseModtagetDatoTid 
		{
			get 
			{
				return this.__MeddelelseModtagetDatoTid;
			}
			// Assigning through the property marks the element as present, even when the value
			// equals the constructor's default.
			set 
			{
				this.__MeddelelseModtagetDatoTid = value;
				this.__MeddelelseModtagetDatoTidSpecified = true;
			}
		}

		/// <summary>
		/// Converts to and from UTC around the stored value. For example, on a machine at UTC+1,
		/// setting 12:00 UTC stores 13:00 local time and reading gives back 12:00 UTC.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseModtagetDatoTidUtc 
		{
			get 
			{
				// ToUniversalTime treats a value of Unspecified kind as local time, so a value
				// deserialized without an offset is shifted by the machine's offset.
				return this.__MeddelelseModtagetDatoTid.ToUniversalTime();
			}
			set 
			{
				// ToLocalTime leaves a value already of Local kind unchanged and treats
				// Unspecified as UTC, so the two halves of this property are not symmetric for
				// Unspecified input.
				this.__MeddelelseModtagetDatoTid = value.ToLocalTime();
				this.__MeddelelseModtagetDatoTidSpecified = true;
			}
		}

		/// <summary>
		/// The setter marks the type name as present, so it is written even if the assigned value
		/// is the type's default.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MeddelelseTypeNavnType MeddelelseTypeNavn 
		{
			get 
			{
				return this.__MeddelelseTypeNavn;
			}
			set 
			{
				this.__MeddelelseTypeNavn = value;
				this.__MeddelelseTypeNavnSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String MeddelelseAfsenderNavn 
		{
			get 
			{
				return this.__MeddelelseAfsenderNavn;
			}
			set 
			{
				this.__MeddelelseAfsenderNavn = value;
			}
		}

		/// <summary>
		/// Assigning false through this setter still makes the element appear, as an explicit
		/// false.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.Boolean MeddelelseLaestIndikator 
		{
			get 
			{
				return this.__MeddelelseLaestIndikator;
			}
			set 
			{
				this.__MeddelelseLaestIndikator = value;
				this.__MeddelelseLaestIndikatorSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String MeddelelseServicebeskedTekst 
		{
			get 
			{
				return this.__MeddelelseServicebeskedTekst;
			}
			set 
			{
				this.__MeddelelseServicebeskedTekst = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String MeddelelseTitelTekst 
		{
			get 
			{
				return this.__MeddelelseTitelTekst;
			}
			set 
			{
				this.__MeddelelseTitelTekst = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String FilformatNavn 
		{
			get 
			{
				return this.__FilformatNavn;
			}
			set 
			{
				this.__FilformatNavn = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseTidsfristDato 
		{
			get 
			{
				return this.__MeddelelseTidsfristDato;
			}
			// Setting the deadline here marks it for output; only its date part reaches the XML.
			set 
			{
				this.__MeddelelseTidsfristDato = value;
				this.__MeddelelseTidsfristDatoSpecified = true;
			}
		}

		/// <summary>
		/// The UTC view of a date-only value can move the day. At UTC+1, a stored midnight reads
		/// back as 23:00 UTC on the previous day, and setting midnight UTC stores 01:00 local time
		/// on the same day.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime MeddelelseTidsfristDatoUtc 
		{
			get 
			{
				return this.__MeddelelseTidsfristDato.ToUniversalTime();
			}
			set 
			{
				this.__MeddelelseTidsfristDato = value.ToLocalTime();
				this.__MeddelelseTidsfristDatoSpecified = true;
			}
		}

		/// <summary>
		/// Pass-through for the attachment count text; no check ties it to any actual attachments.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String VedhaeftningSamlingKvantitet 
		{
			get 
			{
				return this.__VedhaeftningSamlingKvantitet;
			}
			set 
			{
				this.__VedhaeftningSamlingKvantitet = value;
			}
		}
		#endregion
		/// <summary>
		/// Both DateTime fields start at the current local time, but their Specified flags stay
		/// false. A fresh instance therefore serializes without these elements until the values are
		/// assigned through the properties.
		/// </summary>
		public MeddelelseOversigtType()
		{
			this.__MeddelelseModtagetDatoTid = System.DateTime.Now;

			this.__MeddelelseTidsfristDato = System.DateTime.Now;
		}
	}

	/// <summary>
	/// Metadata for one e-mail attachment; only the original-received timestamp uses a presence
	/// flag, and the string fields are omitted when null.
	/// </summary>
	[System.Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="EpostVedhaeftningType", Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("EpostVedhaeftning", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class EpostVedhaeftningType 
	{

		[System.Xml.Serialization.XmlElementAttribute("VedhaeftningNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __VedhaeftningNavn;

		/// <summary>
		/// Holds the MIME content identifier as text; nothing here links it to any MIME part.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("MIMEcontentIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MIMEcontentIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("VedhaeftningOprindeligModtagetDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __VedhaeftningOprindeligModtagetDatoTid;

		/// <summary>
		/// Controls whether the original-received timestamp is written; the constructor's default
		/// alone does not set it.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.Boolean __VedhaeftningOprindeligModtagetDatoTidSpecified;

		/// <summary>
		/// Stored and written as free text; no format or length check is done on the identifier.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("VedhaeftningOprindeligAfsenderCVRnummerIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __VedhaeftningOprindeligAfsenderCVRnummerIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("VedhaeftningOprindeligAfsenderNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __VedhaeftningOprindeligAfsenderNavn;

		#region Properties
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String VedhaeftningNavn 
		{
			get 
			{
				return this.__VedhaeftningNavn;
			}
			set 
			{
				this.__VedhaeftningNavn = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String MIMEcontentIdentifikator 
		{
			get 
			{
				return this.__MIMEcontentIdentifikator;
			}
			set 
			{
				this.__MIMEcontentIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime VedhaeftningOprindeligModtagetDatoTid 
		{
			get 
			{
				return this.__VedhaeftningOprindeligModtagetDatoTid;
			}
			// Setting the timestamp through the property also marks it for output.
			set 
			{
				this.__VedhaeftningOprindeligModtagetDatoTid = value;
				this.__VedhaeftningOprindeligModtagetDatoTidSpecified = true;
			}
		}

		/// <summary>
		/// Same UTC/local conversion as the overview's received-time property: reading converts the
		/// stored value to UTC, and writing converts the input to local time before storing.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.DateTime VedhaeftningOprindeligModtagetDatoTidUtc 
		{
			get 
			{
				return this.__VedhaeftningOprindeligModtagetDatoTid.ToUniversalTime();
			}
			set 
			{
				this.__VedhaeftningOprindeligModtagetDatoTid = value.ToLocalTime();
				this.__VedhaeftningOprindeligModtagetDatoTidSpecified = true;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String VedhaeftningOprindeligAfsenderCVRnummerIdentifikator 
		{
			get 
			{
				return this.__VedhaeftningOprindeligAfsenderCVRnummerIdentifikator;
			}
			set 
			{
				this.__VedhaeftningOprindeligAfsenderCVRnummerIdentifikator = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String VedhaeftningOprindeligAfsenderNavn 
		{
			get 
			{
				return this.__VedhaeftningOprindeligAfsenderNavn;
			}
			set 
			{
				this.__VedhaeftningOprindeligAfsenderNavn = value;
			}
		}
		#endregion
		/// <summary>
		/// Fills the timestamp with the current local time but leaves it unspecified, so it is not
		/// written until assigned.
		/// </summary>
		public EpostVedhaeftningType()
		{
			this.__VedhaeftningOprindeligModtagetDatoTid = System.DateTime.Now;
		}
	}

	/// <summary>
	/// End-user record built from four child elements. None has a Specified flag, so a child is
	/// written whenever its field is non-null and omitted when null.
	/// </summary>
	[System.Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="SlutbrugerType", Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("Slutbruger", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class SlutbrugerType 
	{

		/// <summary>
		/// Child objects are plain references; an empty child object still produces an element,
		/// unlike a null one.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute(typeof(SlutbrugerIdentitetType), ElementName="SlutbrugerIdentitet", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerIdentitetType __SlutbrugerIdentitet;

		[System.Xml.Serialization.XmlElementAttribute(typeof(SlutbrugerStamdataType), ElementName="SlutbrugerStamdata", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerStamdataType __SlutbrugerStamdata;

		[System.Xml.Serialization.XmlElementAttribute(typeof(MyndighedstilmeldingType), ElementName="Myndighedstilmelding", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MyndighedstilmeldingType __Myndighedstilmelding;

		[System.Xml.Serialization.XmlElementAttribute(typeof(GruppetilmeldingSamlingType), ElementName="GruppetilmeldingSamling", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public GruppetilmeldingSamlingType __GruppetilmeldingSamling;

		#region Properties
		/// <summary>
		/// Reading this property creates an empty identity object when none exists. After a mere
		/// read, the identity element is serialized even if nothing was filled in.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public SlutbrugerIdentitetType SlutbrugerIdentitet 
		{
			get 
			{
				if (this.__SlutbrugerIdentitet == null)
					this.__SlutbrugerIdentitet = new SlutbrugerIdentitetType();
				return this.__SlutbrugerIdentitet;
			}
			// Setting null is allowed; it drops the element from output, but the next read of the
			// getter recreates an empty one.
			set 
			{
				this.__SlutbrugerIdentitet = value;
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public SlutbrugerStamdataType SlutbrugerStamdata 
		{
			get 
			{
				if (this.__SlutbrugerStamdata == null)
					this.__SlutbrugerStamdata = new SlutbrugerStamdataType();
				return this.__SlutbrugerStamdata;
			}
			set 
			{
				this.__SlutbrugerStamdata = value;
			}
		}

		/// <summary>
		/// Same lazy creation as above: any read, including a check for content, makes the element
		/// appear in later serialization.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MyndighedstilmeldingType Myndighedstilmelding 
		{
			get 
			{
				if (this.__Myndighedstilmelding == null)
					this.__Myndighedstilmelding = new MyndighedstilmeldingType();
				return this.__Myndighedstilmelding;
			}
			set 
			{
				this.__Myndighedstilmelding = value;
			}
		}

		/// <summary>
		/// Lazily creates the group subscription container, so callers can add to it without a null
		/// check; reading it also makes the element serialize.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public GruppetilmeldingSamlingType GruppetilmeldingSamling 
		{
			get 
			{
				if (this.__GruppetilmeldingSamling == null)
					this.__GruppetilmeldingSamling = new GruppetilmeldingSamlingType();
				return this.__GruppetilmeldingSamling;
			}
			set 
			{
				this.__GruppetilmeldingSamling = value;
			}
		}
		#endregion
	}

	/// <summary>
	/// Receipt that pairs a system identifier with a message identifier; both are strings and are
	/// omitted when null.
	/// </summary>
	[System.Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="EpostMeddelelseKvitteringType", Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("EpostMeddelelseKvittering", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class EpostMeddelelseKvitteringType 
	{

		/// <summary>
		/// nonNegativeInteger carried as text; negative or non-numeric strings are not rejected by
		/// this class.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute("SystemIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __SystemIdentifikator;

		[System.Xml.Serialization.XmlElementAttribute("MeddelelseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, DataType="string", Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.String __MeddelelseIdentifikator;

		#region Properties
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public System.String SystemIdentifikator 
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
		public System.String MeddelelseIdentifikator 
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
		#endregion
	}

	/// <summary>
	/// Root wrapper around a collection of message overviews. Every collection-style method goes
	/// through the lazy property, so none of them meets a null collection.
	/// </summary>
	[System.Serializable()]
	[System.Xml.Serialization.XmlTypeAttribute(TypeName="MeddelelseOversigtSamlingType", Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRootAttribute("MeddelelseOversigtSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class MeddelelseOversigtSamlingType 
	{

		/// <summary>
		/// XmlElementAttribute on the collection makes each item a repeated MeddelelseOversigt
		/// element directly under the root, with no extra wrapping element.
		/// </summary>
		[System.Xml.Serialization.XmlElementAttribute(typeof(MeddelelseOversigtType), ElementName="MeddelelseOversigt", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseOversigtCollection __MeddelelseOversigtCollection;

		#region Add and Get methods for Arrays

		/// <summary>
		/// DispId -4 is the standard COM dispatch id for enumeration, so COM clients can iterate
		/// the wrapper; .NET callers can use foreach through this method.
		/// </summary>
		[System.Runtime.InteropServices.DispIdAttribute(-4)]
		public System.Collections.IEnumerator GetEnumerator()
		{
			return this.MeddelelseOversigtCollection.GetEnumerator();
		}

		/// <summary>
		/// Returns whatever the collection's Add returns, so callers can chain on the added item.
		/// </summary>
		public MeddelelseOversigtType Add(MeddelelseOversigtType obj)
		{
			return this.MeddelelseOversigtCollection.Add(obj);
		}

		/// <summary>
		/// Read-only indexer: items are replaced by removing and adding, not by index assignment.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MeddelelseOversigtType this[int index]
		{
			get
			{
				return this.MeddelelseOversigtCollection[index];
			}
		}

		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public int Count
		{
			get
			{
				return this.MeddelelseOversigtCollection.Count;
			}
		}

		/// <summary>
		/// Empties the current collection instance instead of replacing it, so any reference a
		/// caller holds to the collection sees the clearing.
		/// </summary>
		public void Clear()
		{
			this.MeddelelseOversigtCollection.Clear();
		}

		/// <summary>
		/// Fetches the item by index first, then removes it by value, and returns the removed item
		/// so the caller can keep or re-add it.
		/// </summary>
		public MeddelelseOversigtType Remove(int index)
		{
			MeddelelseOversigtType obj = this.MeddelelseOversigtCollection[index];
			this.MeddelelseOversigtCollection.Remove(obj);
			return obj;
		}

		/// <summary>
		/// Takes any object and passes it to the collection's Remove unchanged; the outcome for an
		/// object of another type depends on that collection.
		/// </summary>
		public void Remove(object obj)
		{
			this.MeddelelseOversigtCollection.Remove(obj);
		}
		#endregion
		#region Properties
		/// <summary>
		/// Creates an empty collection on first read. Assigning null is possible, but the next
		/// access through any wrapper method recreates an empty collection rather than failing.
		/// </summary>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public MeddelelseOversigtCollection MeddelelseOversigtCollection 
		{
			get 
			{
				if (this.__MeddelelseOversigtCollection == null)
					this.__MeddelelseOversigtCollection = new MeddelelseOversigtCollection();
				return this.__MeddelelseOversigtCollection;
			}
			set 
			{
				this.__MeddelelseOversigtCollection = value;
			}
		}
		#endregion
	}
}
