/*
 * Gives the DataManager base the help-text specifics it asks for through these overrides: empty
 * HelpTextObject instances, and one server XML command per create, find, save and remove. Each
 * command is built from its name constant on every call.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.HelpText.DL
{
	/// <summary>
	/// Reads and writes the help texts through the XML commands of the server.
	/// </summary>
	public class HelpTextDataManager : DataManager
	{
		internal const string XML_COMMAND_UPDATE = "SaveHelpText";
		internal const string XML_COMMAND_CREATE = "CreateHelpText";
		internal const string XML_COMMAND_REMOVE = "RemoveHelpText";
		internal const string XML_COMMAND_FIND = "FindHelpTexts";

		public HelpTextDataManager() : base() {}

		protected override DataObject GetNewDataObject()
		{
			return new HelpTextObject();
		}

		/// <summary>
		/// Search criteria use the same HelpTextObject type as the results.
		/// </summary>
		protected override DataObject GetNewCriteriaDataObject()
		{
			return new HelpTextObject();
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
	}
}
