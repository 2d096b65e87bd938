/*
 * Child details data manager that gives the base DataManager its object factories and named XML
 * commands for update, remove and find. It refuses creation by throwing on Create.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.ObdeRa.ChildDetails.DL
{
	public class ChildDetailsDataManager : DataManager
	{
		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		//XML Commands
		public const string XML_COMMAND_UPDATE					= "SaveChildDetails";
		/// <summary>
		/// Each command name is passed to the matching command object built by the overrides below.
		/// </summary>
		public const string XML_COMMAND_CREATE					= "CreateChildDetails";
		public const string XML_COMMAND_REMOVE					= "RemoveChildDetails";
		public const string XML_COMMAND_FIND						= "FindChildrensDetails";
	
		public ChildDetailsDataManager()
		{
		}

		#region ---------------= Virtual methods =-----------------

		/// <summary>
		/// Plain objects and criteria objects differ only in their XML entity tag.
		/// </summary>
		protected override DataObject GetNewDataObject()
		{
			return new ChildDetailsObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new ChildDetailsCriteriaObject();
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			return new UpdateCommand(ChildDetailsDataManager.XML_COMMAND_UPDATE);
		}

		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(ChildDetailsDataManager.XML_COMMAND_REMOVE);
		}

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
		}

		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(ChildDetailsDataManager.XML_COMMAND_CREATE);
		}

		/// <summary>
		/// Create always throws NotSupportedException, so child details cannot be created through
		/// this manager, while GetCreateCommand still returns a create command for the base class.
		/// </summary>
		public override DataObject Create(DataObject DataObj)
		{
			throw new NotSupportedException();
		}
		
		#endregion
	}
}
