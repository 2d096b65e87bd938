/*
 * Groups PostkasseIdentifikator, PostkasseEmneIdentifikator and a MetadataSamling child for XML
 * serialization. The two identifiers are typed nonNegativeInteger in the schema but kept as
 * strings, so this class neither checks nor converts them. The child object is created on the
 * first read of its property.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="PostkasseMetadataType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="PostkasseMetadata", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class PostkasseMetadataType
	{
	[XmlElement(ElementName="PostkasseIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __PostkasseIdentifikator;
		[XmlIgnore]
		public string PostkasseIdentifikator
		{
			get
			{
				return this.__PostkasseIdentifikator;
			}
			set { this.__PostkasseIdentifikator =	value;	}
		} 
	[XmlElement(ElementName="PostkasseEmneIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="nonNegativeInteger", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __PostkasseEmneIdentifikator;
		[XmlIgnore]
		public string PostkasseEmneIdentifikator
		{
			get
			{
				return this.__PostkasseEmneIdentifikator;
			}
			set { this.__PostkasseEmneIdentifikator =	value;	}
		} 
	[XmlElement(Type=typeof(MetadataSamlingType), ElementName="MetadataSamling", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MetadataSamlingType __MetadataSamling;
		/// <summary>
		/// XmlSerializer reads the public field, so the MetadataSamling element is omitted while
		/// that field is null. Once this getter has run, even just for inspection, an empty
		/// instance sits in the field and is written out.
		/// </summary>
		[XmlIgnore]
		public MetadataSamlingType MetadataSamling
		{
			get
			{
				if (__MetadataSamling == null) __MetadataSamling = new MetadataSamlingType();
				return this.__MetadataSamling;
			}
			// Null is accepted and restores the omitted state until the next read.
			set { this.__MetadataSamling = value;	}
		} 

	public PostkasseMetadataType()
	{
	}
	}
}
