/*
 * Sends request documents to the server with HTTP POST and hands back its reply. Both DoRequest
 * overloads raise ServerCallStarted before the call and ServerCallCompleted after it, even when an
 * exception is thrown. Both go through Send, which prepares the HttpWebRequest, writes the
 * document as UTF-8, reads and unzips the body, and maps WebExceptions to the data layer's
 * exceptions. The plain overload returns a document and looks for fault elements itself, while the
 * context overload lets ResponseFactory pick a parser and checks its ErrorCode. The static events
 * let subscribers watch every call of every instance, linked by one Guid per call.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Net;
using System.Text;
using System.Xml;
using log4net;
using PrireRel.Data.Exceptions;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using PrireRel.Framework;

namespace PrireRel.Data
{
    /// <summary>
    /// Posts request documents to the server at TMCServerConfig.ServerURL and returns its reply,
    /// either as a document or through a response parser. Fault replies are thrown as server
    /// exceptions and transport failures as FriendlyWebException.
    /// </summary>
    public class XMLRequest : IDisposable
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public delegate void SendingRequestDelegate(XmlDocument Request, Guid Id);
        public delegate void RecievedResultDelegate(Guid Id, bool Zipped, bool Binary, long Size);
        public delegate void ParsedResultDelegate(Guid Id, string Content);

        /// <summary>
        /// These events are static, so they are shared by every instance; Dispose does not clear
        /// them, and handlers stay until they are removed.
        /// </summary>
        public static event SendingRequestDelegate SendingRequest;
        public static event RecievedResultDelegate RecievedResponse;
        public static event ParsedResultDelegate ParsedResponse;

        /// <summary>
        /// These events belong to the instance and are raised around each DoRequest call.
        /// </summary>
        public event EventHandler ServerCallStarted;
        public event EventHandler ServerCallCompleted;

        public XMLRequest()
        {
            // The default factory always returns the XML parser; assign ResponseFactory to choose
            // parsers differently.
            ResponseFactory = new ServerResponseFactory();
        }

        public IServerResponseFactory ResponseFactory { get; set; }

        /// <summary>
        /// Returns null when there is no server configuration, and Send then throws
        /// MissingURLException. Subclasses may override it to supply another URL.
        /// </summary>
        public virtual string getServerUrl()
        {
            if (Configuration.Statics.TMCServerConfig == null)
            {
                return null;
            }
            return Configuration.Statics.TMCServerConfig.ServerURL;
        }

        /// <summary>
        /// POST of UTF-8 XML, with the server timeout, gzip accepted and Basic authentication of
        /// the current user when a user name is set.
        /// </summary>
        protected virtual void PrepareHttpRequest(ref HttpWebRequest oRequest)
        {
            oRequest.Method = Constants.REQ_METHOD_POST;
            oRequest.ContentType = Constants.REQ_CONTENT_TYPE + "; charset=utf-8";
            oRequest.Headers.Add(Constants.REQ_HEADER_ACCEPT_ENCODING, Constants.REQ_HEADER_ENCODING_GZIP);

            // The configured timeout is used only when it is positive; zero or a negative value
            // falls back to the default. The same number of milliseconds limits both the wait for
            // the response and each read or write.
            int timeout = Constants.DEFAULT_SERVER_TIMEOUT;
            if (Configuration.Statics.TMCServerConfig != null && Configuration.Statics.TMCServerConfig.ServerTimeout > 0)
            {
                timeout = Configuration.Statics.TMCServerConfig.ServerTimeout;
            }
            oRequest.Timeout = timeout;
            oRequest.ReadWriteTimeout = timeout;

            User user = Framework.Statics.TMCUser;
            // The Basic header is built by hand and sent with the first request: "user:pass" is
            // UTF-8 encoded, base64 encoded and put after the scheme name.
            if (!string.IsNullOrEmpty(user.UserName))
            {
                string credentials = Convert.ToBase64String(Encoding.UTF8.GetBytes(user.UserName + ":" + user.Password));
                oRequest.Headers.Add(Constants.REQ_HEADER_AUTH, Constants.REQ_HEADER_AUTH_BASIC + " " + credentials);
            }
        }

        /// <summary>
        /// Sends the request and returns the reply document, or null when the reply is empty.
        /// </summary>
        public XmlDocument DoRequest(XmlDocument Request)
        {
            // This id links the SendingRequest, RecievedResponse and ParsedResponse events of one
            // call.
            Guid id = Guid.NewGuid();
            OnServerCallStarted();
            try
            {
                bool zipped;
                // No context is given here, so nothing beyond PrepareHttpRequest touches the HTTP
                // request.
                byte[] content = Send(Request, null, id, out zipped, null);
                // The size reported is that of the unzipped body.
                if (RecievedResponse != null) RecievedResponse(id, zipped, false, content.Length);
                // An empty body returns null before any fault check, and ParsedResponse is not
                // raised.
                if (content.Length == 0)
                {
                    return null;
                }

                XmlDocument response = new XmlDocument();
                response.Load(new MemoryStream(content));
                // ParsedResponse fires before the fault check, so observers see fault replies too.
                if (ParsedResponse != null) ParsedResponse(id, response.OuterXml);

                XmlNode faultCode = response.SelectSingleNode("//" + Constants.XMLTAG_FAULT_CODE);
                if (faultCode != null)
                {
                    // The fault code is read the same way the XML parser reads it, so an empty
                    // code still maps to 1.
                    throw CreateServerException(XmlServerResponseParser.ParseFaultCode(faultCode.InnerText),
                        XMLHelper.GetXmlElementValue(response, Constants.XMLTAG_FAULT_MESSAGE),
                        XMLHelper.GetXmlElementValue(response, Constants.XMLTAG_SYSTEM_MESSAGE));
                }
                return response;
            }
            finally
            {
                // Runs whether Send, loading or the fault check threw, so Started and Completed
                // stay paired.
                OnServerCallCompleted();
            }
        }

        /// <summary>
        /// Sends the request and returns the parser the response factory picks, already parsed
        /// into objects of the context's factory object.
        /// </summary>
        public IServerResponseParser DoRequest(XmlDocument Request, IServerRequestContext Context)
        {
            Guid id = Guid.NewGuid();
            OnServerCallStarted();
            try
            {
                bool zipped;
                IServerResponseParser parser = null;
                // The callback runs inside Send while the response is open, so the factory can
                // inspect it; parser is assigned there before the body is read.
                byte[] content = Send(Request, Context, id, out zipped, httpResponse => parser = ResponseFactory.GetResponseParser(httpResponse));
                // The binary flag is true whenever the factory picked a parser other than the XML
                // one.
                if (RecievedResponse != null) RecievedResponse(id, zipped, !(parser is XmlServerResponseParser), content.Length);

                // ParseToObjects needs both the factory object and the stream, so they are set
                // first.
                parser.FactoryObject = Context.FactoryObject;
                parser.SerializationStream = new MemoryStream(content);
                parser.ParseToObjects();
                // Observers get the raw body decoded as UTF-8 text.
                if (ParsedResponse != null) ParsedResponse(id, Encoding.UTF8.GetString(content));

                if (parser.ErrorCode != 0)
                {
                    XmlServerResponseParser xmlParser = parser as XmlServerResponseParser;
                    // Only the XML parser carries a system message; for other parsers null is
                    // passed.
                    throw CreateServerException(parser.ErrorCode, parser.ErrorMessage, xmlParser == null ? null : xmlParser.SystemMessage);
                }
                return parser;
            }
            finally
            {
                OnServerCallCompleted();
            }
        }

        /// <summary>
        /// Posts the document and reads the whole reply, unzipping it when the server zipped it.
        /// OnResponse, when given, sees the response while it is open.
        /// </summary>
        private byte[] Send(XmlDocument Request, IServerRequestContext Context, Guid Id, out bool Zipped, Action<HttpWebResponse> OnResponse)
        {
            string url = getServerUrl();
            if (string.IsNullOrEmpty(url))
            {
                throw new MissingURLException();
            }

            // Context.SetupRequest runs after PrepareHttpRequest, so the context can add or
            // override settings such as Accept.
            HttpWebRequest httpRequest = (HttpWebRequest)WebRequest.Create(url);
            PrepareHttpRequest(ref httpRequest);
            if (Context != null)
            {
                Context.SetupRequest(httpRequest);
            }

            MemoryStream body = new MemoryStream();
            // UTF8Encoding(false) writes no byte order mark, so the bytes match the charset=utf-8
            // content type.
            using (XmlWriter writer = XmlWriter.Create(body, new XmlWriterSettings { Encoding = new UTF8Encoding(false) }))
            {
                Request.Save(writer);
            }

            // The body is already serialized, so a serialization failure throws before any
            // observer is told.
            if (SendingRequest != null) SendingRequest(Request, Id);
            log.Debug("Sending request " + Id + " to " + url);

            try
            {
                // ContentLength must be set before GetRequestStream is called.
                httpRequest.ContentLength = body.Length;
                using (Stream requestStream = httpRequest.GetRequestStream())
                {
                    body.WriteTo(requestStream);
                }

                using (HttpWebResponse httpResponse = (HttpWebResponse)httpRequest.GetResponse())
                {
                    if (OnResponse != null) OnResponse(httpResponse);
                    // Any Content-Encoding containing "gzip" in any case counts as zipped; for
                    // example, "GZIP" is decompressed.
                    Zipped = httpResponse.ContentEncoding != null
                        && httpResponse.ContentEncoding.IndexOf(Constants.REQ_HEADER_ENCODING_GZIP, StringComparison.OrdinalIgnoreCase) >= 0;
                    MemoryStream content = new MemoryStream();
                    using (Stream responseStream = httpResponse.GetResponseStream())
                    using (Stream source = Zipped ? new GZipStream(responseStream, CompressionMode.Decompress) : responseStream)
                    {
                        source.CopyTo(content);
                    }
                    // The whole decompressed body is returned; an empty reply gives an empty
                    // array.
                    return content.ToArray();
                }
            }
            catch (WebException e)
            {
                log.Error("Request " + Id + " to " + url + " failed: " + e.Status, e);
                // An HTTP 400 reply becomes BadRequestException carrying the request document.
                // Every other WebException, including timeouts, refused connections and other HTTP
                // error statuses, becomes FriendlyWebException.
                HttpWebResponse errorResponse = e.Response as HttpWebResponse;
                if (errorResponse != null && errorResponse.StatusCode == HttpStatusCode.BadRequest)
                {
                    throw new BadRequestException(Request, e);
                }
                throw new FriendlyWebException(e);
            }
        }

        /// <summary>
        /// Maps the fault code of a reply to its exception: 2 unknown command, 3 database
        /// constraint, 4 response limit, 5 reserve time, any other a plain ServerException.
        /// </summary>
        private static Exception CreateServerException(int FaultCode, string FaultMessage, string SystemMessage)
        {
            // Every fault is logged at warning level before it is mapped.
            log.Warn("Server fault " + FaultCode + ": " + FaultMessage + " " + SystemMessage);
            // For example, code 3 gives a DatabaseConstraintViolationException wrapping a
            // ServerException, while 1 or 7 give a plain ServerException.
            switch (FaultCode)
            {
                case 2:
                    return new UnknownServerCommandException(FaultCode, FaultMessage, SystemMessage);
                case 3:
                    return new DatabaseConstraintViolationException(new ServerException(FaultCode, FaultMessage, SystemMessage));
                case 4:
                    return new ResponseLimitException(FaultCode, FaultMessage, SystemMessage);
                case 5:
                    return new ReserveTimeException(FaultCode, FaultMessage, SystemMessage);
                default:
                    return new ServerException(FaultCode, FaultMessage, SystemMessage);
            }
        }

        /// <summary>
        /// Protected and virtual, so subclasses can hook the start of every call.
        /// </summary>
        protected virtual void OnServerCallStarted()
        {
            if (ServerCallStarted != null) ServerCallStarted(this, EventArgs.Empty);
        }

        protected virtual void OnServerCallCompleted()
        {
            if (ServerCallCompleted != null) ServerCallCompleted(this, EventArgs.Empty);
        }

        /// <summary>
        /// Drops the subscribers of this request's call events.
        /// </summary>
        public void Dispose()
        {
            // Only the instance events are cleared; the static events and any other state are left
            // as they are.
            ServerCallStarted = null;
            ServerCallCompleted = null;
        }
    }
}
