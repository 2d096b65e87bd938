/*
 * Adapts PrireRel.Data.DataManager to team records by overriding its factory hooks. They return
 * TeamObject for a record, TeamCriteriaObject for search criteria, and one XML command object per
 * operation, each built from the matching name constant below.
 */
namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamDataManager.
	/// </summary>
	public class TeamDataManager : PrireRel.Data.DataManager
	{
		/// <summary>
		/// These are the command names given to the XML command constructors; each override builds
		/// a fresh command from one of them on every call.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveTSTeam";
		public const string XML_COMMAND_CREATE = "CreateTSTeam";
		public const string XML_COMMAND_REMOVE = "RemoveTSTeam";
		public const string XML_COMMAND_FIND = "FindTSTeams";

		public TeamDataManager()
		{
		}

		protected override PrireRel.Data.DataObject GetNewDataObject()
		{
			return new PrireRel.CybeTor.Team.DL.TeamObject();
		}
		protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
		{
			return new PrireRel.CybeTor.Team.DL.TeamCriteriaObject();
		}
		protected override PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
		{
			return new PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE);
		}
		protected override PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
		{
			return new PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE);
		}
		protected override PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
		{
			return new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND);
		}
		protected override PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
		{
			return new PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE);
		}

    }//end class
} //end namespace PrireRel.CybeTor.Team.DL
