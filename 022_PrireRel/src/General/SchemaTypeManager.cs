using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
	/// <summary>
	/// This manager for datahandling of a SchemaType.
	/// It is used for doseage-regeneration-assistant and vaccination
	/// These scemas are preperation-schemas - standard-catalogues of SKSKodes of medicinal products
	/// </summary>
	public class SchemaTypeManager:DataManager
	{

		public const string XML_COMMAND_UPDATE = "SaveSchemaType";
		public const string XML_COMMAND_CREATE = "CreateSchemaType";
		public const string XML_COMMAND_REMOVE = "RemoveSchemaType";
		public const string XML_COMMAND_FIND = "FindSchemaTypes";

        #region Methods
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
			return new SchemaTypeObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new SchemaTypeCriteria();
		}	
		
		/// <summary>
		/// Get timeout value for http-request
		/// </summary>
		public override int GetTimeOutValue()
		{
			// BasicDataTimeout is in seconds; multiplying by 1000 gives the milliseconds the
			// request expects.
			return Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
		}
        #endregion
    }
}
