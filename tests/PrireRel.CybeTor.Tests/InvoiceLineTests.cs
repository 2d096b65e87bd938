using NUnit.Framework;
using PrireRel.CybeTor.Invoice;
using PrireRel.CybeTor.Invoice.DL;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// An invoice's print lines: the patient share follows the invoice's elder-care plan.
    /// </summary>
    [TestFixture]
    public class InvoiceLineTests
    {
        private static InvoiceItemObject Item(int? amount)
        {
            InvoiceItemObject item = new InvoiceItemObject();
            item.ItemId = 7;
            item.Amount = amount;
            item.Description = "Fyldning";
            item.ToothLocation = "+6";
            item.CalcGrantFromTCard = true;
            item.LabExpenses = 100.0;
            item.PatientShareWPubIns = 40.0;
            item.PatientShareWOPubIns = 10.0;
            item.PublicInsShare = 60.0;
            return item;
        }

        private static InvoiceObject Invoice(string elderCarePlan)
        {
            InvoiceObject invoice = new InvoiceObject();
            invoice.InvoiceId = 3;
            invoice.ElderCarePlan = elderCarePlan;
            return invoice;
        }

        [Test]
        public void LineCarriesTheItemAndItsShares()
        {
            InvoiceHelper.PrintInvoiceItemContainer line = InvoiceHelper.CreateInvoiceItemContainer(Item(2), Invoice("2"));

            Assert.AreEqual("3", line.invoiceId);
            Assert.AreEqual("7", line.invoiceItemId);
            Assert.AreEqual("2", line.quantity);
            Assert.AreEqual("", line.productCode);
            Assert.AreEqual("x", line.predictedSubsidy);
            Assert.AreEqual(60.0, line.publicHealthInsuranceShare);
            Assert.AreEqual(0.0, line.subsidyFromDanmark);
        }

        [TestCase("2", 2, 150.0)]
        [TestCase("1", 2, 100.0)]
        [TestCase("2", 0, 0.0)]
        [TestCase("", 2, 0.0)]
        public void PatientShareFollowsTheElderCarePlan(string elderCarePlan, int amount, double expectedShare)
        {
            InvoiceHelper.PrintInvoiceItemContainer line = InvoiceHelper.CreateInvoiceItemContainer(Item(amount), Invoice(elderCarePlan));

            Assert.AreEqual(expectedShare, line.patientShare);
        }
    }
}
