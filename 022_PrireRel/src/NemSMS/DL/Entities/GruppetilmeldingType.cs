namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>En borgers tilmelding til en tilmeldingsgruppe gældende for alle Modtagermyndigheder.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "GruppetilmeldingType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "Gruppetilmelding",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class GruppetilmeldingType {
		
		///<summary>
		///<para>Dannes af Leverandøren men kan senere også forespørges af Afsenderen.</para>
		///<para>Den identifikator der dannes elektronisk i Leverandørsystemet, når Borgeren tilmeldes den pågældende tilmeldingsgruppe.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "GruppetilmeldingIdentifikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __GruppetilmeldingIdentifikator;
		
		///<summary>
		///<para>På formen: Skat.borger@tilmeldt.nemsms.dk for den indlevering til Skat (PaM-40217), hvor borgeren er tilmeldt.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "TilmeldingsgruppeNavn",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __TilmeldingsgruppeNavn;
		
		///<summary>
		///<para>Værdien falsk forhindrer afsendelse af SMS, mens Værdien true tillader SMS.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "AdviseringSMSindikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="boolean",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __AdviseringSMSindikator;
		
		///<summary>
		///<para>Indicator om AdviseringSMSindikator er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __AdviseringSMSindikatorSpecified;
		
		///<summary>
		///<para>Værdien falsk forhindrer afsendelse af e-mail, mens Værdien true tillader e-mail.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "AdviseringEmailIndikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="boolean",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __AdviseringEmailIndikator;
		
		///<summary>
		///<para>Indicator om AdviseringEmailIndikator er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __AdviseringEmailIndikatorSpecified;
		
		///<summary>
		///<para>Værdien false angiver at brugeren ikke er tilmeldt, mens Værdien true angiver at brugeren er tilmeldt.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "TilmeldingsgruppeTilmeldtIndikator",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="boolean",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __TilmeldingsgruppeTilmeldtIndikator;
		
		///<summary>
		///<para>Indicator om TilmeldingsgruppeTilmeldtIndikator er sat.</para>
		///</summary>
		[System.Xml.Serialization.XmlIgnore]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __TilmeldingsgruppeTilmeldtIndikatorSpecified;
		
		#region Properties
		/// <summary>
		/// The identifier is a string that holds a nonNegativeInteger created by the supplier.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string GruppetilmeldingIdentifikator
		{
			get
			{
				return __GruppetilmeldingIdentifikator; 
			}
			set
			{
				__GruppetilmeldingIdentifikator = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string TilmeldingsgruppeNavn
		{
			get
			{
				return __TilmeldingsgruppeNavn; 
			}
			set
			{
				__TilmeldingsgruppeNavn = value;
			} 
		}
		
		/// <summary>
		/// The Specified flag lets the element be absent, which differs from an explicit false.
		/// Assigning false still sets the flag, so false is sent.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public bool AdviseringSMSindikator
		{
			get
			{
				return __AdviseringSMSindikator; 
			}
			set
			{
				__AdviseringSMSindikator = value;
				__AdviseringSMSindikatorSpecified = true;
			} 
		}
		
		/// <summary>
		/// Behaves like AdviseringSMSindikator: any assignment, including false, marks the element
		/// as present.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public bool AdviseringEmailIndikator
		{
			get
			{
				return __AdviseringEmailIndikator; 
			}
			set
			{
				__AdviseringEmailIndikator = value;
				__AdviseringEmailIndikatorSpecified = true;
			} 
		}
		
		/// <summary>
		/// A new instance leaves this flag unset, so the element is omitted rather than sent as
		/// false until the property is assigned.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public bool TilmeldingsgruppeTilmeldtIndikator
		{
			get
			{
				return __TilmeldingsgruppeTilmeldtIndikator; 
			}
			set
			{
				__TilmeldingsgruppeTilmeldtIndikator = value;
				__TilmeldingsgruppeTilmeldtIndikatorSpecified = true;
			} 
		}
		#endregion

		///<summary>
		///<para>Default constructor for GruppetilmeldingType.</para>
		///</summary>
		public GruppetilmeldingType() 
		{
		}
	}
}
