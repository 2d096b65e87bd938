#region

using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

#endregion

namespace PrireRel.General.MedCom
{
    /// <summary>
    /// The MedCom receipt manager is responsible for handling
    /// the server communication for the MedCom receipt entity. The manager has methods for 
    /// Create, Update, Find and Delete operations. 
    /// </summary>
    public class MedComReceiptManager : DataManager
    {
        #region Constants

        /// <summary>
        /// These command names must match the server's command names exactly, including their
        /// spelling.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveMedComReceipt";
        public const string XML_COMMAND_CREATE = "CreateMedComReceipt";
        public const string XML_COMMAND_REMOVE = "RemovMedComReceipt";
        public const string XML_COMMAND_FIND = "FindMedComReceipts";

        #endregion

        #region Methods

        /// <summary>
        /// Returns the commands used to create, update, delete and find MedComReceipts
        /// </summary>
        protected override CreateCommand GetCreateCommand()
        {
            // Each operation builds a new command object, so no command state is shared between
            // calls.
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

        /// <summary>
        /// The base manager creates receipt objects through this method when it builds results.
        /// </summary>
        protected override DataObject GetNewDataObject()
        {
            return new MedComReceiptObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            // Searches use the criteria type, which carries the same fields as the receipt itself.
            return new MedComReceiptCriteria();
        }

        /// <summary>
        /// The configured timeout is in seconds and is returned here in milliseconds. For example,
        /// 30 becomes 30000.
        /// </summary>
        public override int GetTimeOutValue()
        {
            // A very large configured value overflows Int32 silently under the default unchecked
            // arithmetic.
            return TMCServerConfig.BasicDataTimeout * 1000;
        }
        #endregion
    }
}
