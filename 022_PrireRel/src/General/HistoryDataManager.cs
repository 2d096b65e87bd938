/*
 * Data manager for history entries that only supports searching. The find command is built with
 * the FindHistory name, and the create, remove and update hooks throw NotSupportedException. New
 * results and search criteria are created as HistoryObject and HistoryCriteriaObject.
 */
namespace PrireRel.General
{
	using PrireRel.Data;
	using PrireRel.Data.XMLCommands;

	/// <summary>
	/// Provides management of History Objects.
	/// </summary>
	public class HistoryDataManager : DataManager
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// These names are left empty because the matching Get methods throw before any command
		/// would be built.
		/// </summary>
		public const string XML_COMMAND_UPDATE		= "";
		public const string XML_COMMAND_CREATE		= ""; 
		public const string XML_COMMAND_REMOVE		= ""; 
		public const string XML_COMMAND_FIND		= "FindHistory";

		protected override CreateCommand GetCreateCommand()
		{
			// The message is logged at debug level and then thrown, so the caller gets the same
			// text.
			string message = "Creating history is not supported";
			log.Debug(message);
			throw new System.NotSupportedException(message);
		}
		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
		}
		protected override RemoveCommand GetRemoveCommand()
		{
			throw new System.NotSupportedException("Deleting history not supported");
		}
		protected override UpdateCommand GetUpdateCommand()
		{
			throw new System.NotSupportedException("Updating  history not supported");
		}

		protected override DataObject GetNewDataObject()
		{
			return new HistoryObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new HistoryCriteriaObject();
		}

		public override int GetTimeOutValue()
		{
			return 0;
		}
	}
}
