/*
 * Collects SlutbrugerStamdata for XML serialization: a nested SlutbrugerIdentitet, SlutbrugerNavn,
 * a MobilNummer, two EpostAdresseAktivType entries, two status-code values and a registration
 * timestamp. Nested objects are created by their getters, so reading one leaves an instance in the
 * public field, and XmlSerializer then writes that element. The status codes and the timestamp use
 * the Specified convention. Their elements are written only after a property setter has raised the
 * flag, or after deserialization found them. The constructor presets the timestamp to the current
 * local time but leaves its flag false.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="SlutbrugerStamdataType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="SlutbrugerStamdata", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class SlutbrugerStamdataType
	{
	/// <summary>
	/// The getter leaves a new instance behind, so read SlutbrugerIdentitet only when the element
	/// should be written, or check __SlutbrugerIdentitet for null.
	/// </summary>
	[XmlElement(Type=typeof(SlutbrugerIdentitetType), ElementName="SlutbrugerIdentitet", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerIdentitetType __SlutbrugerIdentitet;
		[XmlIgnore]
		public SlutbrugerIdentitetType SlutbrugerIdentitet
		{
			get
			{
				if (__SlutbrugerIdentitet == null) __SlutbrugerIdentitet = new SlutbrugerIdentitetType();
				return this.__SlutbrugerIdentitet;
			}
			set { this.__SlutbrugerIdentitet = value;	}
		} 
	/// <summary>
	/// There is no Specified flag, so the name element is written whenever the string is non-null.
	/// </summary>
	[XmlElement(ElementName="SlutbrugerNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SlutbrugerNavn;
		[XmlIgnore]
		public string SlutbrugerNavn
		{
			get
			{
				return this.__SlutbrugerNavn;
			}
			set { this.__SlutbrugerNavn =	value;	}
		} 
	[XmlElement(Type=typeof(MobilNummerType), ElementName="MobilNummer", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MobilNummerType __MobilNummer;
		[XmlIgnore]
		public MobilNummerType MobilNummer
		{
			get
			{
				if (__MobilNummer == null) __MobilNummer = new MobilNummerType();
				return this.__MobilNummer;
			}
			set { this.__MobilNummer = value;	}
		} 
	/// <summary>
	/// Both e-mail entries share EpostAdresseAktivType but are separate fields, serialized as
	/// EpostAdresseFoerste and EpostAdresseAnden. Each one is created on its own first read.
	/// </summary>
	[XmlElement(Type=typeof(EpostAdresseAktivType), ElementName="EpostAdresseFoerste", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public EpostAdresseAktivType __EpostAdresseFoerste;
		[XmlIgnore]
		public EpostAdresseAktivType EpostAdresseFoerste
		{
			get
			{
				if (__EpostAdresseFoerste == null) __EpostAdresseFoerste = new EpostAdresseAktivType();
				return this.__EpostAdresseFoerste;
			}
			set { this.__EpostAdresseFoerste = value;	}
		} 
	[XmlElement(Type=typeof(EpostAdresseAktivType), ElementName="EpostAdresseAnden", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public EpostAdresseAktivType __EpostAdresseAnden;
		[XmlIgnore]
		public EpostAdresseAktivType EpostAdresseAnden
		{
			get
			{
				if (__EpostAdresseAnden == null) __EpostAdresseAnden = new EpostAdresseAktivType();
				return this.__EpostAdresseAnden;
			}
			set { this.__EpostAdresseAnden = value;	}
		} 
	/// <summary>
	/// The field holds its default value until assigned. That default is not written while the flag
	/// below is false, so an absent value and a default value stay distinguishable.
	/// </summary>
	[XmlElement( ElementName="SlutbrugerDKALstatusKode", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerDKALstatusKodeType __SlutbrugerDKALstatusKode;
	[XmlIgnore]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerDKALstatusKodeSpecified;
		[XmlIgnore]
		public SlutbrugerDKALstatusKodeType SlutbrugerDKALstatusKode
		{
			get
			{
				return this.__SlutbrugerDKALstatusKode;
			}
			// Setting any value, including the default one, raises the flag and forces the element
			// into the output.
			set { this.__SlutbrugerDKALstatusKode =	value;
				__SlutbrugerDKALstatusKodeSpecified = true;} 
		} 
	[XmlElement( ElementName="SlutbrugerEboksStatusKode", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerEboksStatusKodeType __SlutbrugerEboksStatusKode;
	[XmlIgnore]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerEboksStatusKodeSpecified;
		[XmlIgnore]
		public SlutbrugerEboksStatusKodeType SlutbrugerEboksStatusKode
		{
			get
			{
				return this.__SlutbrugerEboksStatusKode;
			}
			set { this.__SlutbrugerEboksStatusKode =	value;
				__SlutbrugerEboksStatusKodeSpecified = true;} 
		} 
	[XmlElement(ElementName="SlutbrugerRegistreringDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __SlutbrugerRegistreringDatoTid;
	/// <summary>
	/// The registration time follows the same convention: while this is false,
	/// SlutbrugerRegistreringDatoTid is left out, even though the constructor filled it.
	/// </summary>
	[XmlIgnore]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __SlutbrugerRegistreringDatoTidSpecified;
		[XmlIgnore]
		public System.DateTime SlutbrugerRegistreringDatoTid
		{
			get
			{
				return this.__SlutbrugerRegistreringDatoTid;
			}
			set { this.__SlutbrugerRegistreringDatoTid =	value;
				__SlutbrugerRegistreringDatoTidSpecified = true;} 
		} 
		/// <summary>
		/// Converts on every call. For example, a value stored as local 09:30 on a machine at UTC+2
		/// reads here as 07:30, and setting 07:30 UTC stores 09:30 local and raises the flag.
		/// ToLocalTime treats an input whose Kind is Unspecified as UTC.
		/// </summary>
		[XmlIgnore]
		public System.DateTime SlutbrugerRegistreringDatoTidUtc
		{
			get
			{
				return this.__SlutbrugerRegistreringDatoTid.ToUniversalTime();
			}
			set { this.__SlutbrugerRegistreringDatoTid =	value.ToLocalTime();
				__SlutbrugerRegistreringDatoTidSpecified = true;} 
		} 

	public SlutbrugerStamdataType()
	{
		// Sets the field rather than the property, so the flag stays false and this default time
		// is not serialized unless a setter runs.
		__SlutbrugerRegistreringDatoTid = System.DateTime.Now;
	}
	}
}
