using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to remove a CommandACLEntry from the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class RemoveCommandACLEntryCommand : AbstractCommand
	{
		public const string COMMAND = "RemoveACLEntry";

		/// <summary>
		/// Build an XMLDocument with necessary body-content
		/// </summary>
		/// <returns>An XMLDocument to remove the command</returns>
		public XmlDocument BuildXML( string CommandId )
		{
			XmlElement lxmlElement = null;
			XmlNodeList lxmlNodeList = null;
			XmlDocument	lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// Set the command
			lxmlNodeList.Item(0).InnerText = COMMAND;

			lxmlNodeList = lxmlRequest.GetElementsByTagName( "body" );

			// A null CommandId leaves the body empty rather than sending an empty commandId
			// element.
			if ( CommandId != null )
			{
				lxmlElement = lxmlRequest.CreateElement( "commandId" );
				lxmlElement.InnerText = CommandId;
			}

			if ( lxmlElement != null )
			{
				lxmlNodeList.Item(0).AppendChild( lxmlElement );
			}

			return lxmlRequest;
		}
	}
}
