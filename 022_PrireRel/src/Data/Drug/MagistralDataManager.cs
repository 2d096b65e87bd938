/*
 * Manages magistral drugs through the generic DataManager hooks. Each hook returns either a new
 * MagistralObject or a command carrying the server name for save, create, remove or find. Unlike
 * DrugDataManager, it adds no methods of its own.
 */
using PrireRel.Data.XMLCommands;

namespace PrireRel.Data.Drug
{
    public class MagistralDataManager : DataManager
    {
        #region Constants
        public const string XML_COMMAND_UPDATE="SaveMagistralDrug";
        public const string XML_COMMAND_CREATE="CreateMagistralDrug";
        public const string XML_COMMAND_REMOVE="RemoveMagistralDrug";
        public const string XML_COMMAND_FIND="FindMagistralDrugs";
        #endregion

        /// <summary>
        /// Results and search criteria are both MagistralObject instances.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new MagistralObject();
        }
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new MagistralObject();
        }
         protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);            
        }
        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }
        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(XML_COMMAND_FIND);
        }
        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(XML_COMMAND_CREATE);
        }        
    }
}
