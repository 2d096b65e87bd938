/*
 * Data manager for MedCom message headers. The base DataManager calls these overrides for blank
 * header and criteria objects and for the find, create, remove and update XML commands. Each
 * override returns a new instance on each call.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.MedCom.DL
{
    public class MedComMessageHeaderDataManager : PrireRel.Data.DataManager
    {
        public const string XML_COMMAND_UPDATE = "SaveMedComMessageHeader";
        public const string XML_COMMAND_CREATE = "CreateMedComMessageHeader";
        public const string XML_COMMAND_REMOVE = "RemoveMedComMessageHeader";
        /// <summary>
        /// The find command uses the Find prefix, while the message manager's equivalent uses Get.
        /// </summary>
        public const string XML_COMMAND_FIND = "FindMedComMessageHeaders";

        public MedComMessageHeaderDataManager()
            : base()
        {
        }

        #region Protected Methods
        /// <summary>
        /// Result rows become MedComMessageHeaderObject instances, and searches are described with
        /// MedComMessageHeaderCriteriaObject.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new MedComMessageHeaderObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new MedComMessageHeaderCriteriaObject();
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
