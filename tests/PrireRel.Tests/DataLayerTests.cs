/*
 * Tests how the data layer maps server faults to exceptions, using a local HTTP listener that
 * answers every request with a fault envelope carrying a chosen code. Each test gets a new
 * FaultServer on a free loopback port. SetUp also resets the server-configuration, request and
 * request-manager statics, and TearDown closes the listener. Fault codes 1 to 5 are each checked
 * against an exception type. An empty URL and a closed listener are checked against their own
 * exceptions. A criteria filter test needs no server.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml.Linq;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data;
using PrireRel.Data.Exceptions;
using PrireRel.Data.Filters;
using PrireRel.General;

namespace PrireRel.Tests
{
    [TestFixture]
    public class DataLayerTests
    {
        /// <summary>
        /// A new server is created for every test by StartServer and closed by StopServer.
        /// </summary>
        private FaultServer server;

        [SetUp]
        public void StartServer()
        {
            server = new FaultServer();
            // The URL comes from the server just started, so every request in the test reaches its
            // port.
            Configuration.Statics.TMCServerConfig = new TestServerConfig { ServerURL = server.Url, ServerTimeout = 10000 };
            // New request and request-manager objects are set for every test along with the
            // configuration, so each GetDataList below goes through them.
            Data.Statics.TMCRequest = new XMLRequest();
            Data.Statics.TMCRequestManager = new SystemRequestManager();
        }

        [TearDown]
        public void StopServer()
        {
            server.Dispose();
        }

        [TestCase(1, typeof(ServerException))]
        [TestCase(2, typeof(UnknownServerCommandException))]
        [TestCase(3, typeof(DatabaseConstraintViolationException))]
        [TestCase(4, typeof(ResponseLimitException))]
        [TestCase(5, typeof(ReserveTimeException))]
        public void FaultReplyBecomesItsException(int faultCode, Type exceptionType)
        {
            // The server's background thread reads this field for each reply, so setting it here
            // changes the next fault sent.
            server.FaultCode = faultCode;
            Exception e = Assert.Catch(() => new ChairManager().GetDataList());
            Assert.AreEqual(exceptionType, e.GetType());
            // When e is a ServerException, the text is looked for in its own message; otherwise it
            // is looked for in its inner exception's message. In both cases it must contain "fault
            // " plus the code, for example "fault 3" for DatabaseConstraintViolationException.
            StringAssert.Contains("fault " + faultCode, e is ServerException ? e.Message : e.InnerException.Message);
        }

        [Test]
        public void MissingUrlAndUnreachableServerGiveTheirExceptions()
        {
            // An empty URL must raise MissingURLException.
            Configuration.Statics.TMCServerConfig.ServerURL = "";
            Assert.Throws<MissingURLException>(() => new ChairManager().GetDataList());

            // Dispose closes the listener but leaves Url intact. Setting the URL back, after the
            // empty value above, points at a port where nothing answers, which must give
            // FriendlyWebException.
            server.Dispose();
            Configuration.Statics.TMCServerConfig.ServerURL = server.Url;
            Assert.Throws<FriendlyWebException>(() => new ChairManager().GetDataList());
        }

        [Test]
        public void CriteriaListMatchesTheSameListOnARecord()
        {
            GenericCriteriaFilter filter = new GenericCriteriaFilter();
            // The filter and the record hold two separate ArrayList instances with the items 1 and
            // 2, so a match shows that the lists are compared by content.
            filter.Items["ids"] = new System.Collections.ArrayList { 1, 2 };
            ChairObject chair = new ChairObject();
            chair.Items["ids"] = new System.Collections.ArrayList { 1, 2 };
            Assert.IsTrue(filter.IsIncluded(chair));
        }

        private class TestServerConfig : IServerConfig
        {
            public int ServerTimeout { get; set; }
            public string ServerURL { get; set; }
            public int DataTimeout { get; set; }
            public int BasicDataTimeout { get; set; }
            public Encoding HTTPCoding { get; set; }
            public Encoding XMLCoding { get; set; }
        }

        /// <summary>
        /// Test helper: answers every request with the fault it is given.
        /// </summary>
        private class FaultServer : IDisposable
        {
            /// <summary>
            /// The listener owns the port, and closing it in Dispose ends the Serve loop.
            /// </summary>
            private readonly HttpListener listener = new HttpListener();
            public string Url;
            /// <summary>
            /// Read by the serving thread for each request and written into that reply.
            /// </summary>
            public int FaultCode;

            public FaultServer()
            {
                // Binding to port 0 lets the operating system pick a free port. Its number is
                // read, then the probe is released so that HttpListener can use the port.
                TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
                probe.Start();
                int port = ((IPEndPoint)probe.LocalEndpoint).Port;
                probe.Stop();
                // HttpListener prefixes must end with a slash.
                Url = "http://127.0.0.1:" + port + "/PRIREREL/XMLController/";
                listener.Prefixes.Add(Url);
                listener.Start();
                // A background thread does not keep the test process alive.
                new Thread(Serve) { IsBackground = true }.Start();
            }

            private void Serve()
            {
                while (listener.IsListening)
                {
                    HttpListenerContext context;
                    // GetContext blocks until a request arrives. Once the listener is closed it
                    // throws HttpListenerException or ObjectDisposedException, and either one ends
                    // the thread.
                    try { context = listener.GetContext(); } catch (HttpListenerException) { return; } catch (ObjectDisposedException) { return; }
                    // The body holds faultCode, faultMessage "fault N" and an empty systemMessage.
                    // For example, FaultCode 4 gives a faultCode of 4 and "fault 4".
                    XElement body = new XElement("body", new XElement("faultCode", FaultCode), new XElement("faultMessage", "fault " + FaultCode), new XElement("systemMessage", ""));
                    byte[] reply = Encoding.UTF8.GetBytes(new XElement("LORVAFENEnvelope", body).ToString());
                    context.Response.ContentType = "text/xml; charset=utf-8";
                    context.Response.OutputStream.Write(reply, 0, reply.Length);
                    // Close sends the reply and ends the response.
                    context.Response.Close();
                }
            }

            public void Dispose()
            {
                listener.Close();
            }
        }
    }
}
