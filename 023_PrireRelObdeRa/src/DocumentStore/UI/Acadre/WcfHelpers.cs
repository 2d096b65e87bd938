/*
 * Attaches a user-name SOAP header to outgoing WCF client requests and captures the raw SOAP
 * envelopes of System.Web.Services client calls. AcadreSoapUserHeader carries the name.
 * SimpleRequestHeaderInjector adds that single header instance to each request before it is sent,
 * and MessageInspectorAdder registers the injector on a client endpoint's runtime.
 * TraceSoapExtension buffers each message in a memory stream, parses it into an XmlDocument and
 * raises the static Request and Response events. Its captured documents and call details live in
 * static members, so every instance overwrites the same values.
 */
using System;
using System.CodeDom;
using System.IO;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.ServiceModel.Dispatcher;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml;

namespace PrireRel.ObdeRa.DocumentStore.UI.Acadre
{
    //Demonstrate how to add a custom header in WCF request
    public class AcadreSoapUserHeader : MessageHeader
    {
        public AcadreSoapUserHeader(string username)
        {
            User = username;
        }

        /// <summary>
        /// Writes one User child element, in the empty namespace, inside the header element that
        /// WCF opens using Name and Namespace.
        /// </summary>
        protected override void OnWriteHeaderContents(XmlDictionaryWriter writer, MessageVersion messageVersion)
        {
            writer.WriteStartElement("User", "");
            writer.WriteString(User);
            writer.WriteEndElement();
        }

        public override string Name
        {
            get { return "SoapHeader"; }
        }

        public override string Namespace
        {
            get { return "http://traen.com/Services/AcadreService"; }
        }

        /// <summary>
        /// The userName string
        /// </summary>
        public string User { get; set; }
    }

    public class SimpleRequestHeaderInjector : IClientMessageInspector
    {
        private MessageHeader header;

        public SimpleRequestHeaderInjector(MessageHeader h)
        {
            header = h;
        }

        public void AfterReceiveReply(ref Message reply, object correlationState)
        {
            
        }

        /// <summary>
        /// Adds the same header object to every outgoing message. The new Guid becomes the
        /// correlation state that WCF hands back to AfterReceiveReply, which ignores it.
        /// </summary>
        public object BeforeSendRequest(ref Message request, IClientChannel channel)
        {
            request.Headers.Add(header);

            return Guid.NewGuid();
        }
    }

    // add the IClientMessageInspector to the client channel
    public class MessageInspectorAdder : IEndpointBehavior
    {
        private IClientMessageInspector inspector;

        public MessageInspectorAdder(IClientMessageInspector inspector)
        {
            this.inspector = inspector;
        }

        /// <summary>
        /// Called when the client channel is built, so this behavior must be added to the endpoint
        /// before the client is opened.
        /// </summary>
        public void ApplyClientBehavior(ServiceEndpoint endpoint, ClientRuntime clientRuntime)
        {
            clientRuntime.MessageInspectors.Add(inspector);
        }

        public void AddBindingParameters(ServiceEndpoint endpoint, BindingParameterCollection bindingParameters)
        {
        }

        public void ApplyDispatchBehavior(ServiceEndpoint endpoint, EndpointDispatcher endpointDispatcher)
        {
        }

        public void Validate(ServiceEndpoint endpoint)
        {
        }
    }

    // Helper class for debugging generated soap envelop.
    public class TraceSoapExtension : SoapExtension
    {
        private Stream oldStream;
        private Stream newStream;
        private static XmlDocument xmlRequest;
        private static XmlDocument xmlResponse;

        public delegate void RequestResponseEventHandler(XmlDocument soap);

        public static event RequestResponseEventHandler Request;
        public static event RequestResponseEventHandler Response;

        public static string Url { get; set; }

        public static string Action { get; set; }

        public static string Method { get; set; }

        //I need these static fields to support read soap data separately in test stage.
        public static XmlDocument XmlRequest
        {
            get { return xmlRequest; }
        }

        public static XmlDocument XmlResponse
        {
            get { return xmlResponse; }
        }

        /// <summary>
        /// The framework calls this to swap streams. The serializer writes requests into the
        /// returned MemoryStream and the deserializer reads responses from it, while oldStream is
        /// the transport-side stream.
        /// </summary>
        public override Stream ChainStream(Stream stream)
        {
            oldStream = stream;
            newStream = new MemoryStream();
            return newStream;
        }

        public override void ProcessMessage(SoapMessage message)
        {
            switch (message.Stage)
            {
                case SoapMessageStage.BeforeSerialize:
                    break;
                // The request is now fully in newStream. It is parsed first because
                // GetSoapEnvelope rewinds newStream to 0, and CopyStream relies on that position
                // to forward the whole envelope to the transport stream.
                case SoapMessageStage.AfterSerialize:
                    Url = message.Url;
                    Action = message.Action;
                    Method = message.MethodInfo.Name;

                    xmlRequest = GetSoapEnvelope(newStream);
                    CopyStream(newStream, oldStream);
                    if (Request != null)
                        Request(xmlRequest);
                    break;
                // The reply is still only in oldStream. After the copy, newStream sits at its end,
                // and GetSoapEnvelope rewinds it so the deserializer reads from the start.
                case SoapMessageStage.BeforeDeserialize:
                    CopyStream(oldStream, newStream);
                    xmlResponse = GetSoapEnvelope(newStream);
                    if (Response != null)
                        Response(XmlResponse);
                    break;
                case SoapMessageStage.AfterDeserialize:
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Rewinds the stream before reading and again after, so callers get it back at position 0.
        /// Throws XmlException if the content is not well-formed XML.
        /// </summary>
        private XmlDocument GetSoapEnvelope(Stream stream)
        {
            XmlDocument doc = new XmlDocument();
            stream.Position = 0;
            StreamReader reader = new StreamReader(stream);
            doc.LoadXml(reader.ReadToEnd());
            stream.Position = 0;
            return doc;
        }

        /// <summary>
        /// Copies text from the current position of from to the current position of to and adds a
        /// line terminator. The reader and writer are left undisposed, which keeps both streams
        /// open for the stages that follow.
        /// </summary>
        private void CopyStream(Stream from, Stream to)
        {
            TextReader reader = new StreamReader(from);
            TextWriter writer = new StreamWriter(to);
            writer.WriteLine(reader.ReadToEnd());
            writer.Flush();
        }

        /// <summary>
        /// Returns no initializer, so Initialize receives null and the extension keeps no
        /// per-method state.
        /// </summary>
        public override object GetInitializer(LogicalMethodInfo methodInfo, SoapExtensionAttribute attribute)
        {
            return null;
        }

        public override object GetInitializer(Type WebServiceType)
        {
            return null;
        }

        public override void Initialize(object initializer)
        {
        }
    }
}
