/*
 * Connects PhraseCategoryObject to the DataManager operations by naming one XML command per
 * operation and building new objects on demand.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Data manager for PhraseCategoryObject, mapping each operation to a named XML command.
    /// </summary>
    public class PhraseCategoryManager : DataManager
    {
        /// <summary>
        /// Each command getter below creates a new command object around one of these names on
        /// every call; the find command uses the plural name.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SavePhraseCategory";
        public const string XML_COMMAND_CREATE = "CreatePhraseCategory";
        public const string XML_COMMAND_REMOVE = "RemovePhraseCategory";
        public const string XML_COMMAND_FIND = "FindPhraseCategories";

        public PhraseCategoryManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new PhraseCategoryObject();
        }

        /// <summary>
        /// Search criteria use the same PhraseCategoryObject type as results, so criteria carry the
        /// same item keys, such as clinicId and dentistId.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new PhraseCategoryObject();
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
