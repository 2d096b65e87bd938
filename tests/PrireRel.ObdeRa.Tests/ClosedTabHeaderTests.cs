using System.Drawing;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The main window's tab strip after a tab is closed (Fil > Luk fane, as Fil > Opret > Barn's
    /// Opret closes its tab): the strip is painted anew from the window's background, so the
    /// closed tab's button does not stay on the screen.
    /// Runs under Xvfb against the application-server stand-in (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class ClosedTabHeaderTests
    {
        [Test]
        public void AClosedTabLeavesNoButtonInTheStrip()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            PrireRel.Framework.ErrorHandler.Initialize();
            PrireRel.Framework.ModuleManager.Load("PrireRel.ObdeRa*.dll");

            ClientUIP client = new ClientUIP();
            try
            {
                Form main = client.MainForm;
                Click(main, "menuItemMenuSearch");
                System.Windows.Forms.TabControl tabs = (System.Windows.Forms.TabControl)main.Controls.Find("tabControlMain", true)[0];
                Rectangle closedButton = tabs.GetTabRect(tabs.SelectedIndex);
                Click(main, "menuItemCloseCurrentTab");
                Assert.AreEqual(1, tabs.TabPages.Count);

                // What the screen held before (the closed tab's button) is covered wherever it was.
                Point spot = new Point(closedButton.X + closedButton.Width / 2, closedButton.Y + closedButton.Height / 2);
                Assert.AreEqual(StripAt(tabs, spot, Color.Lime), StripAt(tabs, spot, Color.Blue));
            }
            finally
            {
                client.MainForm.Dispose();
            }
        }

        private static void Click(Form main, string menuItem)
        {
            ((MenuItem)typeof(frmClient).GetField(menuItem, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(main)).PerformClick();
        }

        private static Color StripAt(Control tabs, Point spot, Color before)
        {
            using (Bitmap screen = new Bitmap(tabs.Width, tabs.Height))
            {
                using (Graphics g = Graphics.FromImage(screen))
                    g.Clear(before);
                tabs.DrawToBitmap(screen, new Rectangle(0, 0, tabs.Width, tabs.Height));
                return screen.GetPixel(spot.X, spot.Y);
            }
        }
    }
}
