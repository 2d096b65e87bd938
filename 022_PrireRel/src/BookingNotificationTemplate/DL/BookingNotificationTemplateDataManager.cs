/*
 * Connects booking notification templates to the generic DataManager. Each override gives the base
 * class either a named XML command or a new template or criteria object, and the base class runs
 * create, find, update and remove with them.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using static PrireRel.Configuration.Statics;

namespace PrireRel.BookingNotificationTemplate.DL
{
    public class BookingNotificationTemplateDataManager : DataManager
    {
        /// <summary>
        /// Each command name is passed unchanged into the matching command object built by the
        /// overrides below.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SaveBookingNotificationTemplate";
        public const string XML_COMMAND_CREATE = "CreateBookingNotificationTemplate";
        public const string XML_COMMAND_REMOVE = "RemoveBookingNotificationTemplate";
        public const string XML_COMMAND_FIND = "FindBookingNotificationTemplates";

        public BookingNotificationTemplateDataManager()
        {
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

        protected override DataObject GetNewDataObject()
        {
            return new BookingNotificationTemplateObject();
        }

        /// <summary>
        /// Returns the empty criteria subclass, not the plain template object that GetNewDataObject
        /// returns.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new BookingNotificationTemplateCriteria();
        }

        /// <summary>
        /// BasicDataTimeout is multiplied by 1000, so a configured 30 becomes 30000.
        /// </summary>
        public override int GetTimeOutValue()
        {
            return ((TMCServerConfig.BasicDataTimeout * 1000));
        }
    }
}
