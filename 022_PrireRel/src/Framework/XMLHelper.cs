/*
 * Returns the inner text of the first element anywhere in the document with the given name, or
 * null when none exists.
 */
using System.Xml;

namespace PrireRel.Framework
{
    class XMLHelper
    {
        public static string GetXmlElementValue(XmlDocument Doc, string elementName)
        {
            XmlNode node = null;
            {
                // elementName is spliced into the XPath expression, so it must be a valid name.
                node = Doc.SelectSingleNode("//" + elementName);
                if (node != null)
                {
                    return node.InnerText;
                }
                else
                {
                    return null;
                }
            }
        }
    }
}
