namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>Element indeholder meddelelsemetadata på formen nøgle værdi.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "MetadataType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "Metadata",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class MetadataType {
		
		///<summary>
		///<para>Tekstmæssig identifikation af metaXIL nøglen "Nemsms" (liste over metaXIL nøgler findes på http://www.itst.dk) 
		/// eller identifikator for meddelelsemetadata.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 255.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MetadataNoegleNavn",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MetadataNoegleNavn;
		
		///<summary>
		///<para>Værdien indeholder tekstmæssig identifikator for meddelelsemetadata, som enten kan være: 
		/// a. Indholdet af metaXIL-nøglen som identificeret ”Nemsms” eller 
		/// b. Metadataværdi som identificeret for meddelelsemetadata.</para>
		///<para xml:lang="da">Maksimal længde af værdien er 50000.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(ElementName = "MetadataVaerdiTekst",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,DataType="string",Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public string __MetadataVaerdiTekst;
		
		#region Properties
		/// <summary>
		/// Both members are plain strings with no checks. A null value leaves its element out of
		/// the XML, and the documented limits of 255 and 50000 characters are not enforced here.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public string MetadataNoegleNavn
		{
			get
			{
				return __MetadataNoegleNavn; 
			}
			set
			{
				__MetadataNoegleNavn = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public string MetadataVaerdiTekst
		{
			get
			{
				return __MetadataVaerdiTekst; 
			}
			set
			{
				__MetadataVaerdiTekst = value;
			} 
		}
		#endregion

		///<summary>
		///<para>Default constructor for MetadataType.</para>
		///</summary>
		public MetadataType() 
		{
		}
	}
}
