/*
 * Tests EDocClient's reading of service replies without a live service: each test passes
 * InvokeEdocService a lambda that returns a fixed XML string, so only the reply handling runs. One
 * reply holds only an error code and must surface as an EDocException carrying that code. The
 * other is a document list whose elements mix two namespaces and must be read into the typed Root
 * with its title and link.
 */
using NUnit.Framework;
using PrireRel.ObdeRa.DocumentStore.UI.EDoc;
using DocumentList = PrireRel.ObdeRa.DocumentStore.UI.EDoc.Types.GetDocumentList.Root;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The eDoc tab's client (023's EDocClient): each reply of the service is first read as an error
    /// reply, and only one that carries an error code stops the call.
    /// </summary>
    [TestFixture]
    public class EDocTests
    {
        /// <summary>
        /// The replies below are built by concatenating these namespaces, so each element carries
        /// exactly the namespace the parser expects for it.
        /// </summary>
        private const string Oio = "http://rep.oio.dk/fesd.dk/xml/schemas/2005/04/20/";
        private const string Esdh = "http://www.fujitsu.dk/esdh/xml/schemas/2007/01/05/";

        [Test]
        public void ErrorReplyThrowsWithItsCode()
        {
            // Port 1 on loopback is no service address; the reply text comes from the lambda
            // passed to InvokeEdocService.
            EDocClient client = new EDocClient("http://127.0.0.1:1/", "admin");
            string reply = "<Root><ErrorCode xmlns='" + Oio + "'>E17</ErrorCode></Root>";

            // The reply's Root holds nothing but ErrorCode, and the constraint checks both the
            // exception type and that its ErrorCode property equals the element's text.
            Assert.That(() => client.InvokeEdocService<DocumentList, DocumentList>(request => reply, client.NewGetDocumentListRequest()),
                Throws.InstanceOf<EDocException>().With.Property("ErrorCode").EqualTo("E17"));
        }

        [Test]
        public void DocumentListReplyIsReadWithItsLinks()
        {
            EDocClient client = new EDocClient("http://127.0.0.1:1/", "admin");
            // Document's default namespace also covers Links and ShowDocumentBinary, while
            // TitleText switches to the other one; Root and Documents have none.
            string reply = "<Root><Documents><Document xmlns='" + Esdh + "'><Links><ShowDocumentBinary>http://x/1</ShowDocumentBinary></Links>"
                + "<TitleText xmlns='" + Oio + "'>Brev</TitleText></Document></Documents></Root>";

            DocumentList list = client.InvokeEdocService<DocumentList, DocumentList>(request => reply, client.NewGetDocumentListRequest());

            Assert.That(list.Documents[0].TitleText, Is.EqualTo("Brev"));
            Assert.That(list.Documents[0].Links.ShowDocumentBinary, Is.EqualTo("http://x/1"));
        }
    }
}
