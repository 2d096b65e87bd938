using System.Net;
using System.Net.Sockets;
using System.ServiceModel;
using NUnit.Framework;
using ArchiveClient = PrireRel.ObdeRa.DocumentStore.UI.Acadre.Acadre;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The archive client (023's Acadre) with the logged-on user's default credentials, as the archive
    /// tab makes it.
    /// </summary>
    [TestFixture]
    public class AcadreTests
    {
        [Test]
        public void CallWithDefaultCredentialsIsSentToTheService()
        {
            // A port that nothing listens on: the call gets as far as the connection, which is refused,
            // rather than being stopped before it is sent for want of an NTLM user name.
            TcpListener free = new TcpListener(IPAddress.Loopback, 0);
            free.Start();
            int port = ((IPEndPoint)free.LocalEndpoint).Port;
            free.Stop();
            ArchiveClient acadre = new ArchiveClient("http://127.0.0.1:" + port + "/", CredentialCache.DefaultNetworkCredentials, null, false);

            Assert.That(() => acadre.Initialize(true), Throws.InstanceOf<CommunicationException>());
        }
    }
}
