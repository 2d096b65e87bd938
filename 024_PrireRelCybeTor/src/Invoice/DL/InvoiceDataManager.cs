/*
 * Gives the DataManager base class what it needs for invoices: a server command name for each of
 * create, find, remove and update, plus a fresh InvoiceObject for each data or criteria object it
 * asks for. Each override returns a new instance on every call.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Invoice.DL
{
    /// <summary>
    /// Handles invoice records through the named server commands below, with InvoiceObject for both
    /// results and search criteria.
    /// </summary>
    public class InvoiceDataManager : DataManager
    {
        /// <summary>
        /// Each command override below builds its command from one of these public names.
        /// </summary>
        public const String XML_COMMAND_UPDATE = "SavePRIDANIAInvoice";
        public const String XML_COMMAND_CREATE = "CreatePRIDANIAInvoice";
        public const String XML_COMMAND_REMOVE = "RemovePRIDANIAInvoice";
        public const String XML_COMMAND_FIND = "FindPRIDANIAInvoices";

        #region Overrides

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
            return new InvoiceObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            // Search criteria are also InvoiceObjects, so they use the same fields as results.
            return new InvoiceObject();
        }

        public override int GetTimeOutValue()
        {
            // Scales the configured DataTimeout by 1000, so a setting of 30 returns 30000.
            return PrireRel.Configuration.Statics.TMCServerConfig.DataTimeout * 1000;
        }

        #endregion
    }
}
