using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
    /// <summary>
    /// Entity class for Client Plugin Access.
    /// </summary>
    public class ClientPluginAccessObject : DataObject
    {
        /// <summary>
        /// Parameterless constructor leaves Items empty, so reading PluginName or ReturnValue
        /// before they are set casts a missing entry.
        /// </summary>
        public ClientPluginAccessObject()
        {
        }

        public ClientPluginAccessObject(string pluginName, int returnValue)
        {
            this.PluginName = pluginName;
            this.ReturnValue = returnValue;
        }

        /// <summary>
        /// XML tag/entity keyword.
        /// </summary>
        public const string XMLTAG_ENTITY = "clientPluginAccess";
        /// <summary>
        /// ClientPluginAccess class field token.
        /// </summary>
        public const string ITEM_PLUGIN_NAME = "pluginName";
        /// <summary>
        /// Field tokens double as the keys into Items and as the XML element names, so renaming one
        /// changes the wire format.
        /// </summary>
        public const string ITEM_RETURN_VALUE = "returnValue";

        /// <summary>
        /// Key value field, used as unique identifier.
        /// </summary>
        public override string UniqueKey
        {
            get
            {
                // PluginName serves as UniqueKey, and KeyTags names pluginName as the primary
                // key, so the two identities match.
                return PluginName;
            }
            set
            {
                PluginName = value;
            }
        }

        // This method returns the xml schema tag of the object
        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Defines the primary key tags used by DataObject.
        /// </summary>
        public override string[] KeyTags
        {
            get
            {
                return new string[] { ITEM_PLUGIN_NAME };
            }
        }

        [DatabaseField("pluginName")]
        public string PluginName
        {
            get
            {
                return ((string)(this.Items[ITEM_PLUGIN_NAME]));
            }
            set
            {
                this.Items[ITEM_PLUGIN_NAME] = value;
            }
        }

        [DatabaseField("returnValue")]
        public int ReturnValue
        {
            get
            {
                // Unboxing cast: throws if the entry is missing or holds anything but a boxed int.
                return ((int)(this.Items[ITEM_RETURN_VALUE]));
            }
            set
            {
                this.Items[ITEM_RETURN_VALUE] = value;
            }
        }
    }

    public class ClientPluginAccessCriteria : ClientPluginAccessObject
    {
    }
}
