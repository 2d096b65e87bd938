using System;
using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to create a CommandACLEntry
	/// in the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class CreateCommandACLEntryCommand : AbstractCommand
	{
		public const string COMMAND = "CreateACLEntry";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to create a new Command ACL-Entry.
		/// </summary>
		/// <returns>An XMLDocument representing the CommandACLEntry</returns>
		public XmlDocument BuildXML( CommandACLEntry Element )
		{
			XmlElement lxmlElement = null;
			XmlNode body = null;
			XmlNodeList lxmlNodeList = null;
			XmlElement lxmlRoles = null;
			int li = 0;
			string lstrRoleId = null;
			// Each call gets a template; "command" and "body" are assumed present, or Item(0)
			// returns null and the next line throws.
			XmlDocument	lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// Set the command
			lxmlNodeList.Item(0).InnerText = COMMAND;

			lxmlNodeList = lxmlRequest.GetElementsByTagName( "body" );
	        
			// create element
			body = lxmlNodeList.Item(0).AppendChild( lxmlRequest.CreateElement( "aclEntry" ) );

			lxmlElement = lxmlRequest.CreateElement( "commandId" );
			lxmlElement.InnerText = Element.CommandId;
			body.AppendChild( lxmlElement );

			lxmlRoles = lxmlRequest.CreateElement( "role" );
			
			// Roles are joined into one ";"-separated text, e.g. roles 3 and 7 give "3;7"; no
			// roles leave an empty role element.
			for ( li=0; li <= Element.Roles.Count - 1; li++)
			{
				// first get values to a string
				lstrRoleId = System.Convert.ToString( Element.Roles[ li ] );

				if ( li > 0 )
				{
					lxmlRoles.InnerText += ";";
				}

				lxmlRoles.InnerText += lstrRoleId;
			}

			body.AppendChild( lxmlRoles );

			return lxmlRequest;
		}
	}
}
