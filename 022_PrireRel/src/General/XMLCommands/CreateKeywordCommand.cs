using System.Xml;

using PrireRel.Data;
using PrireRel.General.SchemaData;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to create a Keyword
	/// in the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class CreateKeywordCommand : AbstractCommand
	{
		public const string CMD_CREATE_KEYWORD = "CreateKeyword";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to create a new Keyword.
		/// </summary>
		/// <returns>An XMLDocument representing the Keyword</returns>
		public XmlDocument BuildXML( Keyword oKeyword )
		{
			XmlElement lxmlElement = null;
			XmlNode body = null;
			XmlNodeList nodeList = null;
			XmlElement xmlText = null;
			XmlElement xmlValue = null;
			XmlElement xmlSortNo = null;
			int li = 0;
			KeywordItem oItem = null;
			XmlDocument xmlRequest = PrireRel.Data.Statics.TMCRequestManager.GetXMLRequestTemplate();

			// Get command element
			nodeList = xmlRequest.GetElementsByTagName( "command" );

			// Set the command
			nodeList.Item(0).InnerText = CMD_CREATE_KEYWORD;

			nodeList = xmlRequest.GetElementsByTagName( "body" );
	        
			// create element
			body = nodeList.Item(0).AppendChild( xmlRequest.CreateElement( "keyword" ) );

			lxmlElement = xmlRequest.CreateElement( "keywordId" );
			lxmlElement.InnerText = oKeyword.KeywordId;
			body.AppendChild( lxmlElement );

			xmlText = xmlRequest.CreateElement( "text" );
			xmlValue = xmlRequest.CreateElement( "value" );
			xmlSortNo = xmlRequest.CreateElement( "sortNo" );
			
			// The three lists are parallel: position n in text, value and sortNo belongs to item
			// n. A ";" inside a text or value shifts that alignment.
			for ( li=0; li <= oKeyword.Items.Count - 1; li++)
			{
				oItem = oKeyword.Items[ li ];

				if ( li > 0 )
				{
					xmlText.InnerText += ";";
					xmlValue.InnerText += ";";
					xmlSortNo.InnerText += ";";
				}

				xmlText.InnerText += oItem.Text;
				xmlValue.InnerText += oItem.Value;
				xmlSortNo.InnerText += oItem.SortNo.ToString();
			}

			body.AppendChild( xmlText );
			body.AppendChild( xmlValue );
			body.AppendChild( xmlSortNo );

			return xmlRequest;
		}
	}
}
