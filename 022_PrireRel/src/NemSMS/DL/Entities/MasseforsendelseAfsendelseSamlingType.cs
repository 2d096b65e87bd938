/*
 * Holds one batch of Afsendelse entries for XML serialization, together with two identifiers kept
 * as text and a creation timestamp. The timestamp follows the XmlSerializer Specified convention:
 * its element is written only while the flag is true, and only the two timestamp setters raise
 * that flag. The constructor presets the timestamp to the current local time without raising the
 * flag. The Afsendelse list is created on first read, so entries can be added without a null
 * check.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="MasseforsendelseAfsendelseSamlingType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="MasseforsendelseAfsendelseSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class MasseforsendelseAfsendelseSamlingType
	{
	/// <summary>
	/// The schema types this as nonNegativeInteger, but it is held as a string, so this class does
	/// no numeric check or conversion.
	/// </summary>
	[XmlElement( ElementName="SystemIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __SystemIdentifikator;
		[XmlIgnore]
		public string SystemIdentifikator
		{
			get
			{
				return this.__SystemIdentifikator;
			}
			set { this.__SystemIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="KundeIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __KundeIdentifikator;
		[XmlIgnore]
		public string KundeIdentifikator
		{
			get
			{
				return this.__KundeIdentifikator;
			}
			set { this.__KundeIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="MasseforsendelseAfsendelseSamlingDannetDatoTid", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="dateTime", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.DateTime __MasseforsendelseAfsendelseSamlingDannetDatoTid;
	/// <summary>
	/// XmlSerializer finds this by naming convention. While it is false the timestamp element is
	/// left out, and on deserialization it turns true when the element is present.
	/// </summary>
	[XmlIgnore]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public bool __MasseforsendelseAfsendelseSamlingDannetDatoTidSpecified;
		[XmlIgnore]
		public System.DateTime MasseforsendelseAfsendelseSamlingDannetDatoTid
		{
			get
			{
				return this.__MasseforsendelseAfsendelseSamlingDannetDatoTid;
			}
			set { this.__MasseforsendelseAfsendelseSamlingDannetDatoTid =	value;
				__MasseforsendelseAfsendelseSamlingDannetDatoTidSpecified = true;} 
		} 
		/// <summary>
		/// Converts on every access and stores the local form. For example, on a machine at UTC+1 a
		/// stored local 12:00 reads as 11:00, and assigning 11:00 UTC stores 12:00 local.
		/// ToLocalTime treats an input whose Kind is Unspecified as UTC.
		/// </summary>
		[XmlIgnore]
		public System.DateTime MasseforsendelseAfsendelseSamlingDannetDatoTidUtc
		{
			get
			{
				return this.__MasseforsendelseAfsendelseSamlingDannetDatoTid.ToUniversalTime();
			}
			set { this.__MasseforsendelseAfsendelseSamlingDannetDatoTid =	value.ToLocalTime();
				__MasseforsendelseAfsendelseSamlingDannetDatoTidSpecified = true;} 
		} 
		[XmlElement(Type=typeof(AfsendelseType), ElementName="Afsendelse", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public AfsendelseCollection __AfsendelseCollection;
		[XmlIgnore]
		public AfsendelseCollection AfsendelseCollection
		{
			get
			{
				if (__AfsendelseCollection == null) __AfsendelseCollection = new AfsendelseCollection();
				return this.__AfsendelseCollection;
			}
			set { this.__AfsendelseCollection =	value;	}
		} 

	public MasseforsendelseAfsendelseSamlingType()
	{
		// Sets the field rather than the property, so the flag stays false. This default time is
		// therefore not written unless a setter runs later. After deserializing XML that lacks the
		// element, the field still holds the construction time and the flag stays false.
		__MasseforsendelseAfsendelseSamlingDannetDatoTid = System.DateTime.Now;
	}
	}
}
