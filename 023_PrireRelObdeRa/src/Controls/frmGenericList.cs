/*
 * Builds a modal pick list: the constructor adds one column per given name after the designer code
 * creates the list, callers add rows one at a time, and the dialog ends with DialogResult.OK on
 * the OK button, Enter or item activation, or with Cancel on the Cancel button or Escape.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Modal list picker with the given columns; the selection is read from listViewMain after the
	/// dialog returns OK.
	/// </summary>
	public class frmGenericList : System.Windows.Forms.Form
	{
		public PrireRel.Controls.ListView listViewMain;
		private System.Windows.Forms.Panel panelButtons;
		private PrireRel.ObdeRa.Controls.Button buttonCancel;
		private PrireRel.ObdeRa.Controls.Button buttonOK;

		public frmGenericList(string[] ColumnHeaderNames)
		{
			// Must run first, since listViewMain is null until InitializeComponent creates it.
			InitializeComponent();
			// Activating an item, for example by double-click or Enter, closes the dialog with OK.
			this.listViewMain.ItemActivate += new EventHandler(listViewMain_ItemActivate);
			// Columns appear in array order.
			foreach (string name in ColumnHeaderNames)
			{
				this.listViewMain.Columns.Add(name);
			}
		}

		/// <summary>
		/// In simple mode the dialog only displays items: OK is hidden and Cancel becomes a close
		/// button.
		/// </summary>
		public frmGenericList(bool simpleMode, string[] ColumnHeaderNames) : this(ColumnHeaderNames)
		{
			if (simpleMode)
			{
				buttonOK.Visible = false;
				buttonCancel.Text = "&Luk";
			}
		}

		public void AddListItem(ListViewItem lvi)
		{
			this.listViewMain.Items.Add(lvi);
			// AutoSizeColumns runs after every single add.
			this.listViewMain.AutoSizeColumns();
		}

		private void listViewMain_ItemActivate(object sender, EventArgs e)
		{
			// This is the same result the OK button gives, so callers handle activation and OK
			// alike.
			DialogResult = DialogResult.OK;
			Close();
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.listViewMain = new PrireRel.Controls.ListView();
			this.panelButtons = new System.Windows.Forms.Panel();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
			this.panelButtons.SuspendLayout();
			this.SuspendLayout();
			//
			// listViewMain
			//
			this.listViewMain.Dock = System.Windows.Forms.DockStyle.Fill;
			this.listViewMain.FullRowSelect = true;
			this.listViewMain.GridLines = true;
			this.listViewMain.Name = "listViewMain";
			this.listViewMain.TabIndex = 0;
			this.listViewMain.View = System.Windows.Forms.View.Details;
			//
			// panelButtons
			//
			this.panelButtons.Controls.Add(this.buttonOK);
			this.panelButtons.Controls.Add(this.buttonCancel);
			this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelButtons.Name = "panelButtons";
			this.panelButtons.Size = new System.Drawing.Size(292, 34);
			this.panelButtons.TabIndex = 1;
			//
			// buttonOK
			//
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(148, 8);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(65, 20);
			this.buttonOK.TabIndex = 0;
			this.buttonOK.Text = "&OK";
			//
			// buttonCancel
			//
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(219, 8);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(65, 20);
			this.buttonCancel.TabIndex = 1;
			this.buttonCancel.Text = "&Annuller";
			//
			// frmGenericList
			//
			this.AcceptButton = this.buttonOK;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(292, 273);
			this.Controls.Add(this.listViewMain);
			this.Controls.Add(this.panelButtons);
			this.Name = "frmGenericList";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.panelButtons.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
