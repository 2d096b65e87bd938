using System.Linq;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.ObdeRa.MedCom.UI.Messages;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The MedCom message window's text editor sits in a group box; typed text must be drawn in
    /// the box the user types in. Runs under Xvfb.
    /// </summary>
    [TestFixture]
    public class MedComEditorTests
    {
        [Test]
        public void EditorTextBoxGetsItsWindowOnceTheMessageWindowIsShown()
        {
            MedComManageMessageControl ctrl = new MedComManageMessageControl();
            RichTextBox box = (RichTextBox)ctrl.Controls.Find("richTextBoxMain", true).Single();
            int windows = 0;
            box.HandleCreated += delegate { windows++; };

            using (Form form = new Form())
            {
                form.Controls.Add(ctrl);
                form.Show();
                Application.DoEvents();
            }

            // A window made before the group box had its parent's stays behind the shown one and
            // takes the editor's painting, so typed text did not show.
            Assert.AreEqual(1, windows);
        }
    }
}
