/*
 * Holds one schema data record as a DataObject, tagged schemaData. It has an integer id, which is
 * the only key and the UniqueKey text, and a configData string. Both are stored in the inherited
 * Items collection.
 */
#region

using System;
using PrireRel.Data;
using PrireRel.General.SchemaData;
using PrireRel.General.SchemaData;

#endregion

namespace PrireRel.General.SchemaData
{
    public class SchemaDataObject : DataObject
    {
        #region Constants

        public const string XMLTAG_ENTITY = "schemaData";
        public const string ITEM_ID = "id";
        public const string ITEM_CONFIGDATA = "configData";

        #endregion

        #region Properties

        public override string[] KeyTags
        {
            get { return new string[] {ITEM_ID}; }
        }

        /// <summary>
        /// Setting "3" stores Id 3; text that is not an integer throws FormatException.
        /// </summary>
        public override string UniqueKey
        {
            get { return Id.ToString(); }
            set { Id = Int32.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        [DatabaseField("id")]
        public Int32 Id
        {
            // Unboxing cast: an Int32 must be stored under id before it is read.
            get { return ((Int32) (Items[ITEM_ID])); }
            set { Items[ITEM_ID] = value; }
        }

        [DatabaseField("configData")]
        public string ConfigData
        {
            get { return ((string) (Items[ITEM_CONFIGDATA])); }
            set { Items[ITEM_CONFIGDATA] = value; }
        }

        #endregion
    }
}
