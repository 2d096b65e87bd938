using PrireRel.Data;

namespace PrireRel.ObdeRa.Relation.DL
{
	/// <summary>
	/// A datamanager for management of entity-relation objects from the storage.<br/>
	/// <br/>
	/// The datamanager knows about the data-commands only and have no specific information about the
	/// database-layer of the relation-module.
	/// </summary>
	/// <seealso cref="PrireRel.Data.DataManager"/>
	/// <seealso cref="EntityRelationObject"/>
	/// <seealso cref="EntityRelationCriteriaObject"/>
	public class EntityRelationDataManager : DataManager
	{
		/// <summary>
		/// These names must match the data commands known to the storage layer, so renaming any of
		/// them breaks the matching operation.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveEntityRelation";		
		public const string XML_COMMAND_CREATE = "CreateEntityRelation";		
		public const string XML_COMMAND_REMOVE = "RemoveEntityRelation";		
		public const string XML_COMMAND_FIND = "FindEntityRelations";		


		/// <summary>
		/// The default constructor for the Datamanager
		/// </summary>
		public EntityRelationDataManager(): base(){}

		/// <summary>
		/// Returns a new data-object for the specific datamanager.<br></br>
		/// <br></br>
		/// This method is used internally by the datamanager to handle the data of this type
		/// during read/write to storage.<br></br>
		/// <br></br>
		/// One example of ressource type is the "EntityRelationObject".
		/// </summary>
		/// <returns>A new data-object of specific type for this datamanager.</returns>
		override protected DataObject GetNewDataObject()
		{
			// The base manager fills this object when reading or writing relations, so the type
			// returned here decides which items and key tags are used.
			return new EntityRelationObject();
		}

		/// <summary>
		/// Returns a new data-criteria-object for the specific datamanager.<br></br>
		/// <br></br>
		/// This method is used internally by the datamanager to handle the criteria-data of this type
		/// during read/write to storage.<br></br>
		/// <br></br>
		/// One example of ressource type is the "EntityRelationCriteriaObject".
		/// </summary>
		/// <returns>A new data-object of specific type for this datamanager.</returns>
		override protected DataObject GetNewCriteriaDataObject()
		{
			// Search criteria travel in a separate criteria object, which keeps the criteria
			// element tag apart from the stored relation tag.
			return new EntityRelationCriteriaObject();
		}

		/// <summary>
		/// Get the xml command used for updating referenced entityRelations.
		/// </summary>		
		/// <returns>
		/// Returns a valid update command for the entityRelation-specific
		/// operations.    		
		/// </returns>
		/// <remarks>
		/// This method will always return an updatecommand with the tagname "SaveEntityRelation".
		/// </remarks>
		override protected PrireRel.Data.XMLCommands.UpdateCommand GetUpdateCommand()
		{
			// A new command is built on every call, so no command state carries over from one save
			// to the next.
			return new PrireRel.Data.XMLCommands.UpdateCommand(XML_COMMAND_UPDATE);
		}

		/// <summary>
		/// Get the xml command used for removing one or more entityRelations.
		/// </summary>		
		/// <returns>
		/// Returns a valid remove command for the entityRelation-specific
		/// operations.
		/// </returns>
		/// <remarks>
		/// This method will always return a removecommand with the tagname "RemoveEntityRelation".
		/// </remarks>
		override protected PrireRel.Data.XMLCommands.RemoveCommand GetRemoveCommand()
		{
			// The remove command takes its name from the constant above; both must change together
			// or removal calls a command the storage does not know.
			return new PrireRel.Data.XMLCommands.RemoveCommand(XML_COMMAND_REMOVE);
		}

		/// <summary>
		/// Get the xml command used for finding one or more entityRelations.
		/// </summary>		
		/// <returns>
		/// Returns a valid find command for the entityRelation-specific
		/// operations.
		/// </returns>
		/// <remarks>
		/// This method will always return a findcommand with the tagname "FindEntityRelations".
		/// </remarks>
		override protected PrireRel.Data.XMLCommands.FindCommand GetFindCommand()
		{
			// The find command is paired with the criteria object, whose tag marks the filter sent
			// along with this command.
			return new PrireRel.Data.XMLCommands.FindCommand(XML_COMMAND_FIND);
		}

		/// <summary>
		/// Get the xml command used for creating entityRelations.
		/// </summary>		
		/// <returns>
		/// Returns a valid create command for the entityRelation-specific
		/// operations.
		/// </returns>
		/// <remarks>
		/// This method will always return a createcommand with the tagname "CreateEntityRelation".
		/// </remarks>
		override protected PrireRel.Data.XMLCommands.CreateCommand GetCreateCommand()
		{
			// Creation uses its own command, separate from the save command, so new relations and
			// updates of existing ones reach different data commands.
			return new PrireRel.Data.XMLCommands.CreateCommand(XML_COMMAND_CREATE);
		}		
	}
}
