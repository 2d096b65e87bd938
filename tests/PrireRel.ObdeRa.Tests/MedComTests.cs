using System;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data.Filters;
using PrireRel.General.MedCom;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.MedCom.UI.Messages;
using PrireRel.ObdeRa.Parent.DL;
using MedComAddressObject = PrireRel.ObdeRa.MedCom.DL.MedComAddressObject;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Sends a clinical e-mail composed in the message window through the application-server
    /// stand-in (see ChildTests); runs under Xvfb, as it creates the window's controls.
    /// </summary>
    [TestFixture]
    public class MedComTests
    {
        [SetUp]
        public void LogIn()
        {
            // Only the URL and timeout are set; the other ServerConfig members keep their
            // defaults, and the login below needs the URL in place first.
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            DataManagerFactory.MedComAddressDataManager = new PrireRel.ObdeRa.MedCom.DL.MedComAddressManager();
            DataManagerFactory.MedComMessageDataManager = new MedComMessageManager();
        }

        [Test]
        public void ClinicalEmailIsSavedOncePerReceiverWithItsBody()
        {
            // The address must exist before sending, since the sender refuses receivers missing
            // from the address book.
            string ean = CreateAddress();
            // The trailing comma leaves an empty entry after the receiver; Single below requires
            // that exactly one message is stored for the EAN.
            MedComManageMessageControl ctrl = Compose(ean + ",", "Svar på henvisning");

            new MedcomClinicalEmailSender(ctrl, Patient()).SendMessage();

            MedComMessageObject sent = DataManagerFactory.MedComMessageDataManager
                .GetDataList(new SingleFieldFilter(MedComMessageObject.ITEM_RECEIVER_EAN_IDENTIFIER, ean))
                .ToList<MedComMessageObject>().Single();
            // The type and the CPR number come from the sender and the patient object, not from
            // anything typed in the window.
            Assert.AreEqual("XDIS91", sent.Type);
            Assert.AreEqual("0101201234", sent.Cpr);
            string body = DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(sent.MessageId);
            StringAssert.Contains("Svar på henvisning", body);
            StringAssert.Contains(ean, body);
        }

        [Test]
        public void PriorityChosenInTheWindowIsTheOneSent()
        {
            string ean = CreateAddress();
            MedComManageMessageControl ctrl = Compose(ean, "Prioritet");
            // The test fills the priority box's items itself and picks the first; the body is
            // expected to carry that text in lower case inside a Priority element.
            ComboBox priority = (ComboBox)ctrl.Controls.Find("comboBoxPriority", true).Single();
            priority.Items.Add("Rutine");
            priority.Items.Add("Høj prioritet");
            priority.SelectedIndex = 0;

            new MedcomClinicalEmailSender(ctrl, Patient()).SendMessage();

            MedComMessageObject sent = DataManagerFactory.MedComMessageDataManager
                .GetDataList(new SingleFieldFilter(MedComMessageObject.ITEM_RECEIVER_EAN_IDENTIFIER, ean))
                .ToList<MedComMessageObject>().Single();
            StringAssert.Contains("<Priority>rutine</Priority>", DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(sent.MessageId));
        }

        [Test]
        public void ReceiverMissingFromTheAddressBookIsRefused()
        {
            // Created addresses start with "5", so an EAN starting with "9" plus twelve random hex
            // digits is not in the address book.
            string ean = "9" + Guid.NewGuid().ToString("N").Substring(0, 12);
            MedComManageMessageControl ctrl = Compose(ean, "Ukendt modtager");

            Assert.Throws<ApplicationException>(() => new MedcomClinicalEmailSender(ctrl, Patient()).SendMessage());
            // A count of zero shows that the refusal comes before any message is stored for the
            // receiver.
            Assert.AreEqual(0, DataManagerFactory.MedComMessageDataManager
                .GetDataList(new SingleFieldFilter(MedComMessageObject.ITEM_RECEIVER_EAN_IDENTIFIER, ean)).Count);
        }

        [Test]
        public void MessageTextWithAGroupOpenedAfterTextConverts()
        {
            // The bold group opens after plain text has started; the bold text must come out in a
            // Bold element and the par control word as a Break element.
            string text = new PrireRel.General.RichTextXmlConverter().ParseRichText(@"{\rtf1\ansi Hej {\b med} dig\par}", false);
            Assert.AreEqual("Hej <Bold>med</Bold>dig<Break />", text);
        }

        [Test]
        public void ABackslashInTheMessageTextIsShownAgain()
        {
            PrireRel.General.RichTextXmlConverter converter = new PrireRel.General.RichTextXmlConverter();
            // In the verbatim string the RTF escape of two backslashes stands for one, which must
            // survive conversion to XML, back to RTF and into the box's Text.
            string text = converter.ParseRichText(@"{\rtf1\ansi Se C:\\temp\par}", false);
            using (PrireRel.Controls.RichTextBox box = new PrireRel.Controls.RichTextBox())
            {
                box.Rtf = converter.ConvertToRTF(text);
                StringAssert.StartsWith(@"Se C:\temp", box.Text);
            }
        }

        private static string CreateAddress()
        {
            MedComAddressObject address = new MedComAddressObject();
            // "5" and twelve hex digits of a new Guid make a 13-character EAN unique to the run,
            // so lookups by receiver EAN find only this test's message.
            address.EANIdentifier = "5" + Guid.NewGuid().ToString("N").Substring(0, 12);
            address.Identifier = "1234";
            address.IdentifierCode = "Item1";
            address.UnitName = "Børneafdelingen";
            address.Favorite = false;
            // Identifier, code and unit name are filled so the address can be stored as a complete
            // address-book entry.
            DataManagerFactory.MedComAddressDataManager.Create(address);
            return address.EANIdentifier;
        }

        private static MedComManageMessageControl Compose(string receivers, string subject)
        {
            MedComManageMessageControl ctrl = new MedComManageMessageControl();
            // Single fails if the box is missing or found twice, so a renamed control breaks the
            // test here and not later.
            ctrl.Controls.Find("textBoxReciever", true).Single().Text = receivers;
            ctrl.Controls.Find("textBoxSubject", true).Single().Text = subject;
            return ctrl;
        }

        private static ParentObject Patient()
        {
            // The patient's CPR number is the one the first test expects on the stored message.
            return new ParentObject { Cpr = "0101201234", FirstName = "Anna", LastName = "Hansen", Id = -1 };
        }

        /// <summary>
        /// A minimal IServerConfig with settable properties, so SetUp can fill only the URL and
        /// timeout.
        /// </summary>
        private class ServerConfig : IServerConfig
        {
            public int ServerTimeout { get; set; }
            public string ServerURL { get; set; }
            public int DataTimeout { get; set; }
            public int BasicDataTimeout { get; set; }
            public Encoding HTTPCoding { get; set; }
            public Encoding XMLCoding { get; set; }
        }
    }
}
