/*
 * Gives typed access to one entity-relation record whose values live in the inherited Items table.
 * Each property gets and sets the item whose key is its ITEM_ constant. Each DatabaseField name
 * matches that constant, which links the table key to the database column.
 */
using System;
using System.Collections;

using PrireRel.Data;


namespace PrireRel.EntityRelation.DL {

    public class EntityRelationObject : DataObject {
        
        public const string ITEM_ENTITY_RELATION_ID = "entityRelationId";
        public const string ITEM_MASTER_ID = "masterId";
        public const string ITEM_SLAVE_ID = "slaveId";
        public const string ITEM_RELATION_TYPE = "relationType";
        public const string ITEM_NOTE = "note";
        public const string ITEM_PRIMARY_RELATION = "primaryRelation";
        public const string ITEM_TO_BE_INCLUDED = "toBeIncluded";
        public const string ITEM_CO_ADDRESS = "cOAddress";

        public EntityRelationObject() {
        }

        /// <summary>
        /// The getter calls ToString on the stored id, so it throws NullReferenceException if the
        /// id item was never set. The setter stores the string as given.
        /// </summary>
        public override string UniqueKey {
            get {
                return Items[ITEM_ENTITY_RELATION_ID].ToString();
            }
            set {
                Items[ITEM_ENTITY_RELATION_ID] = value;
            }
        }

        /// <summary>
        /// The key consists of one tag, the entity relation id.
        /// </summary>
        public override string[] KeyTags {
            get {
                ArrayList list = new ArrayList();
                list.Add(ITEM_ENTITY_RELATION_ID);
                return (string[])list.ToArray(typeof(System.String));
            }
        }

        public override string EntityTag() {
            return "entityRelation";
        }

        [DatabaseField("entityRelationId")]
        public int EntityRelationId    {
            // The getter unboxes with a cast. A missing item throws NullReferenceException, and a
            // boxed value of another type, such as a long, throws InvalidCastException.
            get { return (int)Items[ITEM_ENTITY_RELATION_ID]; }
            set { Items[ITEM_ENTITY_RELATION_ID] = value;}
        }

        [DatabaseField("masterId")]
        public int MasterId    {
            get { return (int)Items[ITEM_MASTER_ID]; }
            set { Items[ITEM_MASTER_ID] = value;}
        }

        [DatabaseField("slaveId")]
        public int SlaveId    {
            get { return (int)Items[ITEM_SLAVE_ID]; }
            set { Items[ITEM_SLAVE_ID] = value;}
        }

        [DatabaseField("relationType")]
        public int RelationType    {
            get { return (int)Items[ITEM_RELATION_TYPE]; }
            set { Items[ITEM_RELATION_TYPE] = value;}
        }

        [DatabaseField("note")]
        public string Note    {
            // Unlike the value-type properties, a missing note reads back as null without an
            // error.
            get { return (string)Items[ITEM_NOTE]; }
            set { Items[ITEM_NOTE] = value;}
        }

        [DatabaseField("primaryRelation")]
        public bool PrimaryRelation    {
            // The bool flags unbox the same way as the ints, so each one must be set before it is
            // read.
            get { return (bool)Items[ITEM_PRIMARY_RELATION]; }
            set { Items[ITEM_PRIMARY_RELATION] = value;}
        }

        [DatabaseField("toBeIncluded")]
        public bool ToBeIncluded    {
            get { return (bool)Items[ITEM_TO_BE_INCLUDED]; }
            set { Items[ITEM_TO_BE_INCLUDED] = value;}
        }

        [DatabaseField("cOAddress")]
        public bool COAddress    {
            get { return (bool)Items[ITEM_CO_ADDRESS]; }
            set { Items[ITEM_CO_ADDRESS] = value;}
        }
    }
}
