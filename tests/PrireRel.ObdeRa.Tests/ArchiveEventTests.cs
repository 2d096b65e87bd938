using System;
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
    /// A child's Hændelser tab (F4101 with the child): Afvikl on a selected event stores it as
    /// archived on the application-server stand-in (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class ArchiveEventTests
    {
        [Test]
        public void AfviklStoresTheSelectedEventAsArchived()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.Create(ClientLogin.NewChild("040319", "Aase", "Afvikling"));
            EventObject stored = (EventObject)DataManagerFactory.eventDataManager.Create(new EventObject
            {
                EntityId = child.ChildId, Type = 1, Text = "Brev fra sygehus", TimeStamp = DateTime.Now, ClinicId = 1, Archived = false,
                CurrentStateText = "Modtaget", CurrentStateDate = DateTime.Now, CurrentStateUserName = "admin"
            });

            EventsUIP uip = new EventsUIP();
            uip.startFunction(new FunctionArguments { { "childObject", child } });
            using (Form host = new Form())
            {
                host.Controls.Add(uip.MainControl);
                host.Show();
                ListView list = (ListView)host.Controls.Find("cleverListViewEvents", true)[0];
                list.Items[0].Selected = true;
                ((IButtonControl)host.Controls.Find("buttonEventArchive", true)[0]).PerformClick();
            }
            Assert.IsTrue(((EventObject)DataManagerFactory.eventDataManager.GetObjectByID(stored.EventId.ToString())).Archived);
        }
    }
}
