/*
 * Reads and writes a user's configuration string on the server with two dedicated commands. The
 * four generic DataManager command hooks throw NotSupportedException instead. GetUserConfiguration
 * sends a UserConfigurationObject holding only the user id, parses the reply into objects and
 * returns the first one's Configuration. SetUserConfiguration sends the id and the text together,
 * and both methods swallow every exception.
 */
using System;
using System.Collections;
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.General
{
	public class UserConfigurationManager : DataManager
	{
		//Constant values for XML-communication handler.
		public const string XML_COMMAND_UPDATE = ""; 
		public const string XML_COMMAND_CREATE = ""; 
		public const string XML_COMMAND_REMOVE = ""; 
		public const string XML_COMMAND_FIND = ""; 
		public const string XML_COMMAND_GET_CONFIGURATION = "GetUserConfiguration"; 
		public const string XML_COMMAND_SET_CONFIGURATION = "SetUserConfiguration"; 

		#region Methods
		protected override CreateCommand GetCreateCommand()
		{
			throw new NotSupportedException("Not supported for this datamanager");
		}

		protected override FindCommand GetFindCommand()
		{
			throw new NotSupportedException("Not supported for this datamanager");
		}

		protected override RemoveCommand GetRemoveCommand()
		{
			throw new NotSupportedException("Not supported for this datamanager");
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			throw new NotSupportedException("Not supported for this datamanager");
		}	

		protected override DataObject GetNewDataObject()
		{
			return new UserConfigurationObject();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			return new UserConfigurationCriteria();
		}
		
		public string GetUserConfiguration(int UserId)
		{
			try
			{
				AbstractCommand cmd = new AbstractCommand();
				UserConfigurationObject uco = new UserConfigurationObject();
				System.Xml.XmlDocument CommandXml = null;
				System.Xml.XmlDocument retValue = null;
				ArrayList configurations = null;

				uco.UserId = UserId;

				CommandXml = cmd.Build(uco, XML_COMMAND_GET_CONFIGURATION);
				retValue = PrireRel.Data.Statics.TMCRequest.DoRequest(CommandXml);
				// Only the first parsed object is used; an empty list gives null.
				configurations = ParseResultToObjects(retValue, new UserConfigurationObject());
				if(configurations.Count > 0)
				{
					uco = (UserConfigurationObject)configurations[0];
					if(uco != null)
					{
						return uco.Configuration;
					}
					return null;
				}
				else
				{
					return null;
				}
			}
			catch(Exception)
			{
				// Any failure, including a failed request, also gives null, so callers cannot tell
				// a failure from a missing configuration.
				return null;
			}
		}
		
		public void SetUserConfiguration(int userId, string Configuration)
		{
			try
			{
				AbstractCommand cmd = new AbstractCommand();
				UserConfigurationObject uco = new UserConfigurationObject();

				uco.UserId = userId;
				uco.Configuration = Configuration;
				System.Xml.XmlDocument CommandXml = cmd.Build(uco, XML_COMMAND_SET_CONFIGURATION);
				// The reply is ignored and failures are swallowed, so a lost save is silent.
				PrireRel.Data.Statics.TMCRequest.DoRequest(CommandXml);
			}
			catch(Exception)
			{
			}
		}
		#endregion

		//Misc. routines and functions
		public override int GetTimeOutValue()
		{
			// Returns 0, whereas the other managers here scale a configured timeout.
			return 0;
		}
	}
}
