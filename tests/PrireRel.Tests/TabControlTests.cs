using System.Windows.Forms;
using NUnit.Framework;

namespace PrireRel.Tests
{
    /// <summary>
    /// 022's TabControl, as the child-health client's main window closes its tabs: a tab closed
    /// while it is in front at either end hands the front to its neighbour, which shows its page.
    /// </summary>
    [TestFixture, Apartment(System.Threading.ApartmentState.STA)]
    public class TabControlTests
    {
        [TestCase(2), TestCase(0)]
        public void AFrontTabClosedAtAnEndHandsTheFrontToItsNeighbour(int closed)
        {
            using (Form form = new Form())
            {
                PrireRel.Controls.TabControl tabs = new PrireRel.Controls.TabControl();
                form.Controls.Add(tabs);
                for (int i = 0; i < 3; i++)
                    tabs.TabPages.Add(new TabPage("p" + i));
                form.Show();
                tabs.SelectedIndex = 1;
                tabs.SelectedIndex = closed;

                tabs.TabPages.RemoveAt(closed);

                Assert.AreEqual("p1", tabs.SelectedTab.Text);
                Assert.IsTrue(tabs.SelectedTab.Visible, "the front tab hides its page");
            }
        }
    }
}
