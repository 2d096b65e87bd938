/*
 * Binds product records to four named XML commands. Each call builds a fresh Create, Find, Remove
 * or Update command from the constants below, and new ProductObject instances are returned for
 * both results and criteria. The pattern matches InvoicePatientInfoDataManager.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Invoice.DL
{
    public class ProductDataManager : DataManager
    {
        public const String XML_COMMAND_UPDATE = "SavePRIDANIAProduct";
        public const String XML_COMMAND_CREATE = "CreatePRIDANIAProduct";
        public const String XML_COMMAND_REMOVE = "RemovePRIDANIAProduct";
        public const String XML_COMMAND_FIND = "FindPRIDANIAProducts";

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
            return new ProductObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            return new ProductObject();
        }

        public override int GetTimeOutValue()
        {
            // Scaled by 1000 as in the patient-info manager: a configured 30 gives 30000.
            return PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
        }

        #endregion
    }
}
