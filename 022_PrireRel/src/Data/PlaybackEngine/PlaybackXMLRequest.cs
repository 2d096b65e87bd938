/*
 * Sends replayed commands to the server URL given at construction, which getServerUrl returns, and
 * adds a playbackLog header with the value true to each request after the base preparation.
 */
using System.Net;
using log4net;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;

 namespace PrireRel.Data.PlaybackEngine

 {
    /// <summary>
    /// Summary description for playback_XML_request.
    /// </summary>
    public class PlaybackXMLRequest : XMLRequest
    {
        private string onlineServerURL = "-";

        public PlaybackXMLRequest(string onlineServerURL) : base()
        {
            this.onlineServerURL = onlineServerURL;
        }

        protected override void PrepareHttpRequest(ref HttpWebRequest oRequest)
        {
            base.PrepareHttpRequest (ref oRequest);
            // Added after base.PrepareHttpRequest, so the base settings stay in place and this
            // header goes on top of them.
            oRequest.Headers.Add ("playbackLog", "true");
        }
        public override string getServerUrl()
        {
            return onlineServerURL;
        }
    }
}
