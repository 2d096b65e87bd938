/*
 * Builds a find request. Build from AbstractCommand lays out the criteria under the command name.
 * When cache headers are given, a cacheHeaders element is then appended to the request body, with
 * one cacheHeader element for each cached object carrying its UniqueKey and LastChecked as
 * attributes.
 */
using System.Xml;

namespace PrireRel.Data.XMLCommands
{
    /// <summary>
    /// Sends a criteria object to the server under the manager's find command, followed by the
    /// cache headers of the objects the client already holds.
    /// </summary>
    public class FindCommand : AbstractCommand
    {
        public const string XMLTAG_CACHE_HEADERS = "cacheHeaders";
        public const string XMLTAG_CACHE_HEADER = "cacheHeader";

        private readonly string command;

        public FindCommand(string Command)
        {
            command = Command;
        }

        public XmlDocument BuildXML(DataObject Criteria)
        {
            return BuildXML(Criteria, null);
        }

        public XmlDocument BuildXML(DataObject Criteria, CacheHeader[] CacheHeaders)
        {
            XmlDocument request = Build(Criteria, command);
            // A null or empty array adds no cacheHeaders element at all, so the request looks the
            // same as one built from the criteria alone.
            if (CacheHeaders != null && CacheHeaders.Length > 0)
            {
                XmlElement headers = (XmlElement)GetBody(request).AppendChild(request.CreateElement(XMLTAG_CACHE_HEADERS));
                foreach (CacheHeader cacheHeader in CacheHeaders)
                {
                    XmlElement header = (XmlElement)headers.AppendChild(request.CreateElement(XMLTAG_CACHE_HEADER));
                    header.SetAttribute("key", cacheHeader.DataObject.UniqueKey);
                    // LastChecked is written with its own ToString, so the text follows that
                    // type's default formatting.
                    header.SetAttribute("lastChecked", cacheHeader.LastChecked.ToString());
                }
            }
            return request;
        }
    }
}
