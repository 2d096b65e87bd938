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
        private ChairServer server;

        [SetUp]
        public void StartServer()
        {
            server = new ChairServer();
            Configuration.Statics.TMCServerConfig = new TestServerConfig { ServerURL = server.Url, ServerTimeout = 10000 };
            Data.Statics.TMCRequest = new XMLRequest();
            Data.Statics.TMCRequestManager = new SystemRequestManager();
        }

        [TearDown]
        public void StopServer()
        {
            server.Dispose();
        }

        [Test]
        public void ChairManagerCreatesFindsUpdatesAndRemovesChairsOverHttp()
        {
            ChairManager manager = new ChairManager();

            ChairObject first = (ChairObject)manager.Create(NewChair(1, "Stol 1"));
            ChairObject second = (ChairObject)manager.Create(NewChair(2, "Stol 2"));
            Assert.AreEqual(new[] { 1, 2 }, new[] { first.ChairId, second.ChairId }, "ids given by the server");
            Assert.AreEqual("1", server.Chairs[0].Element(ChairObject.ITEM_IS_ACTIVE).Value);
            Assert.IsTrue(first.IsActive);

            DataList clinicOne = manager.GetDataList(new SingleFieldFilter(ChairObject.ITEM_CLINIC_ID, 1));
            Assert.AreEqual(new[] { "Stol 1" }, clinicOne.ToList<ChairObject>().Select(c => c.Name).ToArray());
            XElement criteria = server.LastBody.Element("chair");
            Assert.AreEqual("FindChairs", server.LastCommand);
            Assert.AreEqual("1", criteria.Element(ChairObject.ITEM_CLINIC_ID).Value);

            manager.GetDataList(new SingleFieldStartsWithFilter(ChairObject.ITEM_NAME, "stol"));
            Assert.AreEqual("StartsWith", server.LastBody.Element("chair").Element(ChairObject.ITEM_NAME).Attribute("compare").Value);

            first.Name = "Stol 1a";
            manager.Update(first);
            Assert.AreEqual("SaveChair", server.LastCommand);
            Assert.AreEqual("Stol 1a", server.Chairs[0].Element(ChairObject.ITEM_NAME).Value);
            Assert.AreSame(first, clinicOne.First);

            manager.Remove(second);
            Assert.AreEqual("RemoveChair", server.LastCommand);
            Assert.AreEqual(new[] { "Stol 1a" }, manager.GetDataList().ToList<ChairObject>().Select(c => c.Name).ToArray());
            Assert.AreEqual(1, server.Chairs.Count);
        }

        [TestCase(1, typeof(ServerException))]
        [TestCase(2, typeof(UnknownServerCommandException))]
        [TestCase(3, typeof(DatabaseConstraintViolationException))]
        [TestCase(4, typeof(ResponseLimitException))]
        [TestCase(5, typeof(ReserveTimeException))]
        public void FaultReplyBecomesItsException(int faultCode, Type exceptionType)
        {
            server.FaultCode = faultCode;
            Exception e = Assert.Catch(() => new ChairManager().GetDataList());
            Assert.AreEqual(exceptionType, e.GetType());
            StringAssert.Contains("fault " + faultCode, e is ServerException ? e.Message : e.InnerException.Message);
        }

        [Test]
        public void MissingUrlAndUnreachableServerGiveTheirExceptions()
        {
            Configuration.Statics.TMCServerConfig.ServerURL = "";
            Assert.Throws<MissingURLException>(() => new ChairManager().GetDataList());

            server.Dispose();
            Configuration.Statics.TMCServerConfig.ServerURL = server.Url;
            Assert.Throws<FriendlyWebException>(() => new ChairManager().GetDataList());
        }

        private static ChairObject NewChair(int clinicId, string name)
        {
            ChairObject chair = new ChairObject();
            chair.ClinicId = clinicId;
            chair.Name = name;
            chair.HasXray = false;
            chair.IsActive = true;
            return chair;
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
        /// Test helper: answers the chair commands of the protocol from a list in memory, matching
        /// find criteria exactly or by their compare attribute, or answers every request with a fault.
        /// </summary>
        private class ChairServer : IDisposable
        {
            private readonly HttpListener listener = new HttpListener();
            public readonly List<XElement> Chairs = new List<XElement>();
            public string Url;
            public string LastCommand;
            public XElement LastBody;
            public int FaultCode;

            public ChairServer()
            {
                TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
                probe.Start();
                int port = ((IPEndPoint)probe.LocalEndpoint).Port;
                probe.Stop();
                Url = "http://127.0.0.1:" + port + "/PRIREREL/XMLController/";
                listener.Prefixes.Add(Url);
                listener.Start();
                new Thread(Serve) { IsBackground = true }.Start();
            }

            private void Serve()
            {
                while (listener.IsListening)
                {
                    HttpListenerContext context;
                    try { context = listener.GetContext(); } catch (HttpListenerException) { return; } catch (ObjectDisposedException) { return; }
                    XDocument request = XDocument.Load(context.Request.InputStream);
                    LastCommand = request.Descendants("command").First().Value;
                    LastBody = request.Descendants("body").First();
                    byte[] reply = Encoding.UTF8.GetBytes(new XElement("LORVAFENEnvelope", new XElement("body", Answer())).ToString());
                    context.Response.ContentType = "text/xml; charset=utf-8";
                    context.Response.OutputStream.Write(reply, 0, reply.Length);
                    context.Response.Close();
                }
            }

            private object[] Answer()
            {
                if (FaultCode != 0)
                {
                    return new object[] { new XElement("faultCode", FaultCode), new XElement("faultMessage", "fault " + FaultCode), new XElement("systemMessage", "") };
                }
                XElement chair = LastBody.Element("chair");
                XElement stored = chair == null ? null : Chairs.FirstOrDefault(c => (string)c.Element("chairId") == (string)chair.Element("chairId"));
                List<XElement> result = new List<XElement>();
                switch (LastCommand)
                {
                    case "CreateChair":
                        chair = new XElement(chair);
                        chair.SetElementValue("chairId", Chairs.Count == 0 ? 1 : Chairs.Max(c => (int)c.Element("chairId")) + 1);
                        Chairs.Add(chair);
                        result.Add(chair);
                        break;
                    case "SaveChair":
                        chair = new XElement(chair);
                        Chairs[Chairs.IndexOf(stored)] = chair;
                        result.Add(chair);
                        break;
                    case "RemoveChair":
                        Chairs.Remove(stored);
                        result.Add(stored);
                        break;
                    case "FindChairs":
                        result.AddRange(Chairs.Where(c => chair.Elements().All(field => Matches((string)c.Element(field.Name), field))));
                        break;
                }
                return result.Select(c => (object)new XElement(c)).ToArray();
            }

            private static bool Matches(string stored, XElement criterion)
            {
                string value = criterion.Value.ToLower();
                stored = (stored ?? "").ToLower();
                switch ((string)criterion.Attribute("compare"))
                {
                    case "StartsWith": return stored.StartsWith(value);
                    case "Contains": return stored.Contains(value);
                    case "EndsWith": return stored.EndsWith(value);
                    default: return stored == value;
                }
            }

            public void Dispose()
            {
                listener.Close();
            }
        }
    }
}
