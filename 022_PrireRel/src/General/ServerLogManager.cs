/*
 * Sends log entries to the server at four levels. Each public Log method wraps the text in a
 * ServerLogObject with a level name and passes it to Log, which builds the XML request and posts
 * it through TMCRequest. All four DataManager command hooks use the same ServerLog command name.
 */
using System;
using System.Xml;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;
using static PrireRel.Configuration.Statics;

namespace PrireRel.General
{
	public class ServerLogManager:DataManager
	{
		public const string XML_COMMAND_LOG = "ServerLog";

		protected override CreateCommand GetCreateCommand()
		{
			return new CreateCommand(XML_COMMAND_LOG);
		}

		protected override FindCommand GetFindCommand()
		{
			return new FindCommand(XML_COMMAND_LOG);
		}

		protected override RemoveCommand GetRemoveCommand()
		{
			return new RemoveCommand(XML_COMMAND_LOG);
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			return new UpdateCommand(XML_COMMAND_LOG);
		}	

		protected override DataObject GetNewDataObject()
		{
			return new ServerLogObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new ServerLogCriteria();
		}	
		/// <summary>
		/// Get timeout value for http-request
		/// </summary>
		public override int GetTimeOutValue()
		{
			// Same scaling as the other managers: a setting of 30 becomes 30000.
			return TMCServerConfig.BasicDataTimeout * 1000;
		}

		/// <summary>
		/// Every exception is swallowed, so logging never interrupts the caller and a lost entry
		/// leaves no trace.
		/// </summary>
		private void Log(ServerLogObject slo)
		{
			try
			{
				AbstractCommand cmd = new AbstractCommand();
				XmlDocument xml = cmd.Build(slo, XML_COMMAND_LOG);
				PrireRel.Data.Statics.TMCRequest.DoRequest(xml);
			}
			catch(Exception)
			{
			}
		}
		public void LogError(string s)
		{
			Log(new ServerLogObject("error",s));
		}
		public void LogDebug(string s)
		{
			Log(new ServerLogObject("debug",s));
		}
		public void LogWarn(string s)
		{
			Log(new ServerLogObject("warn",s));
		}
		public void LogInfo(string s)
		{
			Log(new ServerLogObject("info",s));
		}
	}
}
