/*
 * Holds the entity id returned under the searchByJournalContents tag. Both its key and its key tag
 * are that id.
 */
using System;
using PrireRel.Data;

namespace PrireRel.Journal
{
    /// <summary>
    /// Class JournalPateintSearchObject Objects.
    /// Encapsulates data from JournalPateintSearchObject Objects.
    /// </summary>
    public class JournalPatientSearchObject : DataObject
    {
        #region Constants (Public)
        public const string XMLTAG_ENTITY = "searchByJournalContents";
        public const string ITEM_ENTITYID = "entityId";
        #endregion

        public JournalPatientSearchObject()
            : base()
        {
        }

        /// <summary>
        /// The setter parses through double, so "12.0" is accepted. Convert.ToInt32 rounds half to
        /// even, so "2.5" gives 2 and "3.5" gives 4. Text that cannot be parsed throws.
        /// </summary>
        public override string UniqueKey
        {
            get { return Convert.ToString(EntityId); }
            set { EntityId = Convert.ToInt32(double.Parse(value)); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        [DatabaseFieldAttribute(ITEM_ENTITYID)]
        public int EntityId
        {
            get { return (int)Items[ITEM_ENTITYID]; }
            set { Items[ITEM_ENTITYID] = value; }
        }

        public override string[] KeyTags
        {
            get { return new string[] { ITEM_ENTITYID }; }
        }

        /// <summary>
        /// For an id of 7 this gives "JournalPatientSearchObject[7]".
        /// </summary>
        public override string ToString()
        {
            return GetType().Name + "[" + EntityId + "]";
        }
    }
}
