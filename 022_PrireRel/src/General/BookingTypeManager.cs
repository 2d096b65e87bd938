/*
 * Binds booking types to the generic data manager. It names the server commands for save, create,
 * remove and find, and chooses which objects results and criteria are built from.
 */
using System.Configuration;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
    public class BookingTypeManager
        : PrireRel.Data.DataManager
    {

        public const string XML_COMMAND_UPDATE = "SaveBookingType";
        public const string XML_COMMAND_CREATE = "CreateBookingType";
        public const string XML_COMMAND_REMOVE = "RemoveBookingType";
        public const string XML_COMMAND_FIND = "FindBookingTypes";

        /// <summary>
        /// Each Get...Command call returns a new command object holding the matching constant.
        /// </summary>
        protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
        {
            return new PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE);
        }

        protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
        {
            return new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND);
        }

        protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
        {
            return new PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
        {
            return new PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override PrireRel.Data.DataObject GetNewDataObject()
        {
            return new BookingTypeObject();
        }

        /// <summary>
        /// Criteria use the BookingTypeCriteria subclass while results use BookingTypeObject, so
        /// both carry the same fields.
        /// </summary>
        protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
        {
            return new BookingTypeCriteria();
        }

        public override int GetTimeOutValue()
        {
            // The timeout is the configured basic data timeout times 1000, so a setting of 20
            // gives 20000.
            return (PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000);
        }
    }
}
