/*
 * Holds the sender and certificate details of a Signaturbevis element for XML serialization: a
 * nested SlutbrugerIdentitetType for MeddelelseAfsender plus four string fields. The strings have
 * no Specified flags and are written only when non-null. The nested sender object is created on
 * the first read of its property, so its members can be set without a null check.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="SignaturbevisType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="Signaturbevis", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class SignaturbevisType
	{
	[XmlElement(Type=typeof(SlutbrugerIdentitetType), ElementName="MeddelelseAfsender", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public SlutbrugerIdentitetType __MeddelelseAfsender;
		/// <summary>
		/// Reading this property stores a new instance in the public field that XmlSerializer uses.
		/// From then on the MeddelelseAfsender element is written even if nothing in it was set. To
		/// test for presence without that side effect, check __MeddelelseAfsender for null.
		/// </summary>
		[XmlIgnore]
		public SlutbrugerIdentitetType MeddelelseAfsender
		{
			get
			{
				if (__MeddelelseAfsender == null) __MeddelelseAfsender = new SlutbrugerIdentitetType();
				return this.__MeddelelseAfsender;
			}
			// Assigning null removes the element from the output until the next read of the
			// property.
			set { this.__MeddelelseAfsender = value;	}
		} 
	/// <summary>
	/// An empty string is still non-null and produces an empty element; only null omits it.
	/// </summary>
	[XmlElement(ElementName="CertifikatUdstederIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __CertifikatUdstederIdentifikator;
		[XmlIgnore]
		public string CertifikatUdstederIdentifikator
		{
			get
			{
				return this.__CertifikatUdstederIdentifikator;
			}
			set { this.__CertifikatUdstederIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="CertifikatOrganisationNavn", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __CertifikatOrganisationNavn;
		[XmlIgnore]
		public string CertifikatOrganisationNavn
		{
			get
			{
				return this.__CertifikatOrganisationNavn;
			}
			set { this.__CertifikatOrganisationNavn =	value;	}
		} 
	[XmlElement( ElementName="CertifikatEmneSerienummerIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __CertifikatEmneSerienummerIdentifikator;
		[XmlIgnore]
		public string CertifikatEmneSerienummerIdentifikator
		{
			get
			{
				return this.__CertifikatEmneSerienummerIdentifikator;
			}
			set { this.__CertifikatEmneSerienummerIdentifikator =	value;	}
		} 
	/// <summary>
	/// This identifier is kept as text like the others here, so no format check happens in this
	/// class.
	/// </summary>
	[XmlElement(ElementName="MeddelelseAfsenderCVRnummerIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MeddelelseAfsenderCVRnummerIdentifikator;
		[XmlIgnore]
		public string MeddelelseAfsenderCVRnummerIdentifikator
		{
			get
			{
				return this.__MeddelelseAfsenderCVRnummerIdentifikator;
			}
			set { this.__MeddelelseAfsenderCVRnummerIdentifikator =	value;	}
		} 

	public SignaturbevisType()
	{
	}
	}
}
