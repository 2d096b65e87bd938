using System.Windows.Forms;
using System.ComponentModel;
using System.Resources;
using PrireRel.ObdeRa.Controls;
using PrireRel.Data;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public partial class ctrlPersonSelector
    {

        //Control overrides dispose to clean up the component list.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        //Required by the Windows Form Designer

        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.Panel panel1;
        internal PrireRel.ObdeRa.Controls.Button buttonOK;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal System.Windows.Forms.Label labelTitle;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxChildren;
        private PrireRel.Controls.GUIValidator guiValidator1;
        internal PrireRel.ObdeRa.Controls.ListView listViewPersons;
        internal ColumnHeader columnHeaderChildCpr;
        private ColumnHeader columnHeaderName;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxAll;
    }
}
