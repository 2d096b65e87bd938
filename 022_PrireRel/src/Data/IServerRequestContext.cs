/*
 * Supplies a factory DataObject and prepares an HttpWebRequest through SetupRequest.
 */
namespace PrireRel.Data
{
    using System.Net;

    public interface IServerRequestContext
    {
        DataObject FactoryObject { get; }

        void SetupRequest(HttpWebRequest Request);
    }
}
