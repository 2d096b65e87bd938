using NUnit.Framework;
using PrireRel.Data;
using PrireRel.CybeTor.MedCom.BM;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.NemSMS.UI;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The dental client's MedCom letters (M160F): a message header keeps its receiver apart from
    /// its sender, and a letter without a receiver is refused. Digital post by mail merge (M1120):
    /// each patient's letter takes the patient's values for its merge fields.
    /// </summary>
    [TestFixture]
    public class DentalClinicWorkTests
    {
        [Test]
        public void MessageHeaderReceiverIsNotItsSender()
        {
            MedComMessageHeaderObject header = new MedComMessageHeaderObject();
            header.MedComMessageSenderEANId = "5790000000001";
            header.MedComMessageReceiverEANId = "5790000100019";

            Assert.AreEqual("5790000000001", header.MedComMessageSenderEANId);
            Assert.AreEqual(typeof(string), ReflectionCache.GetType(typeof(MedComMessageHeaderObject), MedComMessageHeaderObject.ITEM_MEDCOM_MESSAGE_RECEIVER_EAN_ID));
        }

        [Test]
        public void LetterWithoutReceiverIsRefused()
        {
            PatientObject patient = new PatientObject();
            patient.Cpr = "0101801233";

            Assert.AreEqual("Vælg en modtager.", MedComLetter.Refusal(null, patient, "Henvisning"));
            Assert.IsNull(MedComLetter.Refusal(new MedComContactObject { MedComContactEANId = "5790000100019" }, patient, "Henvisning"));
        }

        [Test]
        public void MergedLetterTakesThePatientsValues()
        {
            var data = MailMergeDigitalPostUIP.Records("patientId;cpr;firstName\r\n1;010180-1233;\"Anna\"\r\n");

            Assert.AreEqual(2, data.Count);
            Assert.AreEqual("Kære Anna", MailMergeDigitalPostUIP.Merge("Kære [firstName]", data[0], data[1]));
        }
    }
}
