/*
 * Binds the contact data object types to named XML commands for a generic data manager base class.
 * The base class gets fresh data and criteria objects through the instancing overrides, and gets
 * one command each for find, create, remove and update from the command overrides. Each command is
 * built only from its constant name, so the constants are the whole link between an operation and
 * its command.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

using PrireRel.CybeTor.MedCom.DL;

namespace PrireRel.CybeTor.MedCom.DL
{
	public class MedComContactDataManager : DataManager
	{
		#region XML Commands
		/// <summary>
		/// Update maps to the name beginning with Save, not Update; keep each constant paired with
		/// the getter that builds its command type.
		/// </summary>
		public const string XML_COMMAND_UPDATE = "SaveMedComContact";
		public const string XML_COMMAND_CREATE = "CreateMedComContact";
		public const string XML_COMMAND_REMOVE = "RemoveMedComContact";
		public const string XML_COMMAND_FIND = "FindMedComContacts";
		#endregion XML Commands

		public MedComContactDataManager()
		{
		}

		#region Instancing

		protected override DataObject GetNewDataObject()
		{
			return new MedComContactObject();
		}
		
		/// <summary>
		/// Finds get the criteria subclass, which carries the same fields as a contact object.
		/// </summary>
		protected override DataObject GetNewCriteriaDataObject()
		{
			return new MedComContactCriteriaObject();
		}

		#endregion Instancing

		#region XML Commands

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
		}

		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(XML_COMMAND_CREATE);
		}

		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(XML_COMMAND_REMOVE);
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			return new UpdateCommand(XML_COMMAND_UPDATE);
		}

		#endregion XML Commands
	}
}
