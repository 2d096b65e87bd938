/*
 * Checks how InvoiceHelper.CreateInvoiceItemContainer turns one invoice item and its invoice into
 * a print line, and that the patient data card refuses a balance that is not a number. Item and
 * Invoice build fixed objects whose ids and shares the assertions read back as text or numbers;
 * only the amount and the elder-care plan vary between cases. The card test first logs in through
 * ServerLogin with a new patient, then starts the card from the patient info found by that
 * patient's CPR.
 */
using NUnit.Framework;
using PrireRel.CybeTor.Invoice;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Invoice.UI.InvoiceOverview;
using PrireRel.CybeTor.Invoice.UI.PatientDataCard;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// An invoice's print lines: the patient share follows the invoice's elder-care plan. The
    /// patient's data card (M0010) keeps a balance that is no number unsaved, against the
    /// application-server stand-in.
    /// </summary>
    [TestFixture]
    public class InvoiceLineTests
    {
        /// <summary>
        /// Fixed item: its id 7 and public share 60 come back in the expected line values. The
        /// amount is the only input, and its int? type also allows null.
        /// </summary>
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

        /// <summary>
        /// With amount 2 and plan "2", the line is expected to give the ids and quantity as text,
        /// show predictedSubsidy as "x" for this item whose CalcGrantFromTCard is set, and carry
        /// PublicInsShare 60 unchanged.
        /// </summary>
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

        /// <summary>
        /// The same item under plan "2" expects a share of 150 and under plan "1" a share of 100;
        /// an amount of 0 or an empty plan each expect 0.
        /// </summary>
        [TestCase("2", 2, 150.0)]
        [TestCase("1", 2, 100.0)]
        [TestCase("2", 0, 0.0)]
        [TestCase("", 2, 0.0)]
        public void PatientShareFollowsTheElderCarePlan(string elderCarePlan, int amount, double expectedShare)
        {
            InvoiceHelper.PrintInvoiceItemContainer line = InvoiceHelper.CreateInvoiceItemContainer(Item(amount), Invoice(elderCarePlan));

            Assert.AreEqual(expectedShare, line.patientShare);
        }

        [Test]
        public void ABalanceThatIsNoNumberIsNotSavedAsIfItWere()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Saldo" });
            PatientDataCardUIP card = new PatientDataCardUIP();
            card.startFunction(new FunctionArguments { { "invoicePatientInfoObject", InvoiceOverviewUIP.GetPatientInfoObjectByCpr(patient.Cpr) } });
            ((ctrlPatientDataCard)card.MainControl).textBoxBalanceLastYr.Text = "1OO";

            ((ctrlPatientDataCard)card.MainControl).buttonSave.PerformClick();

            // The balance was typed with the letter O in place of zeros, so it is not a number; a
            // card still dirty after Save means nothing was stored.
            Assert.IsTrue(card.IsDirty);
        }
    }
}
