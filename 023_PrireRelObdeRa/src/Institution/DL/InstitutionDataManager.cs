using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Institution.DL
{
	/// <summary>
	/// InstitutionDataManager can be used to
	/// read, modify, save, remove and create institution data objects in the database.
	/// </summary>
	public class InstitutionDataManager : DataManager
	{
		/// <summary>
		/// XML command to update an institution.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveInstitution";
		/// <summary>
		/// XML command to create a new institution.
		/// </summary>
		public const string XML_COMMAND_CREATE = "CreateInstitution";
		/// <summary>
		/// XML command to remove an institution.
		/// </summary>
		public const string XML_COMMAND_REMOVE = "RemoveInstitution";
		/// <summary>
		/// XML command to find an institution using certain filtering parameters.
		/// </summary>
		public const string XML_COMMAND_FIND = "FindInstitutions";
		/// <summary>
		/// The constructor. Does nothing special at the moment.
		/// </summary>
		public InstitutionDataManager()
		{
		}
		/// <summary>
		/// Gets a new <see cref="InstitutionObject"/>.
		/// </summary>
		/// <returns>An <see cref="InstitutionObject"/>.</returns>
		protected override DataObject GetNewDataObject()
		{
			// The base manager calls this when it needs a blank record, so it must return an
			// InstitutionObject for institution reads and creates to fill the right fields.
			return new InstitutionObject();
		}
		/// <summary>
		/// Gets a new <see cref="InstitutionCriteriaObject"/>.
		/// </summary>
		/// <returns>An <see cref="InstitutionCriteriaObject"/>.</returns>
		protected override DataObject GetNewCriteriaDataObject()
		{
			// Find criteria use their own object type, kept apart from the record type returned by
			// GetNewDataObject.
			return new InstitutionCriteriaObject();
		}
		/// <summary>
		/// Get an update <see cref="UpdateCommand"/>.
		/// </summary>
		/// <returns>An update <see cref="UpdateCommand"/>.</returns>
		protected override UpdateCommand GetUpdateCommand()
		{
			// The command name must match the server-side command exactly, so renaming
			// XML_COMMAND_UPDATE breaks saving.
			return new UpdateCommand(XML_COMMAND_UPDATE);
		}
		/// <summary>
		/// Get a remove <see cref="RemoveCommand"/>.
		/// </summary>
		/// <returns>A remove <see cref="RemoveCommand"/>.</returns>
		protected override RemoveCommand GetRemoveCommand()
		{
			// A new command is built on every call, so no command state is shared between
			// removals.
			return new RemoveCommand(XML_COMMAND_REMOVE);
		}
		/// <summary>
		/// Get a find <see cref="FindCommand"/>.
		/// </summary>
		/// <returns>A find <see cref="FindCommand"/>.</returns>
		protected override FindCommand GetFindCommand()
		{
			// Filtering fields come from the InstitutionCriteriaObject, not from an
			// InstitutionObject.
			return new FindCommand(XML_COMMAND_FIND);
		}
		/// <summary>
		/// Get a create <see cref="CreateCommand"/>.
		/// </summary>
		/// <returns>A create <see cref="CreateCommand"/>.</returns>
		protected override CreateCommand GetCreateCommand()
		{
			// Create uses its own command name, separate from the save used for existing records.
			return new CreateCommand(XML_COMMAND_CREATE);
		}
	}
}
