using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.NemSMS.UI;
using PrireRel.ObdeRa.NemSMS.UI.Messages;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The child's messages (F4600, M1110): a service message sent about a child is listed in the
    /// child's messages tab with its text; a digital post merge letter (M1120) takes the person's
    /// values for the merge file's fields. Runs against the application-server stand-in with its
    /// seed user admin/admin (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(System.Threading.ApartmentState.STA)]
    public class MessagingTests
    {
        [OneTimeSetUp]
        public void LogIn()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
        }

        [Test]
        public void SentMessageIsListedInTheChildsMessagesTab()
        {
            ChildObject child = new ChildObject();
            child.Cpr = new PrireRel.ObdeRa.TemporaryCprNumber.CprGenerator().Generate("150321", true);
            new NemSMSHelper().CreateSmsMessage(child.Cpr, new List<string> { child.Cpr }, "Husk besøget", PrireRel.Framework.Statics.TMCUser.UserId);

            MessagesUIP messages = new MessagesUIP();
            messages.startFunction(new FunctionArguments { { "entityObject", child } });

            ListView list = (ListView)messages.MainControl.Controls.Find("listViewMessages", true)[0];
            ListViewItem row = list.Items.Cast<ListViewItem>().Single();
            Assert.That(row.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text), Has.Member("Husk besøget"));
        }

        [Test]
        public void MergedLetterTakesThePersonsValuesFromTheMergeData()
        {
            string letter = MailMergeDigitalPostUIP.Merge("Kære [mor_fornavn]. [barn_fornavn] er inviteret.", "barn_cpr;barn_fornavn;mor_fornavn", "0101201234;Anna;Mette");

            Assert.That(letter, Is.EqualTo("Kære Mette. Anna er inviteret."));
        }
    }
}
