/*
 * Shows a resizable list of rows in a dialog and reports which row the user picked. The
 * constructors chain from the designer setup, to adding the column headers, to the optional simple
 * mode. Callers then feed rows through AddListItem, show the form, and read the choice back
 * through the selection accessors. Activating a row, or pressing OK, sets DialogResult to OK and
 * closes the form.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
	public class FormGenericListDialog : FormSuper
	{
		private System.ComponentModel.IContainer components;
		public PrireRel.Controls.ListView listViewMain;
		private PrireRel.Controls.Panel panel1;
		private PrireRel.Controls.Button buttonCancel;
		private PrireRel.Controls.Button buttonOK;

		public FormGenericListDialog()
		{
			InitializeComponent();
			// Double-click or Enter on a row acts as a shortcut for OK.
			this.listViewMain.ItemActivate+= new EventHandler(ListViewMain_ItemActivate);
			// Cancel (and Esc) closes the dialog itself, as OK does: its DialogResult closes only a
			// modal form, and the booking window shows its time list without ShowDialog.
			this.buttonCancel.Click += delegate { this.Close(); };
		}

		private void ListViewMain_ItemActivate(object sender, EventArgs e)
		{
			DialogResult = DialogResult.OK;
			this.Close();
		}



		public FormGenericListDialog(string[] ColumnHeaderNames) : this()
		{

			foreach (string name in ColumnHeaderNames)
			{
				ColumnHeader c = new ColumnHeader();

				c.Text = name;
				this.listViewMain.Columns.Add(c);
			}
			this.listViewMain.View = System.Windows.Forms.View.Details;
			this.listViewMain.FullRowSelect = true;
			// Sizing runs after the headers exist, so the column widths take the header text into
			// account.
			this.listViewMain.AutoSizeColumns();
		}

		public FormGenericListDialog(bool simpleMode, string[] ColumnHeaderNames) : this(ColumnHeaderNames)
		{
			// In simple mode the dialog only displays rows, so OK is hidden and Cancel is
			// relabelled as a close button.
			if (simpleMode)
			{
				buttonOK.Visible=false;
				buttonCancel.Text="&Luk";
			}
		}




		/// <summary>
		/// Form width follows the first row's bounds plus 40 for the margins, so a 300-pixel row
		/// gives a 340-pixel form; an empty list leaves the width unchanged.
		/// </summary>
		public void SizeFormWidthToListWidth()
		{
			if(this.listViewMain.Items.Count>0)
			{
				ListViewItem item = this.listViewMain.Items[0];
				this.Width = item.Bounds.Width + 40;
			}
		}

		private void buttonOK_Click(object sender, EventArgs e)
		{
			DialogResult = DialogResult.OK;
			Close();
		}

		/// <summary>
		/// Every added row re-fits the columns and the form width, and the first row added is
		/// preselected so that OK always has a selection.
		/// </summary>
		public void AddListItem(ListViewItem lvi)
		{
			this.listViewMain.Items.Add(lvi);
			this.listViewMain.AutoSizeColumns();
			SizeFormWidthToListWidth();
			if (this.listViewMain.Items.Count==1)
			{
				this.listViewMain.Items[0].Selected=true;
			}
		}

		/// <summary>
		/// Returns null only for an empty list; with no selection it first selects the top row and
		/// returns that, which changes the visible selection.
		/// </summary>
		public ListViewItem ListItemSelected()
		{
			if (this.listViewMain.Items.Count>0)
			{
				if (this.listViewMain.SelectedItems.Count==0)
				{
					this.listViewMain.Items[0].Selected=true;
				}
				return this.listViewMain.SelectedItems[0];
			}
			return null;
		}

		public ListView.SelectedListViewItemCollection ListItemsSelected()
		{
			return this.listViewMain.SelectedItems;
		}

		public int CountListItemsSelected
		{
			get { return this.listViewMain.SelectedItems.Count; }
		}



		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing && (components != null) )
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormGenericListDialog));
			this.listViewMain = new PrireRel.Controls.ListView();
			this.panel1 = new PrireRel.Controls.Panel();
			this.buttonCancel = new PrireRel.Controls.Button();
			this.buttonOK = new PrireRel.Controls.Button();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// listViewMain
			// 
			this.listViewMain.AllowColumnToggling = false;
			this.listViewMain.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.listViewMain.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
			this.listViewMain.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
			this.listViewMain.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.CheckedDataObjects")));
			this.listViewMain.ConfigName = "";
			this.listViewMain.DataList = null;
			this.listViewMain.DefaultSortedColumnIndex = 0;
			this.listViewMain.EnableSearch = false;
			this.listViewMain.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewMain.FullRowSelect = true;
			this.listViewMain.GridLines = true;
			this.listViewMain.ListViewFormat = null;
			this.listViewMain.Location = new System.Drawing.Point(12, 12);
			this.listViewMain.Name = "listViewMain";
			this.listViewMain.SelectedDataObject = null;
			this.listViewMain.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMain.SelectedDataObjects")));
			this.listViewMain.Size = new System.Drawing.Size(268, 209);
			this.listViewMain.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.listViewMain.StatusMessageHandler = null;
			this.listViewMain.TabIndex = 0;
			this.listViewMain.UseColoredList = false;
			this.listViewMain.UseCompatibleStateImageBehavior = false;
			this.listViewMain.View = System.Windows.Forms.View.Details;
			// 
			// panel1
			// 
			this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel1.Controls.Add(this.buttonCancel);
			this.panel1.Controls.Add(this.buttonOK);
			this.panel1.Location = new System.Drawing.Point(12, 227);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(268, 34);
			this.panel1.TabIndex = 1;
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(200, 11);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(65, 20);
			this.buttonCancel.TabIndex = 0;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = true;
			// 
			// buttonOK
			// 
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonOK.Location = new System.Drawing.Point(129, 11);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(65, 20);
			this.buttonOK.TabIndex = 0;
			this.buttonOK.Text = "&OK";
			this.buttonOK.UseVisualStyleBackColor = true;
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// 
			// FormGenericListDialog
			// 
			this.AcceptButton = this.buttonOK;
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(292, 273);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.listViewMain);
			this.Name = "FormGenericListDialog";
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.Text = "FormGenericListDialog";
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

        public void DisposeListItemContents()
        {
            // Rows do not own their Tag objects, so callers who store disposable objects there
            // must call this themselves, typically after reading the result.
            foreach (ListViewItem lvi in listViewMain.Items)
            {
                if ((lvi.Tag!=null)&&(typeof(IDisposable).IsAssignableFrom( lvi.Tag.GetType())))
                    ((IDisposable)lvi.Tag).Dispose();
            }
        }
    }
}
