/*
 * Binds invoice patient-info records to four named XML commands. Each Get*Command override builds
 * a fresh command from one of the constants below, and both object factories return new
 * InvoicePatientInfoObject instances. The timeout is the configured basic-data timeout scaled by
 * 1000.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Invoice.DL
{
    public class InvoicePatientInfoDataManager : DataManager
    {
        public const String XML_COMMAND_UPDATE = "SavePRIDANIAPatientInfo";
        public const String XML_COMMAND_CREATE = "CreatePRIDANIAPatientInfo";
        public const String XML_COMMAND_REMOVE = "RemovePRIDANIAPatientInfo";
        public const String XML_COMMAND_FIND = "FindPRIDANIAPatientInfos";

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
            return new InvoicePatientInfoObject();
        }

        protected override DataObject GetNewCriteriaDataObject()
        {
            // Criteria use the same type as results, so a search is described by setting
            // InvoicePatientInfoObject properties.
            return new InvoicePatientInfoObject();
        }

        public override int GetTimeOutValue()
        {
            // A configured 30 gives 30000; any value above 2,147,483 no longer fits in an int
            // after scaling.
            return PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
        }

        #endregion
    }
}
