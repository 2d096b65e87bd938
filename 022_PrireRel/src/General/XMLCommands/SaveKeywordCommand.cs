using System.Xml;

using PrireRel.Data;
using PrireRel.General.SchemaData;

namespace PrireRel.General.XMLCommands
{
	/// <summary>
	/// XMLCommand for use with TMCServer
	/// 
	/// Wraps an XML Command to update a Keyword
	/// in the database.
	/// 
	/// One responsability: implement XMLCommand.BuildXML() 
	/// </summary>
	public class SaveKeywordCommand : AbstractCommand
	{
		public const string CMD_SAVE_KEYWORD = "SaveKeyword";

		// seperator in XMLString
		private const string SEPERATOR = ";";

		/// <summary>
		/// Build an XMLDocument with necessary body-content, to update a Keyword.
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

			// Set command
			nodeList.Item(0).InnerText = CMD_SAVE_KEYWORD;

			nodeList = xmlRequest.GetElementsByTagName( "body" );

			// create element
			body = nodeList.Item(0).AppendChild( xmlRequest.CreateElement( "keyword" ) );

			lxmlElement = xmlRequest.CreateElement( "keywordId" );
			lxmlElement.InnerText = oKeyword.KeywordId;
			body.AppendChild( lxmlElement );

			xmlText = xmlRequest.CreateElement( "text" );
			xmlValue = xmlRequest.CreateElement( "value" );
			xmlSortNo = xmlRequest.CreateElement( "sortNo" );
			
			// Same parallel ";" lists as the create command, e.g. two items give text "a;b" and
			// sortNo "1;2".
			for ( li=0; li <= oKeyword.Items.Count - 1; li++)
			{
				oItem = oKeyword.Items[ li ];

				if ( li > 0 )
				{
					xmlText.InnerText += SEPERATOR;
					xmlValue.InnerText += SEPERATOR;
					xmlSortNo.InnerText += SEPERATOR;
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
