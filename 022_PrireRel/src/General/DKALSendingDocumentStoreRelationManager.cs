using PrireRel.General.DocumentStore;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Datamanager responsible for the sending document store relation entity.
    /// </summary>
    public class DKALSendingDocumentStoreRelationManager : DataManager
    {
        /// <summary>
        /// XML update request keyword.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveDKALSendingDocumentStoreRelation";
        /// <summary>
        /// XML create request keyword.
        /// </summary>
        public const string XML_COMMAND_CREATE = "CreateDKALSendingDocumentStoreRelation";
        /// <summary>
        /// XML remove request keyword.
        /// </summary>
        public const string XML_COMMAND_REMOVE = "RemoveDKALSendingDocumentStoreRelation";
        /// <summary>
        /// XML find request keyword.
        /// </summary>
        public const string XML_COMMAND_FIND = "FindDKALSendingDocumentStoreRelations";

        /// <summary>
        /// Returns the object used to construct XML create commands.
        /// </summary>
        /// <returns>CreateCommand object.</returns>
        protected override CreateCommand GetCreateCommand()
        {
            // Each CRUD operation sends its own keyword; these strings must match what the server
            // accepts.
            return new CreateCommand(DKALSendingDocumentStoreRelationManager.XML_COMMAND_CREATE);
        }

        /// <summary>
        /// Returns the object used to construct XML find commands.
        /// </summary>
        /// <returns>FindCommand object.</returns>
        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(DKALSendingDocumentStoreRelationManager.XML_COMMAND_FIND);
        }

        /// <summary>
        /// Returns the object used to construct XML remove commands.
        /// </summary>
        /// <returns>RemoveCommand object.</returns>
        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(DKALSendingDocumentStoreRelationManager.XML_COMMAND_REMOVE);
        }

        /// <summary>
        /// Returns the object used to construct XML update commands.
        /// </summary>
        /// <returns>UpdateCommand object.</returns>
        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(DKALSendingDocumentStoreRelationManager.XML_COMMAND_UPDATE);
        }

        /// <summary>
        /// Returns an instance of the object managed by the manager class.
        /// </summary>
        /// <returns>DataObject</returns>
        protected override DataObject GetNewDataObject()
        {
            return new DKALSendingDocumentStoreRelationObject();
        }

        /// <summary>
        /// Return a new criteria object based on the manager.
        /// </summary>
        /// <returns>DataObject (Criteria).</returns>
        protected override DataObject GetNewCriteriaDataObject()
        {
            // The entity type doubles as the criteria type, so find filters are set through the
            // same properties.
            return new DKALSendingDocumentStoreRelationObject();
        }

        /// <summary>
        /// Returns the number of milliseconds the sender waits when trying to communicate with the server.
        /// </summary>
        /// <returns>int</returns>
        public override int GetTimeOutValue()
        {
            // Converts the configured seconds to milliseconds, e.g. 30 becomes 30000.
            return TMCServerConfig.DataTimeout * 1000;
        }
    }
}
