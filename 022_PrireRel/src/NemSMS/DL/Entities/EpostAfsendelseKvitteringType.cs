namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>Kvittering for at meddelelsen er sendt til den pågældende modtager.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "EpostAfsendelseKvitteringType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "EpostAfsendelseKvittering",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class EpostAfsendelseKvitteringType {
		
		///<summary>
		///<para>Tildelt af leverandør.</para>
		///<para>Det tilsendte NemSMS, enten Servicebesked eller Forsendelse, er registreret på afsenderleverandørens system.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "SystemIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SystemIdentifikator;
		
		///<summary>
		///<para>Meddelelsen, som er afsendt til modtageren og som evt. senere trækkes tilbage, erstattes eller modificeres.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseIdentifikator;
		
		///<summary>
		///<para>Slutbrugers navn og identifikator samt Intermediary.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(SlutbrugerIdentitetType),ElementName = "AfsendelseModtager",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerIdentitetType __AfsendelseModtager;
		
		///<summary>
		///<para>Afsenderens system angiver traadidentifikator, 
		/// som en ny MeddelelseIdentifikator kan knyttes til i systemets database.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 2000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MeddelelseTraadIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="anyURI",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseTraadIdentifikator;
		
		///<summary>
		///<para>Angiver hvornår meddelelsen afsendes fra leverandørens system.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "AfsendelseDatoTid",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="dateTime",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __AfsendelseDatoTid;
		
		///<summary>
		///<para>Indicator om AfsendelseDatoTid er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __AfsendelseDatoTidSpecified;
		
		#region Properties
		/// <summary>
		/// The identifier is held as a string containing a nonNegativeInteger, for example "42". It
		/// is never converted to a number here.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string SystemIdentifikator
		{
			get
			{
				return __SystemIdentifikator; 
			}
			set
			{
				__SystemIdentifikator = value;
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
		/// Reading this property creates an empty SlutbrugerIdentitetType. Once created, an empty
		/// AfsendelseModtager element is serialized.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public SlutbrugerIdentitetType AfsendelseModtager
		{
			get
			{
				if (__AfsendelseModtager == null) __AfsendelseModtager = new SlutbrugerIdentitetType(); return __AfsendelseModtager;
			}
			set
			{
				__AfsendelseModtager = value;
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
		/// Setting the value also sets __AfsendelseDatoTidSpecified, without which the serializer
		/// leaves the element out.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime AfsendelseDatoTid
		{
			get
			{
				return __AfsendelseDatoTid; 
			}
			set
			{
				__AfsendelseDatoTid = value;
				__AfsendelseDatoTidSpecified = true;
			} 
		}

		/// <summary>
		/// This property is a UTC view over __AfsendelseDatoTid. Values are stored in local time
		/// and converted on each read and write.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public System.DateTime AfsendelseDatoTidUtc
		{
			get
			{
				return __AfsendelseDatoTid.ToUniversalTime(); 
			}
			set
			{
				__AfsendelseDatoTid = value.ToLocalTime();
				__AfsendelseDatoTidSpecified = true;
			} 
		}

		#endregion

		///<summary>
		///<para>Default constructor for EpostAfsendelseKvitteringType.</para>
		///</summary>
		public EpostAfsendelseKvitteringType() 
		{
			// The field starts at the current local time, but the Specified flag stays false. The
			// element is written only after the property is assigned.
			__AfsendelseDatoTid = System.DateTime.Now;
		}
	}
}
