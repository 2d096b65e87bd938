using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to find CommandACLEntries in the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class FindCommandACLEntriesCommand : AbstractCommand
	{
		public const string COMMAND = "FindACLEntries";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to find CommandACLEntries with specified criterias.
		/// 
		/// This will return all, when no criterias is specified
		/// </summary>
		/// <returns>An XMLDocument representing the find command</returns>
		public XmlDocument BuildXML( CommandACLEntryCriteria Criteria )
		{
			XmlNodeList lxmlNodeList = null;
			XmlDocument	lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// Set the command
			lxmlNodeList.Item(0).InnerText = COMMAND;

			// Get body element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "body" );

			// Add elements for each (not null) criteria
			if ( Criteria.CommandId != null ) 
			{
				XmlElement lxmlElement = null;
				lxmlElement = lxmlRequest.CreateElement( "commandId" );
				lxmlElement.InnerText = Criteria.CommandId;
				lxmlNodeList.Item(0).AppendChild( lxmlElement);
			}

			return lxmlRequest;
		}
	}
}
