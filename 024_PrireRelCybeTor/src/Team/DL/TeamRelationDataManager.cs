/*
 * Adapts PrireRel.Data.DataManager to records that link a dentist to a team. It returns
 * TeamRelationObject and its criteria subclass as the object factories, plus one XML command per
 * operation named by the constants below.
 */
namespace PrireRel.CybeTor.Team.DL
{
	/// <summary>
	/// Summary description for TeamRelationDataManager.
	/// </summary>
	public class TeamRelationDataManager : PrireRel.Data.DataManager
	{
		/// <summary>
		/// Each override returns a new command built from one of these names, so renaming a
		/// constant changes the name that every command of that kind carries.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveTSStudentTeamRelation";
		public const string XML_COMMAND_CREATE = "CreateTSStudentTeamRelation";
		public const string XML_COMMAND_REMOVE = "RemoveTSStudentTeamRelation";
		public const string XML_COMMAND_FIND = "FindTSStudentTeamRelations";

		public TeamRelationDataManager()
		{
		}

		protected override PrireRel.Data.DataObject GetNewDataObject()
		{
			return new PrireRel.CybeTor.Team.DL.TeamRelationObject();
		}
		protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
		{
			return new PrireRel.CybeTor.Team.DL.TeamRelationCriteriaObject();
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
