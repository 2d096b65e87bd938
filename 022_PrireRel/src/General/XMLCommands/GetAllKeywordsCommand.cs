using System.Xml;

using PrireRel.Data;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to get all Keywords from the database.
	///
	/// The Keywords are returned in string form.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class GetAllKeywordsCommand : AbstractCommand
	{
		public const string CMD_GET_ALL_KEYWORDS = "GetAllKeywords";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to get the keywords.
		/// </summary>
		/// <returns>An XMLDocument representing the keywords.</returns>
		public XmlDocument BuildXML()
		{
			// Never assigned, so the request holds only the command name.
			XmlElement lxmlElement = null;
			XmlNodeList lxmlNodeList = null;
			XmlDocument lxmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			lxmlNodeList = lxmlRequest.GetElementsByTagName( "command" );

			// add command
			lxmlNodeList.Item(0).InnerText = CMD_GET_ALL_KEYWORDS;

			// Add a parameter spec to a loose featured command
			if ( lxmlElement != null )
			{
				lxmlNodeList.Item(0).AppendChild( lxmlElement );
			}

			return lxmlRequest;
		}
	}
}
