/*
 * Checks that starting InvoiceUIP with no arguments leaves labelEconomyDate, labelInsDate and
 * labelDanDate on its main control with empty text. Each test builds its own UIP, and the cast
 * requires MainControl to be a ctrlInvoice.
 */
using System.Windows.Forms;
using log4net;
using NUnit.Framework;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Invoice.UI.Invoice;

namespace PrireRel.CybeTor.UnitTest.Tests
{
    [TestFixture]
    class M0030 : BaseUIPTest
    {
        [Test]
        public void TestDefaultValueLabelEconomyDate()
        {
            InvoiceUIP invoiceUiP = new InvoiceUIP();

            // The labels are read only after startFunction, since the state it leaves is what is
            // checked.
            invoiceUiP.startFunction();
            Assert.IsEmpty((((ctrlInvoice)invoiceUiP.MainControl).labelEconomyDate).Text);
        }

        [Test]
        public void TestDefaultValueLabelInsDate()
        {
            InvoiceUIP invoiceUiP = new InvoiceUIP();

            invoiceUiP.startFunction();
            Assert.IsEmpty((((ctrlInvoice)invoiceUiP.MainControl).labelInsDate).Text);
        }

        [Test]
        public void TestDefaultValueLabelDanDate()
        {
            InvoiceUIP invoiceUiP = new InvoiceUIP();

            invoiceUiP.startFunction();
            Assert.IsEmpty((((ctrlInvoice)invoiceUiP.MainControl).labelDanDate).Text);
        }
    }
}
