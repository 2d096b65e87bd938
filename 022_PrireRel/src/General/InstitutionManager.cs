namespace PrireRel.General
{
	using PrireRel.Data;
	using PrireRel.Data.XMLCommands;

	/// <summary>
	/// Provides management of Institution Objects.
	/// </summary>
	public class InstitutionManager : DataManager
	{
		/// <summary>
		/// Public Identifiers to the XMLCommand Objects passed to server.
		/// </summary>
		public const string XML_COMMAND_UPDATE		= "SaveInstitution";
		public const string XML_COMMAND_CREATE		= "CreateInstitution";
		public const string XML_COMMAND_REMOVE		= "RemoveInstitution";
		public const string XML_COMMAND_FIND		= "FindInstitutionsNew"; 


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
		/// <summary>
		/// return a new instance of a DataObject containing an InstitutionObject. 
		/// </summary>
		protected override DataObject GetNewDataObject()
		{
			return new InstitutionObject();
		}
		protected override DataObject GetNewCriteriaDataObject()
		{
			return new InstitutionCriteriaNew();
		}

		public override int GetTimeOutValue()
		{
			// The configured timeout is in seconds; it is multiplied by 1000 to give milliseconds,
			// so 30 becomes 30000.
			return Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
		}
	}
}
