/*
 * Fills in the hooks of the base DataManager for DKAL message pickup records. It names the server
 * commands for create, find and update, builds fresh DKALIncomingMessageDataObject instances for
 * results and criteria, and scales the configured timeout. Removal is refused by throwing.
 * FindByNotificationEventId adds a filtered lookup on top of the inherited GetDataList. No state
 * is kept between calls.
 */
using System;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;


namespace PrireRel.NemSMS.DL
{
    /// <summary>
    /// DataManager class for TMCServer function 'IncomingMessage'
    /// </summary>
    public class DKALIncomingMessageDataManager : DataManager
    {
        public const string XML_COMMAND_UPDATE = "SaveDKALMessagePickup";
        public const string XML_COMMAND_CREATE = "CreateDKALMessagePickup";
        public const string XML_COMMAND_REMOVE = "RemoveDKALMessagePickup";
        public const string XML_COMMAND_FIND = "FindDKALMessagePickups";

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
            // Throws instead of building a command, so any path that asks this manager for a
            // remove command fails with NotSupportedException.
            throw new NotSupportedException();
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override DataObject GetNewDataObject()
        {
            return new DKALIncomingMessageDataObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            // Criteria use the same object type as results, so a search can be described with the
            // same item keys a pickup record carries.
            return new DKALIncomingMessageDataObject();
        }

        /// <summary>
        /// Get TimeOut Value for data Manager
        /// </summary>
        public override int GetTimeOutValue()
        {
            // The configured DataTimeout is multiplied by 1000: a setting of 30 returns 30000.
            return TMCServerConfig.DataTimeout * 1000;
        }

        public DataList FindByNotificationEventId(int eventId)
        {
            // The field name is written as a literal that matches
            // DKALIncomingMessageDataObject.ITEM_NOTIFICATION_EVENT_ID, so the list holds only
            // pickups whose notificationEventId equals eventId.
            DataFilter filter = new SingleFieldFilter("notificationEventId", eventId);

            DataList list = this.GetDataList(filter);

            return list;
        }

    }
}
