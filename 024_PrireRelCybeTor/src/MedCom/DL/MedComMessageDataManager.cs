/*
 * Data manager for MedCom message bodies. The base DataManager calls these overrides to get blank
 * message and criteria objects and the XML commands for find, create, remove and update, each
 * naming its command by a string. Every override returns a new instance on each call.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.MedCom.DL
{
    public class MedComMessageDataManager : PrireRel.Data.DataManager
    {
        /// <summary>
        /// These names are sent as command identifiers, so they must match the commands the data
        /// layer recognises.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveMedComMessage";
        public const string XML_COMMAND_CREATE = "CreateMedComMessage";
        public const string XML_COMMAND_REMOVE = "RemoveMedComMessage";
        public const string XML_COMMAND_FIND = "GetMedComMessages";

        public MedComMessageDataManager()
            : base()
        {
        }

        #region Protected Methods
        /// <summary>
        /// Result rows are built as MedComMessageObject, while searches use
        /// MedComMessageCriteriaObject.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new MedComMessageObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new MedComMessageCriteriaObject();
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }
        #endregion

    }
}
