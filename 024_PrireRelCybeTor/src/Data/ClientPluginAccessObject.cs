/*
 * Holds one plugin-run record in the base class's Items store, keyed by the tag constants. Each
 * typed property reads and writes one item, and the DatabaseField attributes tie the properties to
 * the same tags. The record id serves as the unique key.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Data
{
    /// <summary>
    /// One logged run of a patient plugin (BasePatientPlugin.LogClientPluginAccess): the plugin's
    /// key (its type's full name) and the value its run returned; the plugin's parameters travel as
    /// attributes of the key field.
    /// </summary>
    public class ClientPluginAccessObject : DataObject
    {
        public const string XMLTAG_ENTITY = "clientPluginAccess";
        public const string ITEM_CLIENTPLUGINACCESSID = "clientPluginAccessId";
        public const string ITEM_PLUGINKEY = "pluginKey";
        public const string ITEM_RETURNVALUE = "returnValue";
        public const string ITEM_SUCCESS = "success";

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        public override string UniqueKey
        {
            get { return ClientPluginAccessId.ToString(); }
            // int.Parse throws on text that is not a whole number, so only numeric ids are
            // accepted.
            set { ClientPluginAccessId = int.Parse(value); }
        }

        public override string[] KeyTags
        {
            // A single key field, the record id.
            get { return new string[] { ITEM_CLIENTPLUGINACCESSID }; }
        }

        [DatabaseField(ITEM_CLIENTPLUGINACCESSID)]
        public int ClientPluginAccessId
        {
            // An id item holding null reads as -1; a stored value must be a boxed int for the
            // unboxing cast to succeed.
            get { return Items[ITEM_CLIENTPLUGINACCESSID] == null ? -1 : (int)Items[ITEM_CLIENTPLUGINACCESSID]; }
            set { Items[ITEM_CLIENTPLUGINACCESSID] = value; }
        }

        [DatabaseField(ITEM_PLUGINKEY)]
        public string PluginKey
        {
            // A null item reads as a null key.
            get { return (string)Items[ITEM_PLUGINKEY]; }
            set { Items[ITEM_PLUGINKEY] = value; }
        }

        [DatabaseField(ITEM_RETURNVALUE)]
        public int ReturnValue
        {
            get { return Items[ITEM_RETURNVALUE] == null ? -1 : (int)Items[ITEM_RETURNVALUE]; }
            set { Items[ITEM_RETURNVALUE] = value; }
        }

        [DatabaseField(ITEM_SUCCESS)]
        public bool Success
        {
            // A null item reads as false, so an unset record counts as a failed run.
            get { return Items[ITEM_SUCCESS] != null && (bool)Items[ITEM_SUCCESS]; }
            set { Items[ITEM_SUCCESS] = value; }
        }
    }
}
