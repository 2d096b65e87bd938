using PrireRel.Calendar.Interfaces;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Datamanager responsible for the message pickup document store relation entity.
    /// </summary>
    public class DKALMessagePickupDocumentStoreRelationManager : DataManager
    {
        /// <summary>
        /// XML update request keyword.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveDKALMessagePickupDocumentStoreRelation";
        /// <summary>
        /// XML create request keyword.
        /// </summary>
        public const string XML_COMMAND_CREATE = "CreateDKALMessagePickupDocumentStoreRelation";
        /// <summary>
        /// XML remove request keyword.
        /// </summary>
        public const string XML_COMMAND_REMOVE = "RemoveDKALMessagePickupDocumentStoreRelation";
        /// <summary>
        /// XML find request keyword.
        /// </summary>
        public const string XML_COMMAND_FIND = "FindDKALMessagePickupDocumentStoreRelations";

        /// <summary>
        /// Returns the object used to construct XML create commands.
        /// </summary>
        /// <returns>CreateCommand object.</returns>
        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(DKALMessagePickupDocumentStoreRelationManager.XML_COMMAND_CREATE);
        }

        /// <summary>
        /// Returns the object used to construct XML find commands.
        /// </summary>
        /// <returns>FindCommand object.</returns>
        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(DKALMessagePickupDocumentStoreRelationManager.XML_COMMAND_FIND);
        }

        /// <summary>
        /// Returns the object used to construct XML remove commands.
        /// </summary>
        /// <returns>RemoveCommand object.</returns>
        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(DKALMessagePickupDocumentStoreRelationManager.XML_COMMAND_REMOVE);
        }

        /// <summary>
        /// Returns the object used to construct XML update commands.
        /// </summary>
        /// <returns>UpdateCommand object.</returns>
        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(DKALMessagePickupDocumentStoreRelationManager.XML_COMMAND_UPDATE);
        }

        /// <summary>
        /// Returns an instance of the object managed by the manager class.
        /// </summary>
        /// <returns>DataObject</returns>
        protected override DataObject GetNewDataObject()
        {
            // Data and criteria objects share one type, so any field settable on an entity can
            // also be used as a search criterion.
            return new DKALMessagePickupDocumentStoreRelationObject();
        }

        /// <summary>
        /// Return a new criteria object based on the manager.
        /// </summary>
        /// <returns>DataObject (Criteria).</returns>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DKALMessagePickupDocumentStoreRelationObject();
        }

        /// <summary>
        /// Returns the number of milliseconds the sender waits when trying to communicate with the server.
        /// </summary>
        /// <returns>int</returns>
        public override int GetTimeOutValue()
        {
            // DataTimeout is in seconds; multiplying by 1000 gives milliseconds, e.g. 30 becomes
            // 30000.
            return TMCServerConfig.DataTimeout * 1000;
        }
    }
}
