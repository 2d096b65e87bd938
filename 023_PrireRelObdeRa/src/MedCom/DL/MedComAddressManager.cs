/*
 * Configures the generic DataManager for MedCom addresses by supplying four server command names,
 * the object types it creates and a timeout. The base class presumably calls these factory
 * overrides for create, find, update and remove. The returned objects are MedComAddressObject for
 * records and MedComAddressCriteria for searches.
 */
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.MedCom.DL
{
	/// <summary>
	/// Summary description for MedComAddressManager.
	/// </summary>
	public class MedComAddressManager : DataManager
	{
		public const string XML_COMMAND_UPDATE = "SaveMedComAddress";
		public const string XML_COMMAND_CREATE = "CreateMedComAddress";
		public const string XML_COMMAND_REMOVE = "RemovMedComAddress";
		public const string XML_COMMAND_FIND = "FindMedComAddresss";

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
			return new MedComAddressObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new MedComAddressCriteria();
		}

		/// <summary>
		/// Scales the configured basic data timeout by 1000, so a configured 30 gives 30000.
		/// </summary>
		public override int GetTimeOutValue()
		{
			return TMCServerConfig.BasicDataTimeout * 1000;
		}
	}
}
