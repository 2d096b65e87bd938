/*
 * Lets the shared DataManager machinery look up zip codes. It supplies a find command named
 * FindZips, builds ZipObject results and ZipCriteria criteria objects, and sets a ten-minute
 * timeout. Create, remove and update are refused by throwing NotSupportedException, so callers
 * must not try to change zip records through this manager.
 */
using System;
using System.Reflection;

using log4net;

using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
	/// <summary>
	/// Summary description for ZipManager.
	/// </summary>
	public class ZipManager : DataManager
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public const string XML_COMMAND_UPDATE = "";
		public const string XML_COMMAND_CREATE = "";
		public const string XML_COMMAND_REMOVE = "";
		public const string XML_COMMAND_FIND = "FindZips";

		#region ImplementDatacalls
		protected override CreateCommand GetCreateCommand()
		{
			string message = "Creating zip codes not supported";
			log.Debug(message);
			// Logs the refusal at debug level before throwing; the remove and update overrides
			// throw without logging.
			throw new System.NotSupportedException(message);
		}

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_FIND);
					}

		protected override RemoveCommand GetRemoveCommand()
		{
			throw new System.NotSupportedException("Deleting zip codes not supported");
				}

		protected override UpdateCommand GetUpdateCommand()
		{
            throw new System.NotSupportedException("Updating  zip codes not supported");
        }

		protected override DataObject GetNewDataObject()
		{
					return new ZipObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new ZipCriteria();
		}

		/// <summary>
		/// Set the default liste timeout for zip-codes (600 sec)...
		/// </summary>
		/// <returns>Timeout value in milli seconds</returns>
		public override int GetTimeOutValue()
		{
			// 600 seconds times 1000 gives 600000 milliseconds.
			return 600000;
		}
		#endregion
	}
}
