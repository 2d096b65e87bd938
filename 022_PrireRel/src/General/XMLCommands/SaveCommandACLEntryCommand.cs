using System;
using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to update a CommandACLEntry
	/// in the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class SaveCommandACLEntryCommand : AbstractCommand
	{
		public const string COMMAND = "SaveACLEntry";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to update a CommandACLEntry.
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
			XmlDocument	lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();
		
			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// Set command
			lxmlNodeList.Item(0).InnerText = COMMAND;

			lxmlNodeList = lxmlRequest.GetElementsByTagName( "body" );

			// create element
			body = lxmlNodeList.Item(0).AppendChild( lxmlRequest.CreateElement( "aclEntry" ) );

			// A null CommandId gives an empty commandId element.
			lxmlElement = lxmlRequest.CreateElement( "commandId" );
			lxmlElement.InnerText = Element.CommandId;
			body.AppendChild( lxmlElement );

			lxmlRoles = lxmlRequest.CreateElement( "role" );
			
			// Same ";" joining as the create command, e.g. roles 3 and 7 give "3;7".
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
