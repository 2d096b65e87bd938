/*
 * Lays out one row of entry fields, forwards the watcher's change notice through ContentChanged,
 * and keeps the left and right ear check boxes from both being checked.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    public partial class ctrlPreSchoolHearingEntry : System.Windows.Forms.UserControl {
        public ctrlPreSchoolHearingEntry() {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Raised with the watcher's own sender whenever any field registered with guiWatcher1
        /// changes.
        /// </summary>
        internal event EventHandler ContentChanged;

        private void guiWatcher1_ContentChanged(object sender, EventArgs e) {
            if(ContentChanged != null)
                ContentChanged(sender, e);
        }

        /// <summary>
        /// Checking one ear box clears the other, and that clearing re-enters this handler with
        /// Checked false, so it stops there; unchecking leaves both clear.
        /// </summary>
        private void checkBoxEar_CheckedChanged(object sender, EventArgs e) {
            PrireRel.ObdeRa.Controls.CheckBox c = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (c.Equals(checkBoxLeftEar) && c.Checked)
                checkBoxRightEar.Checked = false;
            if (c.Equals(checkBoxRightEar) && c.Checked)
                checkBoxLeftEar.Checked = false;
        }
    }
}
