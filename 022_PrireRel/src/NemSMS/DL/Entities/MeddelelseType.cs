namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>Element indeholder informationer vedr. meddelelsen, herunder meddelelsens identifikator, 
	/// afsender, tidspunkt for meddelelsens modtagelse og indhold.</para>
	///<para xml:lang="da">Element indeholder informationer vedr. meddelelsen, herunder meddelelsens identifikator, 
	/// afsender, tidspunkt for meddelelsens modtagelse og indhold.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "MeddelelseType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "Meddelelse",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class MeddelelseType {
		
		///<summary>
		///<para>URL reference til en meddelelse i Meddelelsen kan refereres med en URI reference - et «Universal Resource Locator» ULR, 
		/// der beskriver det sted, hvor ressourcen (et dokument eller en del af et dokument) Meddelelsen findes. 
		/// Almindelige URL indeholder en protokol, et domænenavn (eller adresse) og et fil-navn.</para>
		/// <para xml:lang="da">Maksimal længde af værdien er 2000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseURLreference",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="anyURI",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseURLreference;
		
		///<summary>
		///<para>Henviser entydigt til forsendelsen.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseIdentifikator;
		
		///<summary>
		///<para>Angiver hvornår Meddelelsen er modtaget. 
		/// Angives i den tidszone som "dateTime" ligeledes angiver, nemlig Coordinated Universal Time (UTC).</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseModtagetDatoTid",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="dateTime",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MeddelelseModtagetDatoTid;
		
		///<summary>
		///<para>Indicator om MeddelelseModtagetDatoTid er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MeddelelseModtagetDatoTidSpecified;
		
		///<summary>
		///<para>Anviser Meddelelsens antagelige indhold for modtageren med udgangspunkt i nedenstående liste over typer 
		/// - repræsenterer hvilket slags meddelelse det erindhenvender sig til afsenderen med.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTypeNavn",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseTypeNavnType __MeddelelseTypeNavn;
		
		///<summary>
		///<para>Indicator om MeddelelseTypeNavn er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MeddelelseTypeNavnSpecified;
		
		///<summary>
		///<para>Afsenders eget ID på Meddelelsen.</para>
		///<para xml:lang="da">Afsenders eget ID på Meddelelsen. Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseAfsenderNavn",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseAfsenderNavn;
		
		///<summary>
		///<para>Signaturbevis indeholder generelle bevisoplysninger om signaturen 
		/// og/eller yderligere supplerende dokumentation i form af bevissikringsinformation.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(SignaturbevisType),ElementName = "Signaturbevis",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SignaturbevisType __Signaturbevis;
		
		///<summary>
		///<para>Anvendes til at angive Meddelelsens hoveddokuments størrelse enten i Bytes eller i Kilobytes (KB) med tilnærmelse til det nærmeste hele KB.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "IndholdStoerrelseMaal",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __IndholdStoerrelseMaal;
		
		///<summary>
		///<para>Tekstmæssige servicebeskeder kan anvendes til klassificering.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 50000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseServicebeskedTekst",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseServicebeskedTekst;
		
		///<summary>
		///<para>Anvendes til at angive Meddelelsens hoveddokuments titel.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTitelTekst",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTitelTekst;
		
		///<summary>
		///<para>Indeholder i datafeltet koden til det valgte tegnsæt, der indgår i anførte data og 
		/// som er nødvendig for efterfølgende dekodning. 
		/// Understøttede typer: UTF-8 (http://www.ietf.org/rfc/rfc3629.txt).</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseIndholdData",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="base64Binary",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public byte[] __MeddelelseIndholdData;
		
		///<summary>
		///<para>Angiver dokumentets format.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "FilformatNavn",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __FilformatNavn;
		
		///<summary>
		///<para>Bruges til at binde svarmeddelelser til Forsendelsen i modtagerens system og angives ved alle afsendelser.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 2000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTraadIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="anyURI",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTraadIdentifikator;
		
		///<summary>
		///<para>Meddelelsens tidsfrist angives som dato. Hvis Meddelelsen indeholder en tidsfrist, 
		/// skal denne være tilgængelig mindst frem til tidsfristens udløb.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTidsfristDato",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="date",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MeddelelseTidsfristDato;
		
		///<summary>
		///<para>Indicator om MeddelelseTidsfristDato er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MeddelelseTidsfristDatoSpecified;
		
		///<summary>
		///<para>a. Tekstmæssige identifikation af externe bestemmelser</para>
		///<para>b. Tekst eller nummer anvendt til at identificere et indholdselement (eksempelvis "Indhold af denne <br />
		/// meddelelse skal besvares inden 14 dage fra denne meddelelses dato "</para>
		///<para xml:lang="da">Maksimal længde af værdien er 50000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTidsfristTekst",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTidsfristTekst;
		
		///<summary>
		///<para>Adviserings og postkasseleverandørspecifikt metadata for meddelelsen.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(PostkasseMetadataType),ElementName = "PostkasseMetadata",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public PostkasseMetadataType __PostkasseMetadata;
		
		///<summary>
		///<para>Yderligere metadata, som skal medsendes, hvis meddelelsen er forsynet med FESD OIOLTii-metadata.</para>
		///<para>Se dokumentet FESD OIOLTii til FESD A/S KOMBIT-vejledning (pdf, 1 MB).</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(MeddelelseFESDmetadataType),ElementName = "MeddelelseFESDmetadata",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MeddelelseFESDmetadataType __MeddelelseFESDmetadata;
		
		///<summary>
		///<para>Angiver antallet af vedhæftede objekter i VedhaeftningSamling</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "VedhaeftningSamlingKvantitet",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __VedhaeftningSamlingKvantitet;
		
		///<summary>
		///<para>Vedhæftede bilag til Meddelelsen, i den angivne rækkefølge. Ordinal position skal være entydigt angivet.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(VedhaeftningSamlingType),ElementName = "VedhaeftningSamling",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public VedhaeftningSamlingType __VedhaeftningSamling;
		
		#region Properties
		/// <summary>
		/// Each public property is marked XmlIgnore so it is not written a second time. The
		/// double-underscore field behind it carries the XML mapping.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseURLreference
		{
			get
			{
				return __MeddelelseURLreference; 
			}
			set
			{
				__MeddelelseURLreference = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseIdentifikator
		{
			get
			{
				return __MeddelelseIdentifikator; 
			}
			set
			{
				__MeddelelseIdentifikator = value;
			} 
		}
		
		/// <summary>
		/// The serializer pairs this field with __MeddelelseModtagetDatoTidSpecified by name. The
		/// element is written only when that flag is true, which this setter ensures.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime MeddelelseModtagetDatoTid
		{
			get
			{
				return __MeddelelseModtagetDatoTid; 
			}
			set
			{
				// Assigning the field directly skips the flag, so the element would be left out of
				// the XML.
				__MeddelelseModtagetDatoTid = value;
				__MeddelelseModtagetDatoTidSpecified = true;
			} 
		}

		/// <summary>
		/// This property is a UTC view over the same field. The getter converts the stored value
		/// with ToUniversalTime.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime MeddelelseModtagetDatoTidUtc
		{
			get
			{
				return __MeddelelseModtagetDatoTid.ToUniversalTime(); 
			}
			set
			{
				// The value is stored in local time, so both properties read and write one field.
				// Reading this property back gives the UTC instant again, apart from DST-ambiguous
				// hours.
				__MeddelelseModtagetDatoTid = value.ToLocalTime();
				__MeddelelseModtagetDatoTidSpecified = true;
			} 
		}

		/// <summary>
		/// Setting a type name, even the enum's default value, makes the element appear in the
		/// output.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public MeddelelseTypeNavnType MeddelelseTypeNavn
		{
			get
			{
				return __MeddelelseTypeNavn; 
			}
			set
			{
				__MeddelelseTypeNavn = value;
				__MeddelelseTypeNavnSpecified = true;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseAfsenderNavn
		{
			get
			{
				return __MeddelelseAfsenderNavn; 
			}
			set
			{
				__MeddelelseAfsenderNavn = value;
			} 
		}
		
		/// <summary>
		/// Reading this property creates an empty SignaturbevisType when none exists. From then on
		/// an empty Signaturbevis element is serialized. Check the field instead when the element
		/// should stay absent.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public SignaturbevisType Signaturbevis
		{
			get
			{
				if (__Signaturbevis == null) __Signaturbevis = new SignaturbevisType(); return __Signaturbevis;
			}
			set
			{
				__Signaturbevis = value;
			} 
		}
		
		/// <summary>
		/// The string holds an XSD nonNegativeInteger, for example "1024". The serializer does not
		/// parse or range-check it here.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string IndholdStoerrelseMaal
		{
			get
			{
				return __IndholdStoerrelseMaal; 
			}
			set
			{
				__IndholdStoerrelseMaal = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseServicebeskedTekst
		{
			get
			{
				return __MeddelelseServicebeskedTekst; 
			}
			set
			{
				__MeddelelseServicebeskedTekst = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseTitelTekst
		{
			get
			{
				return __MeddelelseTitelTekst; 
			}
			set
			{
				__MeddelelseTitelTekst = value;
			} 
		}
		
		/// <summary>
		/// The serializer writes the bytes as base64. Four bytes, for example, become eight
		/// characters in the XML.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public byte[] MeddelelseIndholdData
		{
			get
			{
				return __MeddelelseIndholdData; 
			}
			set
			{
				__MeddelelseIndholdData = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string FilformatNavn
		{
			get
			{
				return __FilformatNavn; 
			}
			set
			{
				__FilformatNavn = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseTraadIdentifikator
		{
			get
			{
				return __MeddelelseTraadIdentifikator; 
			}
			set
			{
				__MeddelelseTraadIdentifikator = value;
			} 
		}
		
		/// <summary>
		/// DataType "date" writes only the date part, so the time of day on this value is dropped
		/// in the XML.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime MeddelelseTidsfristDato
		{
			get
			{
				return __MeddelelseTidsfristDato; 
			}
			set
			{
				// The flag is set on every assignment, so once the date is assigned it is always
				// sent.
				__MeddelelseTidsfristDato = value;
				__MeddelelseTidsfristDatoSpecified = true;
			} 
		}

		/// <summary>
		/// This property converts in the same way as MeddelelseModtagetDatoTidUtc. The field is
		/// stored in local time.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime MeddelelseTidsfristDatoUtc
		{
			get
			{
				return __MeddelelseTidsfristDato.ToUniversalTime(); 
			}
			set
			{
				__MeddelelseTidsfristDato = value.ToLocalTime();
				__MeddelelseTidsfristDatoSpecified = true;
			} 
		}

		[System.Xml.Serialization.XmlIgnore]
		public string MeddelelseTidsfristTekst
		{
			get
			{
				return __MeddelelseTidsfristTekst; 
			}
			set
			{
				__MeddelelseTidsfristTekst = value;
			} 
		}
		
		/// <summary>
		/// Like Signaturbevis, reading this property allocates the object. That is enough to make
		/// an empty PostkasseMetadata element appear.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public PostkasseMetadataType PostkasseMetadata
		{
			get
			{
				if (__PostkasseMetadata == null) __PostkasseMetadata = new PostkasseMetadataType(); return __PostkasseMetadata;
			}
			set
			{
				__PostkasseMetadata = value;
			} 
		}
		
		/// <summary>
		/// Unlike PostkasseMetadata, this getter returns null when the field is unset. Callers must
		/// check for null before using the result.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public MeddelelseFESDmetadataType MeddelelseFESDmetadata
		{
			get
			{
				return __MeddelelseFESDmetadata; 
			}
			set
			{
				__MeddelelseFESDmetadata = value;
			} 
		}
		
		/// <summary>
		/// The string is a nonNegativeInteger count. Nothing here keeps it in step with the number
		/// of items in VedhaeftningSamling.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string VedhaeftningSamlingKvantitet
		{
			get
			{
				return __VedhaeftningSamlingKvantitet; 
			}
			set
			{
				__VedhaeftningSamlingKvantitet = value;
			} 
		}
		
		/// <summary>
		/// This getter can return null, because no instance is created on read.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public VedhaeftningSamlingType VedhaeftningSamling
		{
			get
			{
				return __VedhaeftningSamling; 
			}
			set
			{
				__VedhaeftningSamling = value;
			} 
		}
		#endregion

		///<summary>
		///<para>Default constructor for MeddelelseType.</para>
		///</summary>
		public MeddelelseType() 
		{
			// Both timestamps start at the current local time, but their Specified flags stay
			// false. A new instance therefore omits both elements until the properties are set.
			__MeddelelseModtagetDatoTid = System.DateTime.Now;
			__MeddelelseTidsfristDato = System.DateTime.Now;
		}
	}
}
