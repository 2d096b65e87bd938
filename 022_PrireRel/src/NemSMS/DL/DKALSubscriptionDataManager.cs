/*
 * Fills in the base DataManager hooks for DKAL subscription records. It supplies the create and
 * find command names, new DKALSubscriptionDataObject instances for results and criteria, and the
 * scaled timeout. Update and remove both throw NotSupportedException, so subscriptions can only be
 * created and searched here.
 */
using System;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;

namespace PrireRel.NemSMS.DL
{
    /// <summary>
    /// DataManager class for DKAL subscriptions
    /// </summary>
    public class DKALSubscriptionDataManager : DataManager
    {
        public const string XML_COMMAND_UPDATE = "SaveDKALSubscription";
        public const string XML_COMMAND_CREATE = "CreateDKALSubscription";
        public const string XML_COMMAND_REMOVE = "RemoveDKALSubscription";
        public const string XML_COMMAND_FIND = "FindDKALSubscriptions";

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
            // Throws, so removing a subscription through this manager fails.
            throw new NotSupportedException();
        }

        protected override UpdateCommand GetUpdateCommand()
        {
            // Throws, so an existing subscription cannot be saved again through this class.
            throw new NotSupportedException();
        }

        protected override DataObject GetNewDataObject()
        {
            return new DKALSubscriptionDataObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new DKALSubscriptionDataObject();
        }

        /// <summary>
        /// Get TimeOut Value for data Manager
        /// </summary>
        public override int GetTimeOutValue()
        {
            // DataTimeout times 1000; a setting of 30 gives 30000.
            return TMCServerConfig.DataTimeout * 1000;
        }
    }
}
