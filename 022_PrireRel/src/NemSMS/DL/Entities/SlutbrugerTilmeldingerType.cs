/*
 * Groups one citizen's authority registration and group registrations into the
 * SlutbrugerTilmeldinger XML element. Each child lives in a public field that XmlSerializer writes
 * directly, and a matching property wraps each field. Reading either property creates the child on
 * demand.
 */
namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>En borgers tilmeldinger, både til myndigheder samt en samlet liste over tilmeldte grupper.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "SlutbrugerTilmeldingerType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "SlutbrugerTilmeldinger",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class SlutbrugerTilmeldingerType {
		
		///<summary>
		///<para>En borgers tilmelding til en Myndighed.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(MyndighedstilmeldingType),ElementName = "Myndighedstilmelding",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public MyndighedstilmeldingType __Myndighedstilmelding;
		
		///<summary>
		///<para>En borgers grupper.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(GruppetilmeldingSamlingType),ElementName = "GruppetilmeldingSamling",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public GruppetilmeldingSamlingType __GruppetilmeldingSamling;
		
		#region Properties
		[System.Xml.Serialization.XmlIgnore]
		public MyndighedstilmeldingType Myndighedstilmelding
		{
			get
			{
				// Lazy creation means that just reading this property leaves a non-null field, and
				// XmlSerializer then writes an element for it, possibly empty, where it would
				// otherwise leave the element out.
				if (__Myndighedstilmelding == null) __Myndighedstilmelding = new MyndighedstilmeldingType(); return __Myndighedstilmelding;
			}
			set
			{
				// Assigning null clears the field again, so the element is left out when
				// serialized.
				__Myndighedstilmelding = value;
			} 
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public GruppetilmeldingSamlingType GruppetilmeldingSamling
		{
			get
			{
				// Same lazy pattern: a read creates an empty group collection, and the serializer
				// will emit it from then on.
				if (__GruppetilmeldingSamling == null) __GruppetilmeldingSamling = new GruppetilmeldingSamlingType(); return __GruppetilmeldingSamling;
			}
			set
			{
				__GruppetilmeldingSamling = value;
			} 
		}
		#endregion

		///<summary>
		///<para>Default constructor for SlutbrugerTilmeldingerType.</para>
		///</summary>
		public SlutbrugerTilmeldingerType() 
		{
		}
	}
}
