using PrireRel.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.Data.XMLCommands;

namespace PrireRel.ObdeRa.Parent.DL
{
	/// <summary>
	///  Data manager that encapsulates ObdeRa parent data storage.
	/// </summary>
	public class ParentDataManager : DataManager 
	{
		/// <summary>
		/// These names must match the command names the server accepts; renaming one breaks that
		/// operation without any compile-time error.
		/// </summary>
		internal const string XML_COMMAND_UPDATE	= "SaveParent";
		internal const string XML_COMMAND_CREATE	= "CreateParent";
		internal const string XML_COMMAND_REMOVE	= "RemoveParent";
		internal const string XML_COMMAND_FIND		= "FindParents";

		/// <summary>
		/// Default contructor.
		/// </summary>
		public ParentDataManager() : base() 
		{
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// data object.
		/// </summary>
		/// <returns></returns>
		protected override DataObject GetNewDataObject()
		{
			// The base class calls this to get an empty object to fill from find results, so
			// results come back as ParentObject.
			return new ParentObject();
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// criteria data object.
		/// </summary>
		/// <returns></returns>
		protected override DataObject GetNewCriteriaDataObject() 
		{
			// Criteria come back as ParentCriteriaObject so that they serialize under the criteria
			// tag rather than the parent entity tag.
			return new ParentCriteriaObject();
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// XML command object.
		/// </summary>
		/// <returns></returns>
		protected override UpdateCommand GetUpdateCommand() 
		{
			// Each call returns a fresh command bound to the save command name.
			return new UpdateCommand(XML_COMMAND_UPDATE);
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// XML command object.
		/// </summary>
		/// <returns></returns>
		protected override RemoveCommand GetRemoveCommand() 
		{
			return new RemoveCommand(XML_COMMAND_REMOVE);
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// XML command object.
		/// </summary>
		/// <returns></returns>
		protected override FindCommand GetFindCommand() 
		{
			return new FindCommand(XML_COMMAND_FIND);
		}

		/// <summary>
		/// Overrides base class to create ObdeRa-specific
		/// XML command object.
		/// </summary>
		/// <returns></returns>
		protected override CreateCommand GetCreateCommand() 
		{
			return new CreateCommand(XML_COMMAND_CREATE);
		}
	}
}
