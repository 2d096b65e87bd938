using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Fil > Opret > Forælder in the main window: the saved parent's record opens in a tab of its
    /// own and the create tab closes. Runs under Xvfb against the application-server stand-in
    /// (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class CreateParentTabTests
    {
        [Test]
        public void AfterANewParentIsSavedThePageInFrontIsShown()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            PrireRel.Framework.ErrorHandler.Initialize();
            PrireRel.Framework.ModuleManager.Load("PrireRel.ObdeRa*.dll");
            string cpr = "020280" + new Random().Next(1000, 4000);

            ClientUIP client = new ClientUIP();
            try
            {
                Form main = client.MainForm;
                ((MenuItem)typeof(frmClient).GetField("menuItemCreateRelation", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(main)).PerformClick();
                main.Controls.Find("textBoxId", true)[0].Text = cpr;
                main.Controls.Find("textBoxFirstName", true)[0].Text = "Anna";
                main.Controls.Find("textBoxLastName", true)[0].Text = "Opretsen";
                main.Controls.Find("textBoxAddress", true)[0].Text = "Vej 1";
                main.Controls.Find("textBoxZip", true)[0].Text = "8000";
                main.Controls.Find("buttonSave", true)[0].Enabled = true;
                ((IButtonControl)main.Controls.Find("buttonSave", true)[0]).PerformClick();

                System.Windows.Forms.TabControl tabs = (System.Windows.Forms.TabControl)main.Controls.Find("tabControlMain", true)[0];
                // The create tab is gone and the record's tab stands beside the welcome page.
                CollectionAssert.AreEqual(new[] { "Velkommen", cpr }, tabs.TabPages.Cast<TabPage>().Select(p => p.Text));
                Assert.IsTrue(tabs.SelectedTab.Visible, "the selected tab " + tabs.SelectedTab.Text + " hides its page");
            }
            finally
            {
                client.MainForm.Dispose();
            }
        }
    }
}
