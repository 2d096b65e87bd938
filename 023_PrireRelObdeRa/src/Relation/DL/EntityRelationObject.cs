using System.Collections;
using PrireRel.Data;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Relation.DL
{
	/// <summary>
	/// A representation of an entity-relation.<br/>
	/// <br/>
	/// An entity-relation describes a generic relation between two entities in general.
	/// </summary>
	/// <seealso cref="EntityRelationDataManager"/>
	public class EntityRelationObject:DataObject
	{
		// Define internal names for this data-object's items
		public const string ITEM_MASTER_ID = "masterId";
		public const string ITEM_SLAVE_ID = "slaveId";
		public const string ITEM_ENTITY_RELATION_ID = "entityRelationId";
		public const string ITEM_MASTER_TYPE = "masterType";
		public const string ITEM_SLAVE_TYPE = "slaveType";
		
		/// <summary>
		/// Implements the workings of the <i>unique key</i>
		/// </summary>
		/// <seealso cref="UniqueKey"/>
		public override string UniqueKey
		{
			// ToString throws when no relation id has been set yet, so a new object has no unique
			// key until the id is assigned.
			get {return ((Hashtable)Items)[ITEM_ENTITY_RELATION_ID].ToString();}
			set {((Hashtable)Items)[ITEM_ENTITY_RELATION_ID] = int.Parse(value);}
		}

		/// <summary>
		/// The name used in error messages.
		/// </summary>
		/// <returns>The name of this dataobject.</returns>
		public override string EntityTag()
		{
			return "entityRelation";
		}

		/// <summary>
		/// The current value for the database field entityRelationId.<br/>
		/// </summary>
		[DatabaseFieldAttribute("entityRelationId")]
		public int EntityRelationId
		{
			// The unboxing cast requires a boxed int; reading before the item is set throws.
			get {return (int)((Hashtable)Items)[ITEM_ENTITY_RELATION_ID];}
			set {((Hashtable)Items)[ITEM_ENTITY_RELATION_ID] = value;}
		}

		/// <summary>
		/// The current value for the database field masterId.<br/>
		/// </summary>
		[DatabaseFieldAttribute("masterId")]
		public int MasterId
		{
			// Master and slave give the relation a direction, so swapping the two ids describes a
			// different relation.
			get {return (int)((Hashtable)Items)[ITEM_MASTER_ID];}
			set {((Hashtable)Items)[ITEM_MASTER_ID] = value;}
		}

		/// <summary>
		/// The current value for the database field slaveId.<br/>
		/// </summary>
		[DatabaseFieldAttribute("slaveId")]
		public int SlaveId
		{
			get {return (int)((Hashtable)Items)[ITEM_SLAVE_ID];}
			set {((Hashtable)Items)[ITEM_SLAVE_ID] = value;}
		}
		
		
		/// <summary>
		/// The tags used for the keying.
		/// </summary>
		/// <seealso cref="ITEM_ENTITY_RELATION_ID" />
		public override string[] KeyTags
		{						
			// Only the relation id identifies a record; two relations with the same master and
			// slave but different ids stay separate.
			get { return (string[]) new System.Collections.ArrayList() {ITEM_ENTITY_RELATION_ID}.ToArray(typeof(string));}
		}


        /// <summary>
        /// Type of the master entity.
        /// </summary>
        [DatabaseField("masterType")]
        public EntityType MasterType
		{
			// The cast fails if the stored value is not of this enum type, as can happen when the
			// item was never set.
			get {return (EntityType)((Hashtable)Items)[ITEM_MASTER_TYPE];}
			set {((Hashtable)Items)[ITEM_MASTER_TYPE] = value;}
		}

        /// <summary>
        /// Type of the slave entity.
        /// </summary>
        [DatabaseField("slaveType")]
        public EntityType SlaveType
		{
			get {return (EntityType)((Hashtable)Items)[ITEM_SLAVE_TYPE];}
			set {((Hashtable)Items)[ITEM_SLAVE_TYPE] = value;}
		}
    }
}
