/*
 * Adapts PrireRel.Data.DataManager to waiting-list categories. The object factories return
 * WaitingListCategoryObject and its criteria subclass, each command override builds a new command
 * from the matching name constant, and the timeout comes from server configuration.
 */
namespace PrireRel.CybeTor.WaitingListCategory.DL
{
	/// <summary>
	/// Summary description for WaitingListCategoryDataManager.
	/// </summary>
	public class WaitingListCategoryDataManager : PrireRel.Data.DataManager
	{
		/// <summary>
		/// These are the names given to the XML command constructors below, one each for the
		/// create, save, remove and find operations.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveWaitingListCategory";
		public const string XML_COMMAND_CREATE = "CreateWaitingListCategory";
		public const string XML_COMMAND_REMOVE = "RemoveWaitingListCategory";
		public const string XML_COMMAND_FIND = "FindWaitingListCategories";

		public WaitingListCategoryDataManager()
		{
		}

		/// <summary>
		/// Returns a fresh object on every call, so callers never share instances.
		/// </summary>
		protected override PrireRel.Data.DataObject GetNewDataObject()
		{
			return new PrireRel.CybeTor.WaitingListCategory.DL.WaitingListCategoryObject();
		}
		protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
		{
			return new PrireRel.CybeTor.WaitingListCategory.DL.WaitingListCategoryCriteriaObject();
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
		public override int GetTimeOutValue()
		{
			// Scales the configured BasicDataTimeout by 1000, so a setting of 30 yields 30000.
			return PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
		}

    }//end class
} //end namespace PrireRel.CybeTor.WaitingListCategory.DL
