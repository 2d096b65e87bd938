using System.Xml;

using PrireRel.Data;
using PrireRel.General.SchemaData;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to remove a Keyword from the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class RemoveKeywordCommand : AbstractCommand
	{
		public const string CMD_REMOVE_KEYWORD = "RemoveKeyword";

		/// <summary>
		/// Build an XMLDocument with necessary body-content
		/// </summary>
		/// <returns>An XMLDocument to remove the keyword</returns>
		public XmlDocument BuildXML( string KeywordId )
		{
			XmlElement lxmlElement = null;
			XmlNode body = null;
			XmlNodeList nodeList = null;
			XmlDocument	xmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			nodeList = xmlRequest.GetElementsByTagName( "command" );

			// Set the command
			nodeList.Item(0).InnerText = CMD_REMOVE_KEYWORD;

			nodeList = xmlRequest.GetElementsByTagName( "body" );

			body = nodeList.Item(0).AppendChild( xmlRequest.CreateElement( "keyword" ) );

			// Always added, even when KeywordId is null, which gives an empty element.
			lxmlElement = xmlRequest.CreateElement( "keywordId" );
			lxmlElement.InnerText = KeywordId;
			body.AppendChild( lxmlElement );

			return xmlRequest;
		}
	}
}
