/*
 * Holds a list of AfsendelseOversigtType entries that the XmlSerializer reads and writes as
 * repeated AfsendelseOversigt elements under the AfsendelseSamling root. The public field carries
 * the XML data. Every list-style member routes through the AfsendelseOversigtCollection property,
 * so callers get an empty list rather than null.
 */
namespace PrireRel.NemSMS.DL.Entities{
	///<summary>
	///<para>En sammenstilling af alle Afsendelsesoversigter.</para>
	///</summary>
	[System.Xml.Serialization.XmlType(TypeName = "AfsendelseSamlingType",Namespace="urn:oio:dkal:1.0.0")]
	[System.Xml.Serialization.XmlRoot(ElementName = "AfsendelseSamling",Namespace="urn:oio:dkal:1.0.0",IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	[System.Serializable()]
	public class AfsendelseSamlingType {
		
		///<summary>
		///<para>Oversigt over en Afsendelse.</para>
		///</summary>
		[System.Xml.Serialization.XmlElement(Type=typeof(AfsendelseOversigtType),ElementName = "AfsendelseOversigt",IsNullable=false,Form = System.Xml.Schema.XmlSchemaForm.Qualified,Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public AfsendelseOversigtCollection __AfsendelseOversigtCollection;

		#region foreach support
		/// <summary>
		/// DispId -4 is the COM id for the enumerator member, so foreach over this wrapper walks
		/// the inner collection.
		/// </summary>
		[System.Runtime.InteropServices.DispId(-4)]
		public System.Collections.IEnumerator GetEnumerator()
		{
			return this.AfsendelseOversigtCollection.GetEnumerator();
		}

		#endregion
		#region Array methods

		public AfsendelseOversigtType Add(AfsendelseOversigtType obj)
		{
			return this.AfsendelseOversigtCollection.Add(obj);
		}

		/// <summary>
		/// XmlIgnore keeps the serializer from treating the indexer and Count as data; only the
		/// field is serialized.
		/// </summary>
		[System.Xml.Serialization.XmlIgnore]
		public AfsendelseOversigtType this[int index]
		{
			get
			{
				return this.AfsendelseOversigtCollection[index];
			}
		}
		
		[System.Xml.Serialization.XmlIgnore]
		public int Count
		{
			// On a fresh instance this creates an empty collection and returns 0.
			get
			{
				return this.AfsendelseOversigtCollection.Count;
			}
		}

		public void Clear()
		{
			this.AfsendelseOversigtCollection.Clear();
		}

		public AfsendelseOversigtType Remove(int index)
		{
			// The item is looked up before removal so the removed object can be returned to the
			// caller.
			AfsendelseOversigtType obj = this.AfsendelseOversigtCollection[index];
			this.AfsendelseOversigtCollection.Remove(obj);
			return obj;
		}

		public void Remove(object obj)
		{
			this.AfsendelseOversigtCollection.Remove(obj);
		}
		#endregion
		#region Properties
		[System.Xml.Serialization.XmlIgnore]
		public AfsendelseOversigtCollection AfsendelseOversigtCollection
		{
			get
			{
				// The collection is created on first read, including after the setter is given
				// null.
				if (__AfsendelseOversigtCollection == null) __AfsendelseOversigtCollection = new AfsendelseOversigtCollection(); return __AfsendelseOversigtCollection;
			}
			set
			{
				__AfsendelseOversigtCollection = value;
			} 
		}
		#endregion

		///<summary>
		///<para>Default constructor for AfsendelseSamlingType.</para>
		///</summary>
		public AfsendelseSamlingType() 
		{
		}
	}
}
