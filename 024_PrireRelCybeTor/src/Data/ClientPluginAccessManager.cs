/*
 * Records each run of a patient plugin as a new ClientPluginAccessObject. LogSuccess and LogError
 * only fix the return value and the success flag. Log fills the object and passes it to the
 * inherited Create. The overridden factory methods supply the named commands and the fresh objects
 * that the DataManager base works with.
 */
using PrireRel.Data;
using PrireRel.Data.PropertyAttributes;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Data
{
    /// <summary>
    /// Logs the runs of patient plugins on the server (BasePatientPlugin.LogClientPluginAccess).
    /// </summary>
    public class ClientPluginAccessManager : DataManager
    {
        /// <summary>
        /// One command name per data operation, passed to the command objects built below.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveClientPluginAccess";
        public const string XML_COMMAND_CREATE = "CreateClientPluginAccess";
        public const string XML_COMMAND_REMOVE = "RemoveClientPluginAccess";
        public const string XML_COMMAND_FIND = "FindClientPluginAccess";

        /// <summary>
        /// Logs a run of the plugin with the given key that succeeded.
        /// </summary>
        public void LogSuccess(string key, GenericAttribute[] attributes)
        {
            // A successful run is always logged with return value 0.
            Log(key, 0, true, attributes);
        }

        /// <summary>
        /// Logs a run of the plugin with the given key that failed with the given return value.
        /// </summary>
        public void LogError(string key, int returnValue, GenericAttribute[] attributes)
        {
            // Example: LogError("X", 5, null) stores key X, return value 5, success false and no
            // attributes.
            Log(key, returnValue, false, attributes);
        }

        private void Log(string key, int returnValue, bool success, GenericAttribute[] attributes)
        {
            ClientPluginAccessObject access = new ClientPluginAccessObject();
            access.PluginKey = key;
            access.ReturnValue = returnValue;
            access.Success = success;
            // A null attribute array logs the run without parameters instead of throwing.
            if (attributes != null)
            {
                foreach (GenericAttribute attribute in attributes)
                {
                    // Every attribute is attached to the pluginKey field, not to a field of its
                    // own.
                    access.AddAttribute(ClientPluginAccessObject.ITEM_PLUGINKEY, attribute);
                }
            }
            // Nothing is returned to the caller; the record is only created.
            Create(access);
        }

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override DataObject GetNewDataObject()
        {
            return new ClientPluginAccessObject();
        }

        /// <summary>
        /// Search criteria use the same object type as stored records.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new ClientPluginAccessObject();
        }
    }
}
