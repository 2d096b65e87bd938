using System;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Event.DL;
using PrireRel.ObdeRa.Event.UI;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Menu > Hændelser: the events search (F4101 without a child) lists a child's event with the
    /// child's CPR number, address and local area; a child's Hændelser tab (F4101 with the child)
    /// stores an event as archived with Afvikl. Runs under Xvfb against the application-server
    /// stand-in (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class EventsSearchTests
    {
        [Test]
        public void AStoredEventOfTheChosenPeriodIsListedWithItsChild()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            // The address is set before Create so the stored child carries it and the search row
            // can show it.
            ChildObject child = ClientLogin.NewChild("030319", "Hanne", "Hændelse");
            child.primaryAddress = "Hændelsesvej 1";
            // Create returns the stored child, whose ChildId then becomes the event's EntityId in
            // StoreEvent.
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            EventObject stored = StoreEvent(child);

            EventsUIP uip = new EventsUIP();
            uip.startFunction();
            using (Form host = new Form())
            {
                // The control is placed in a shown form so its controls get handles and
                // Controls.Find reaches the button and the list.
                host.Controls.Add(uip.MainControl);
                host.Show();
                ((IButtonControl)host.Controls.Find("buttonSearch", true)[0]).PerformClick();

                ListView list = (ListView)host.Controls.Find("cleverListViewEvents", true)[0];
                // Other events on the shared server may be listed too, so the row is found by id;
                // Single fails if the event is missing or listed twice.
                ListViewItem row = list.Items.Cast<ListViewItem>().Single(i => ((EventObject)i.Tag).EventId == stored.EventId);
                // IsSubsetOf ignores order and other columns; the CPR number is expected with a
                // hyphen after its sixth digit, as the list shows it.
                CollectionAssert.IsSubsetOf(new[] { child.Cpr.Insert(6, "-"), "Hændelsesvej 1", "Klinik 1" },
                    row.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(c => c.Text).ToList());
            }
        }

        [Test]
        public void AfviklStoresTheSelectedEventAsArchived()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.Create(ClientLogin.NewChild("040319", "Aase", "Afvikling"));
            EventObject stored = StoreEvent(child);

            EventsUIP uip = new EventsUIP();
            // The child was just created and has this one event, so its row is the first in the
            // list.
            uip.startFunction(new FunctionArguments { { "childObject", child } });
            using (Form host = new Form())
            {
                host.Controls.Add(uip.MainControl);
                host.Show();
                ListView list = (ListView)host.Controls.Find("cleverListViewEvents", true)[0];
                list.Items[0].Selected = true;
                ((IButtonControl)host.Controls.Find("buttonEventArchive", true)[0]).PerformClick();
            }
            // The event is read again by id from the server, so this checks what Afvikl stored
            // rather than the object in memory.
            Assert.IsTrue(((EventObject)DataManagerFactory.eventDataManager.GetObjectByID(stored.EventId.ToString())).Archived);
        }

        /// <summary>An active referral letter of the child, as the server stores one.</summary>
        private static EventObject StoreEvent(ChildObject child)
        {
            // EntityId ties the event to the child, and Archived starts false so the archive test
            // can see it change.
            return (EventObject)DataManagerFactory.eventDataManager.Create(new EventObject
            {
                EntityId = child.ChildId, Type = 1, Text = "Brev fra sygehus", TimeStamp = DateTime.Now, ClinicId = 1, Archived = false,
                CurrentStateText = "Modtaget", CurrentStateDate = DateTime.Now, CurrentStateUserName = "admin"
            });
        }
    }
}
