/*
 * Connects the patient event to document store relation entity to the generic DataManager. Each
 * command hook builds its command from one of the four XML keywords below, and both object
 * factories return a PatientEventDocumentStoreRelationObject.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Data manager for PatientEventDocumentStoreRelationObject, mapping each operation to a named XML command.
    /// </summary>
    public class PatientEventDocumentStoreRelationManager : DataManager
    {
        public const string XML_COMMAND_UPDATE = "SavePatientEventDocumentStoreRelation";
        public const string XML_COMMAND_CREATE = "CreatePatientEventDocumentStoreRelation";
        public const string XML_COMMAND_REMOVE = "RemovePatientEventDocumentStoreRelation";
        public const string XML_COMMAND_FIND = "FindPatientEventDocumentStoreRelations";

        /// <summary>
        /// Adds nothing beyond the base constructor.
        /// </summary>
        public PatientEventDocumentStoreRelationManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new PatientEventDocumentStoreRelationObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            // No separate criteria class is used, so find criteria are the data object type itself
            // and go out with whatever entity tag that object gives.
            return new PatientEventDocumentStoreRelationObject();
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
    }
}
