using PrireRel.Data;
using System.Data.SqlClient;
using PrireRel.Data.XMLCommands;
using PrireRel.Data.Interfaces;

namespace PrireRel.ObdeRa.Language.DL
{
	/// <summary>
	/// All the methods for working with a LanguageObject. Given the object and the data it provides the methods to get data from the database
	/// </summary>
	public class LanguageDataManager : DataManager
	{
		//Internal XML commands for communication with server act as a insurance that if the server changed the names of the commands
		//we should all need to do is to change these commands and not all the application
		internal const string XML_COMMAND_UPDATE = "SaveLanguage";
		/// <summary>
		/// These names must match the command names the server knows, so a change here has to
		/// follow a change on the server.
		/// </summary>
		internal const string XML_COMMAND_CREATE = "CreateLanguage";
		internal const string XML_COMMAND_REMOVE = "RemoveLanguage";
		internal const string XML_COMMAND_FIND = "FindLanguages";


		public LanguageDataManager() : base() {}

		protected override DataObject GetNewDataObject()
		{
			// Search criteria use the same type as results, so a find request is filled in through
			// the same language fields.
			return new LanguageObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new LanguageObject();
		}
	
		protected override UpdateCommand GetUpdateCommand()
		{
			return new UpdateCommand(XML_COMMAND_UPDATE);
		}
	
		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(XML_COMMAND_REMOVE);
		}

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
		}

		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(XML_COMMAND_CREATE);
		}

        public override int GetTimeOutValue()
        {
            // The configured basic data timeout is in seconds and the caller expects milliseconds,
            // so a setting of 30 gives 30000.
            return global::PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
        }

	}
}
