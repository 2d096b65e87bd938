using System.Xml;
using PrireRel.Framework;

namespace PrireRel.Data
{
    /// <summary>
    /// Hands out the envelope every request is built in.
    /// </summary>
    public abstract class AbstractRequestManager
    {
        /// <summary>
        /// A new envelope with an empty command, the token of the logged-in user and an empty body.
        /// </summary>
        public XmlDocument GetXMLRequestTemplate()
        {
            XmlDocument doc = new XmlDocument();
            doc.AppendChild(doc.CreateXmlDeclaration(Constants.XML_DOC_VERSION, "UTF-8", null));
            XmlElement envelope = (XmlElement)doc.AppendChild(doc.CreateElement(Constants.XMLTAG_ENVELOPE));
            XmlElement header = (XmlElement)envelope.AppendChild(doc.CreateElement(Constants.XMLTAG_HEADER));
            header.AppendChild(doc.CreateElement(Constants.XMLTAG_COMMAND));
            header.AppendChild(doc.CreateElement(Constants.XMLTAG_TOKEN)).InnerText = Framework.Statics.TMCUser.Token ?? "";
            header.AppendChild(doc.CreateElement(Constants.XMLTAG_CLIENT_VERSION)).InnerText = typeof(AbstractRequestManager).Assembly.GetName().Version.ToString();
            envelope.AppendChild(doc.CreateElement(Constants.XMLTAG_BODY));
            return doc;
        }
    }
}
