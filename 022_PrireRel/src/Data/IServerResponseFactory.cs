namespace PrireRel.Data
{
    using System.Net;

    using PrireRel.Data.Interfaces;

    /// <summary>
    /// Picks a parser for a server response.
    /// </summary>
    public interface IServerResponseFactory
    {
        /// <summary>
        /// Returns the response parser to handle the output of the server when sending the request.
        /// </summary>
        IServerResponseParser GetResponseParser(HttpWebResponse Response);
    }
}
