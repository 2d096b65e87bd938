using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to get the CommandACL from the database.
	///
	/// The CommandACL is returned in string form.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class GetCommandACLCommand : AbstractCommand
	{
		public const string CMD_GET_COMMAND_ACL = "GetACL";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to get the command ACL.
		/// </summary>
		/// <returns>An XMLDocument representing the command ACL.</returns>
		public XmlDocument BuildXML()
		{
			// Never assigned, so the AppendChild branch below does not run and the request carries
			// only the command.
			XmlElement lxmlElement = null;
			XmlNodeList lxmlNodeList = null;
			XmlDocument lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// add command
			lxmlNodeList.Item(0).InnerText = CMD_GET_COMMAND_ACL;

			// Add a parameter spec to a loose featured command
			if ( lxmlElement != null )
			{
				lxmlNodeList.Item(0).AppendChild( lxmlElement );
			}

			return lxmlRequest;
		}
	}
}
