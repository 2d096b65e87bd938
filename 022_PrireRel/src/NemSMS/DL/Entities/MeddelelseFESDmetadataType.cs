/*
 * Carries four optional FESD identifier strings for XML serialization. Build is the factory that
 * skips empty input. It returns null when all four arguments are null or empty. Otherwise it
 * returns a new instance from the private constructor, which copies only the non-empty arguments.
 * Blank values therefore stay null, and XmlSerializer omits those elements instead of writing
 * empty ones.
 */
using System;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="MeddelelseFESDmetadataType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="MeddelelseFESDmetadata", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class MeddelelseFESDmetadataType
	{
	/// <summary>
	/// These are plain string fields with no Specified flag, so an element is written when its
	/// field is non-null and omitted when it is null.
	/// </summary>
	[XmlElement( ElementName="FESDdokumentIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __FESDdokumentIdentifikator;
		[XmlIgnore]
		public string FESDdokumentIdentifikator
		{
			get
			{
				return this.__FESDdokumentIdentifikator;
			}
			set { this.__FESDdokumentIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="FESDaktoerIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __FESDaktoerIdentifikator;
		[XmlIgnore]
		public string FESDaktoerIdentifikator
		{
			get
			{
				return this.__FESDaktoerIdentifikator;
			}
			set { this.__FESDaktoerIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="FESDsagIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __FESDsagIdentifikator;
		[XmlIgnore]
		public string FESDsagIdentifikator
		{
			get
			{
				return this.__FESDsagIdentifikator;
			}
			set { this.__FESDsagIdentifikator =	value;	}
		} 
	[XmlElement( ElementName="FESDsagsklassifikationIdentifikator", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string", Namespace="urn:oio:dkal:1.0.0")]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __FESDsagsklassifikationIdentifikator;
		[XmlIgnore]
		public string FESDsagsklassifikationIdentifikator
		{
			get
			{
				return this.__FESDsagsklassifikationIdentifikator;
			}
			set { this.__FESDsagsklassifikationIdentifikator =	value;	}
		} 

	public MeddelelseFESDmetadataType()
	{
	}

	/// <summary>
	/// The parameters run fesdSagsId, fesdSagsKlassifikation, fesdAktoer, fesdDokId, which is not
	/// the field declaration order, so callers must pass them by position. Each argument is
	/// assigned only if it is non-empty.
	/// </summary>
	private MeddelelseFESDmetadataType(string fesdSagsId, string fesdSagsKlassifikation, string fesdAktoer, string fesdDokId)
	{
		if(!string.IsNullOrEmpty(fesdSagsId)) FESDsagIdentifikator = fesdSagsId;
		if(!string.IsNullOrEmpty(fesdSagsKlassifikation)) FESDsagsklassifikationIdentifikator = fesdSagsKlassifikation;
		if(!string.IsNullOrEmpty(fesdAktoer)) FESDaktoerIdentifikator = fesdAktoer ;
		if(!string.IsNullOrEmpty(fesdDokId)) FESDdokumentIdentifikator = fesdDokId;
	}

	public static MeddelelseFESDmetadataType Build(string fesdSagsId, string fesdSagsKlassifikation, string fesdAktoer, string fesdDokId)
	{
		MeddelelseFESDmetadataType metadataType =null;

		// The test reduces to "at least one argument is non-empty". For example, Build(null, "",
		// null, "x") passes through the second operand and yields an instance holding only
		// FESDdokumentIdentifikator, while Build(null, "", null, "") returns null.
		if(!(string.IsNullOrEmpty(fesdSagsId) && string.IsNullOrEmpty(fesdSagsKlassifikation) && string.IsNullOrEmpty(fesdAktoer)) || !string.IsNullOrEmpty(fesdDokId))
		{
			metadataType = new MeddelelseFESDmetadataType(fesdSagsId,fesdSagsKlassifikation, fesdAktoer, fesdDokId);
		}
		// A null result means there is no metadata element, so callers that attach it to a parent
		// must allow for null.
		return metadataType;
	}
	}
}
