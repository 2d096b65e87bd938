/*
 * Binds the MedCom address entity to the generic DataManager. Each Get...Command override supplies
 * the server command name for create, find, remove or update. The two factory methods give the
 * base class a new address object or criteria object to fill. Request timeouts come from the
 * shared server configuration.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General.MedCom
{
    public class MedComAddressManager : DataManager
    {

        #region Constants

        public const string XML_COMMAND_UPDATE = "SaveMedComAddress";
        public const string XML_COMMAND_CREATE = "CreateMedComAddress";
        public const string XML_COMMAND_REMOVE = "RemovMedComAddress";
        public const string XML_COMMAND_FIND = "FindMedComAddresss";

        #endregion

        #region Methods

        protected override CreateCommand GetCreateCommand()
        {
            return new CreateCommand(
                    XML_COMMAND_CREATE
                );
        }

        protected override FindCommand GetFindCommand()
        {
            return new FindCommand(
                    XML_COMMAND_FIND
                );
        }

        protected override RemoveCommand GetRemoveCommand()
        {
            return new RemoveCommand(
                    XML_COMMAND_REMOVE
                );
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(
                    XML_COMMAND_UPDATE
                );
        }

        protected override DataObject GetNewDataObject()
        {
            return new MedComAddressObject();
        }

        /// <summary>
        /// Returns the empty criteria subclass, which carries the same fields as an address.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new MedComAddressCriteria();
        }
        #endregion

        /// <summary>
        /// Configured basic-data timeout multiplied by 1000, so a setting of 30 gives 30000.
        /// </summary>
        public override int GetTimeOutValue()
        {
            return TMCServerConfig.BasicDataTimeout * 1000;
        }
    }
}
