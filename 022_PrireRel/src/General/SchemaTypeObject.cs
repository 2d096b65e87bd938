using System;
using PrireRel.Data;

namespace PrireRel.General
{
	/// <summary>
	/// This is object for datahandling on a SchemaType.
	/// Currently only one Type is in The database and that is doseage-regeneration-assitent-preparations of DKMA
	/// These scemas are preperation-schemas - standard-catalogues of SKSKodes of medicinal products
	/// </summary>
	public class SchemaTypeObject:DataObject
	{
		public const string XMLTAG_ENTITY = "schemaType";
		public const string ITEM_ID = "id";
		public const string ITEM_NAME = "name";
		/// <summary>
		/// Id is the only key tag, so records match by id alone.
		/// </summary>
		public override string[] KeyTags{get{return new string[]{ITEM_ID};}}
		public SchemaTypeObject()
		{
		}
		#region properties
		public override string UniqueKey
		{
			get{return Id.ToString();}
			// Int32.Parse throws on a null, empty or non-numeric key.
			set{Id = Int32.Parse(value);}
		}

		/// <summary>
		/// Tag for specificering of eBase data definition
		/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// Unique number is set to numeric value for speedup
		/// </summary>
		[DatabaseField(ITEM_ID)]
		public int Id
		{
			// This throws if read before Id is assigned.
			get{return (int)Items[ITEM_ID];}
			set{Items[ITEM_ID] = value;}
		}

		/// <summary>
		/// Name of the type
		/// </summary>
		[DatabaseField(ITEM_NAME)]
		public string Name
		{
			get{return (string)Items[ITEM_NAME];}
			set{Items[ITEM_NAME] = value;}
		}
		#endregion
	}
}
