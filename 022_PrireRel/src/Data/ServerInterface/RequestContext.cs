using System.Net;
using PrireRel.Framework;

namespace PrireRel.Data.ServerInterface
{
    /// <summary>
    /// Names the object type a reply is parsed into. The server answers in XML only, so the
    /// binary flag of the callers asks for nothing more.
    /// </summary>
    public class RequestContext : IServerRequestContext
    {
        public RequestContext(DataObject factoryObject, bool useBinaryProtocol)
        {
            FactoryObject = factoryObject;
        }

        public DataObject FactoryObject { get; private set; }

        public void SetupRequest(HttpWebRequest Request)
        {
            Request.Accept = Constants.REQ_CONTENT_TYPE;
        }
    }
}
