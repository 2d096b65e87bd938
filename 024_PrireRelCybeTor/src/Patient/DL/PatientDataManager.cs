using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.Patient.DL {
    public class PatientDataManager : DataManager {

        /// <summary>
        /// The four names below are what the overridden factory methods pass to the matching
        /// command constructors.
        /// </summary>
        public const string XML_COMMAND_UPDATE = "SavePatient";
        public const string XML_COMMAND_CREATE = "CreatePatient";
        public const string XML_COMMAND_REMOVE = "RemovePatient";
        public const string XML_COMMAND_FIND = "FindPatients";

        #region " Datamanager methods "

        /// <summary>
        /// Every call builds a fresh command instance, so no command state is shared between
        /// operations.
        /// </summary>
        protected override CreateCommand GetCreateCommand() {
            return new CreateCommand(XML_COMMAND_CREATE);
        }

        protected override FindCommand GetFindCommand() {
            return new FindCommand(XML_COMMAND_FIND);
        }

        protected override RemoveCommand GetRemoveCommand() {
            return new RemoveCommand(XML_COMMAND_REMOVE);
        }

        protected override UpdateCommand GetUpdateCommand() {
            return new UpdateCommand(XML_COMMAND_UPDATE);
        }

        protected override DataObject GetNewDataObject() {
            return new PatientObject();
        }

        /// <summary>
        /// The criteria object is a blank PatientObject, the same thing GetNewDataObject returns.
        /// </summary>
        protected override DataObject GetNewCriteriaDataObject() {
            PatientObject toReturn = new PatientObject();
            return toReturn;
        }

        /// <summary>
        /// TMCServerConfig.DataTimeout is multiplied by 1000, so a setting of 30 gives 30000.
        /// </summary>
        public override int GetTimeOutValue() {
            return TMCServerConfig.DataTimeout * 1000;
        }

        #endregion

    }
}
