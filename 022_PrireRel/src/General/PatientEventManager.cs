/*
 * Supplies PatientEventObject to the generic DataManager machinery. Each command override names
 * the XML command for create, find, update or remove. The factory methods hand back new objects
 * for results and for search criteria.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Data manager for PatientEventObject, mapping each operation to a named XML command.
    /// </summary>
    public class PatientEventManager : DataManager
    {
        /// <summary>
        /// These four constants are the only command names this manager hands out; each command
        /// getter wraps one of them in a new command object per call.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SavePatientEvent";
        public const string XML_COMMAND_CREATE = "CreatePatientEvent";
        public const string XML_COMMAND_REMOVE = "RemovePatientEvent";
        public const string XML_COMMAND_FIND = "FindPatientEvents";

        public PatientEventManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new PatientEventObject();
        }

        /// <summary>
        /// Criteria for finds are a separate PatientEventCriteriaObject, unlike the phrase
        /// managers, which reuse their data object type for criteria.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new PatientEventCriteriaObject();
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
