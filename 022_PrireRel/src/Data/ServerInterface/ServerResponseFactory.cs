using System.Net;
using PrireRel.Data.Interfaces;

namespace PrireRel.Data.ServerInterface
{
    /// <summary>
    /// The server replies in XML, so every response gets the XML parser.
    /// </summary>
    public class ServerResponseFactory : IServerResponseFactory
    {
        public IServerResponseParser GetResponseParser(HttpWebResponse Response)
        {
            return new XmlServerResponseParser();
        }
    }
}
