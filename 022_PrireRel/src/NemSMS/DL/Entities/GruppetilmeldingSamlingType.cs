/*
 * Wraps a list of GruppetilmeldingType items as an XML-serializable element in the
 * urn:oio:dkal:1.0.0 namespace. Each item is written as a repeated Gruppetilmelding element
 * directly under the root, with no wrapper element. Every list operation goes through the
 * GruppetilmeldingCollection property, which creates the list on first read, so callers never see
 * a null list. XmlSerializer reads and writes the public backing field instead.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace PrireRel.NemSMS.DL.Entities {
	[Serializable()]
	[XmlType(TypeName="GruppetilmeldingSamlingType", Namespace="urn:oio:dkal:1.0.0")]
	[XmlRootAttribute(ElementName="GruppetilmeldingSamling", Namespace="urn:oio:dkal:1.0.0", IsNullable=false)]
	[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
	public class GruppetilmeldingSamlingType
	{
		[XmlElement(Type=typeof(GruppetilmeldingType), ElementName="Gruppetilmelding", IsNullable=false, Form=System.Xml.Schema.XmlSchemaForm.Qualified, Namespace="urn:oio:dkal:1.0.0")]
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
		public GruppetilmeldingCollection __GruppetilmeldingCollection;
		/// <summary>
		/// DispId(-4) marks this as the COM enumerator member. The public method also lets foreach
		/// run over the wrapper itself, yielding items typed as object.
		/// </summary>
		[System.Runtime.InteropServices.DispId(-4)]
		public System.Collections.IEnumerator GetEnumerator()
		{
			return GruppetilmeldingCollection.GetEnumerator();
		}

		public GruppetilmeldingType Add(GruppetilmeldingType obj)
		{
			return GruppetilmeldingCollection.Add(obj);
		}

		[XmlIgnore]
		public GruppetilmeldingType this[int index]
		{
			get
			{
				return GruppetilmeldingCollection[index];
			}
		}
 
		[XmlIgnore]
		public int Count
		{
			get
			{
				return GruppetilmeldingCollection.Count;
			}
		}
 
		public void Clear()
		{
			GruppetilmeldingCollection.Clear();
		}

		/// <summary>
		/// Fetches the item at the index first, so it can still be returned after it leaves the
		/// collection.
		/// </summary>
		public GruppetilmeldingType Remove(int index)
		{
			var o = GruppetilmeldingCollection[index];
			GruppetilmeldingCollection.Remove(o);
			return o;
		}

		public void Remove(object obj)
		{
			GruppetilmeldingCollection.Remove(obj);
		}
		/// <summary>
		/// Assigning null is accepted. The next read then replaces it with a new empty collection.
		/// </summary>
		[XmlIgnore]
		public GruppetilmeldingCollection GruppetilmeldingCollection
		{
			get
			{
				if (__GruppetilmeldingCollection == null) __GruppetilmeldingCollection = new GruppetilmeldingCollection();
				return this.__GruppetilmeldingCollection;
			}
			set { this.__GruppetilmeldingCollection =	value;	}
		} 

	public GruppetilmeldingSamlingType()
	{
	}
	}
}
