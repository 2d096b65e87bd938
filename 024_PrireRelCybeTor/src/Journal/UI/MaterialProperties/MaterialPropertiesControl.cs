/*
 * Builds a fixed user control from stacked docked panels: a label strip at the top, a status
 * history list view, a read-only multiline notes box, and an editable input box at the bottom that
 * accepts at most 4000 characters. The notes panel uses Fill and is added to Controls first, so it
 * takes whatever height the top and bottom panels leave. The list view, both text boxes, the
 * context menu and its approve item are internal, so other classes in the assembly can fill and
 * wire them. The only public member sets the label text.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.MaterialProperties
{
	public class MaterialPropertiesControl : System.Windows.Forms.UserControl
	{
		private PrireRel.Controls.Panel panelTop;
		private PrireRel.Controls.Panel panelHistory;
		private PrireRel.Controls.GroupBox groupBox1;
		private System.Windows.Forms.ColumnHeader columnHeaderStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderBy;
		private System.Windows.Forms.ColumnHeader columnHeaderApprove;
		private System.Windows.Forms.ColumnHeader columnHeaderESD;
		private System.Windows.Forms.ColumnHeader columnHeaderDuration;
		private System.Windows.Forms.ColumnHeader columnHeaderDep;
		private PrireRel.Controls.Panel panelNotes;
		private PrireRel.Controls.Panel panelInput;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		private System.Windows.Forms.ColumnHeader columnHeader5;
		private System.Windows.Forms.ColumnHeader columnHeader6;
		/// <summary>
		/// Attached as the history list view's context menu; its single item, menuItemApprove,
		/// starts disabled, so it stays inert until other code enables it.
		/// </summary>
		internal System.Windows.Forms.ContextMenu contextMenu1;
		private PrireRel.Controls.Label labelMaterial;
		internal PrireRel.Controls.ListView listViewStatusHistory;
		internal PrireRel.Controls.TextBox textBoxCA;
		internal PrireRel.Controls.TextBox textBoxTA;
		internal System.Windows.Forms.MenuItem menuItemApprove;
		private PrireRel.Controls.GroupBox groupBox2;
		/// <summary>
		/// Dispose tests this for null before disposing it.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public MaterialPropertiesControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Contained components are released only on an explicit Dispose, not when called with
			// disposing false.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MaterialPropertiesControl));
            this.panelTop = new PrireRel.Controls.Panel();
            this.labelMaterial = new PrireRel.Controls.Label();
            this.panelHistory = new PrireRel.Controls.Panel();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.listViewStatusHistory = new PrireRel.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemApprove = new System.Windows.Forms.MenuItem();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApprove = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderESD = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDep = new System.Windows.Forms.ColumnHeader();
            this.panelNotes = new PrireRel.Controls.Panel();
            this.groupBox2 = new PrireRel.Controls.GroupBox();
            this.textBoxCA = new PrireRel.Controls.TextBox();
            this.panelInput = new PrireRel.Controls.Panel();
            this.textBoxTA = new PrireRel.Controls.TextBox();
            this.panelTop.SuspendLayout();
            this.panelHistory.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.panelNotes.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.panelInput.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.Transparent;
            this.panelTop.Controls.Add(this.labelMaterial);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 32);
            this.panelTop.TabIndex = 1;
            // 
            // labelMaterial
            // 
            this.labelMaterial.BackColor = System.Drawing.Color.Transparent;
            this.labelMaterial.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelMaterial.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelMaterial.Location = new System.Drawing.Point(8, 8);
            this.labelMaterial.Name = "labelMaterial";
            this.labelMaterial.Size = new System.Drawing.Size(288, 16);
            this.labelMaterial.TabIndex = 0;
            // 
            // panelHistory
            // 
            this.panelHistory.BackColor = System.Drawing.Color.Transparent;
            this.panelHistory.Controls.Add(this.groupBox1);
            this.panelHistory.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelHistory.Location = new System.Drawing.Point(0, 32);
            this.panelHistory.Name = "panelHistory";
            this.panelHistory.Padding = new System.Windows.Forms.Padding(4);
            this.panelHistory.Size = new System.Drawing.Size(680, 168);
            this.panelHistory.TabIndex = 2;
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox1.Controls.Add(this.listViewStatusHistory);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(4, 4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(672, 160);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Status &historik";
            // 
            // listViewStatusHistory
            // 
            this.listViewStatusHistory.AllowColumnReorder = true;
            this.listViewStatusHistory.AllowColumnSort = true;
            this.listViewStatusHistory.AllowColumnToggling = false;
            this.listViewStatusHistory.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.listViewStatusHistory.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.listViewStatusHistory.CheckChangeOnDoubleClick = true;
            this.listViewStatusHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.CheckedDataObjects")));
            this.listViewStatusHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5,
            this.columnHeader6});
            this.listViewStatusHistory.ConfigName = "M19";
            this.listViewStatusHistory.ContextMenu = this.contextMenu1;
            this.listViewStatusHistory.DataList = null;
            this.listViewStatusHistory.DefaultSortedColumnIndex = 0;
            this.listViewStatusHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewStatusHistory.EnableSearch = false;
            this.listViewStatusHistory.FitToPage = false;
            this.listViewStatusHistory.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewStatusHistory.FullRowSelect = true;
            this.listViewStatusHistory.GridLines = true;
            this.listViewStatusHistory.ListViewFormat = null;
            this.listViewStatusHistory.Location = new System.Drawing.Point(4, 19);
            this.listViewStatusHistory.Name = "listViewStatusHistory";
            this.listViewStatusHistory.SelectedDataObject = null;
            this.listViewStatusHistory.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.SelectedDataObjects")));
            this.listViewStatusHistory.Size = new System.Drawing.Size(664, 135);
            this.listViewStatusHistory.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewStatusHistory.StatusMessageHandler = null;
            this.listViewStatusHistory.TabIndex = 2;
            this.listViewStatusHistory.Title = "";
            this.listViewStatusHistory.UseColoredList = false;
            this.listViewStatusHistory.UseCompatibleStateImageBehavior = false;
            this.listViewStatusHistory.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Status";
            this.columnHeader1.Width = 95;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Skrevet af";
            this.columnHeader2.Width = 100;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Behandler ID";
            this.columnHeader3.Width = 100;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Width = 135;
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Forventet varighed";
            this.columnHeader5.Width = 135;
            // 
            // columnHeader6
            // 
            this.columnHeader6.Text = "Afdeling";
            this.columnHeader6.Width = 95;
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemApprove});
            // 
            // menuItemApprove
            // 
            this.menuItemApprove.Enabled = false;
            this.menuItemApprove.Index = 0;
            this.menuItemApprove.Text = "&Godkend";
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 150;
            // 
            // columnHeaderBy
            // 
            this.columnHeaderBy.Text = "Skrevet af";
            this.columnHeaderBy.Width = 90;
            // 
            // columnHeaderApprove
            // 
            this.columnHeaderApprove.Text = "Behandler ID";
            this.columnHeaderApprove.Width = 90;
            // 
            // columnHeaderESD
            // 
            this.columnHeaderESD.Text = "Forventet start";
            // 
            // columnHeaderDuration
            // 
            this.columnHeaderDuration.Text = "Forventet varighed";
            this.columnHeaderDuration.Width = 150;
            // 
            // columnHeaderDep
            // 
            this.columnHeaderDep.Text = "Afdeling";
            this.columnHeaderDep.Width = 120;
            // 
            // panelNotes
            // 
            this.panelNotes.BackColor = System.Drawing.Color.Transparent;
            this.panelNotes.Controls.Add(this.groupBox2);
            this.panelNotes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelNotes.Location = new System.Drawing.Point(0, 200);
            this.panelNotes.Name = "panelNotes";
            this.panelNotes.Padding = new System.Windows.Forms.Padding(4);
            this.panelNotes.Size = new System.Drawing.Size(680, 180);
            this.panelNotes.TabIndex = 3;
            // 
            // groupBox2
            // 
            this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox2.Controls.Add(this.textBoxCA);
            this.groupBox2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(4, 4);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(672, 172);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "&Noter";
            // 
            // textBoxCA
            // 
            this.textBoxCA.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.textBoxCA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxCA.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxCA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxCA.Location = new System.Drawing.Point(4, 19);
            this.textBoxCA.Multiline = true;
            this.textBoxCA.Name = "textBoxCA";
            this.textBoxCA.ReadOnly = true;
            this.textBoxCA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxCA.Size = new System.Drawing.Size(664, 147);
            this.textBoxCA.TabIndex = 0;
            // 
            // panelInput
            // 
            this.panelInput.BackColor = System.Drawing.Color.Transparent;
            this.panelInput.Controls.Add(this.textBoxTA);
            this.panelInput.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelInput.Location = new System.Drawing.Point(0, 380);
            this.panelInput.Name = "panelInput";
            this.panelInput.Padding = new System.Windows.Forms.Padding(4);
            this.panelInput.Size = new System.Drawing.Size(680, 100);
            this.panelInput.TabIndex = 4;
            // 
            // textBoxTA
            // 
            this.textBoxTA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxTA.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxTA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxTA.Location = new System.Drawing.Point(4, 4);
            this.textBoxTA.MaxLength = 4000;
            this.textBoxTA.Multiline = true;
            this.textBoxTA.Name = "textBoxTA";
            this.textBoxTA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxTA.Size = new System.Drawing.Size(672, 92);
            this.textBoxTA.TabIndex = 0;
            // 
            // MaterialPropertiesControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Controls.Add(this.panelNotes);
            this.Controls.Add(this.panelHistory);
            this.Controls.Add(this.panelTop);
            this.Controls.Add(this.panelInput);
            this.Name = "MaterialPropertiesControl";
            this.Size = new System.Drawing.Size(680, 480);
            this.panelTop.ResumeLayout(false);
            this.panelHistory.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.panelNotes.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.panelInput.ResumeLayout(false);
            this.panelInput.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

    /// <summary>
    /// Write-only: setting it replaces the top label's text, and there is no getter to read it
    /// back.
    /// </summary>
    public string MaterialName
    {
      set
      {
        this.labelMaterial.Text = value;
      }
    }  
	}
}
