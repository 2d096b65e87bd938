/*
 * Supplies the base DataManager with what it needs for invoice lines: one named server command per
 * operation, a new InvoiceItemObject for results and for search criteria, and a timeout. Each
 * command override builds a new command from its constant on every call, so no command object is
 * shared between operations.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Invoice.DL
{
    /// <summary>
    /// Handles invoice lines through the named server commands below, with InvoiceItemObject for both
    /// results and search criteria.
    /// </summary>
    public class InvoiceItemDataManager : DataManager
    {
        /// <summary>
        /// Names must match the server commands; changing one breaks that operation.
        /// </summary>
        public const String XML_COMMAND_UPDATE = "SavePRIDANIAInvoiceItem";
        public const String XML_COMMAND_CREATE = "CreatePRIDANIAInvoiceItem";
        public const String XML_COMMAND_REMOVE = "RemovePRIDANIAInvoiceItem";
        public const String XML_COMMAND_FIND = "FindPRIDANIAInvoiceItems";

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
            return new InvoiceItemObject();
        }

        /// <summary>
        /// Criteria use the same object type as results, and a new instance on each call means
        /// fields set for one search do not carry into the next.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject()
        {
            return new InvoiceItemObject();
        }

        public override int GetTimeOutValue()
        {
            // Scales the configured DataTimeout by 1000, so a DataTimeout of 30 yields 30000.
            return PrireRel.Configuration.Statics.TMCServerConfig.DataTimeout * 1000;
        }

        #endregion
    }
}
