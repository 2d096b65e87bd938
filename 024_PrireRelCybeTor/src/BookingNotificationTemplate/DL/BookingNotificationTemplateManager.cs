/*
 * Binds the shared DataManager base to booking notification templates. Each override returns the
 * named command for create, find, remove or update, plus the object types used for results and
 * search criteria. The timeout uses the basic-data setting from server configuration.
 */
using System.ComponentModel;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.BookingNotificationTemplate.DL
{
	public  class BookingNotificationTemplateManager : DataManager

	{
		public const string XML_COMMAND_UPDATE = "SaveBookingNotificationTemplate";
		public const string XML_COMMAND_CREATE = "CreateBookingNotificationTemplate";
		public const string XML_COMMAND_REMOVE = "RemoveBookingNotificationTemplate";
		public const string XML_COMMAND_FIND   = "FindBookingNotificationTemplates";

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

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new BookingNotificationTemplateCriteria();
		}

		/// <summary>
		/// Scales the configured basic-data timeout by 1000, so a setting of 30 gives 30000.
		/// </summary>
		public override int GetTimeOutValue()
		{
			return TMCServerConfig.BasicDataTimeout * 1000;
		}

	}
}
