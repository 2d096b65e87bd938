/*
 * Ties PhraseObject to the DataManager. For each of create, find, update and remove it returns a
 * new command object named after one XML command, and it returns new PhraseObject instances for
 * results and criteria alike.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    /// <summary>
    /// Data manager for PhraseObject, mapping each operation to a named XML command.
    /// </summary>
    public class PhraseManager : DataManager
    {
        public const string XML_COMMAND_UPDATE = "SavePhrase";
        public const string XML_COMMAND_CREATE = "CreatePhrase";
        public const string XML_COMMAND_REMOVE = "RemovePhrase";
        /// <summary>
        /// The find command name is plural; the other three name a single phrase.
        /// </summary>
        public const string XML_COMMAND_FIND = "FindPhrases";

        public PhraseManager() : base()
        {
        }

        protected override DataObject GetNewDataObject()
        {
            return new PhraseObject();
        }

        /// <summary>
        /// Finds take their criteria as a plain PhraseObject, since no separate criteria type is
        /// used here.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new PhraseObject();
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
