using System;

using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General.SchemaData
{
	/// <summary>
	/// Summary description for SchemaDataManager.
	/// </summary>
	public class SchemaDataManager: DataManager
	{
		public const string XML_COMMAND_FIND = "FindSchemaDatas";

		#region Implement DataManager calls
		protected override CreateCommand GetCreateCommand()
		{
			// Schema data is read-only through this manager; changes go through the schema
			// definitions instead.
			throw new System.NotSupportedException("Use SchemaDefinitions");
		}

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
				}

		protected override RemoveCommand GetRemoveCommand()
		{
			throw new System.NotSupportedException("Use SchemaDefinitions");
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			throw new System.NotSupportedException("Use SchemaDefinitions");
		}

		protected override DataObject GetNewDataObject()
		{
			return new SchemaDataObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new SchemaDataCriteria();
				}

		/// <summary>
		/// Set the default list timeout for schemas from the basic data timeout setting (in seconds)
		/// </summary>
		/// <returns>Timeout value in milli seconds</returns>
		public override int GetTimeOutValue()
		{
			// BasicDataTimeout is in seconds; e.g. 30 becomes 30000 milliseconds.
			return PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout * 1000;
		}

		#endregion
	}
}
