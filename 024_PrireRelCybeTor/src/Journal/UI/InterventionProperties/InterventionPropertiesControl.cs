/*
 * A user control that shows one intervention in four docked panels: the intervention name at the
 * top, a status history list with a right-click menu holding an approve item, a read-only notes
 * box that fills the remaining space, and a note input box at the bottom. It has no behaviour of
 * its own beyond setting the name label. The screen class that hosts it fills the list and boxes
 * and wires the events through its internal fields.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Controls;
using log4net;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.UI.InterventionProperties
{
	public class InterventionPropertiesControl : System.Windows.Forms.UserControl
	{
		private System.Windows.Forms.ColumnHeader chStatus;
		private System.Windows.Forms.ColumnHeader chBy;
		private System.Windows.Forms.ColumnHeader chApprove;
		private System.Windows.Forms.ColumnHeader chESD;
		private System.Windows.Forms.ColumnHeader chDuration;
		private System.Windows.Forms.ColumnHeader chDep;
        private PrireRel.Controls.GroupBox groupBox1;
        private PrireRel.Controls.Panel panelTop;
        private PrireRel.Controls.Panel panelHistory;
        private PrireRel.Controls.Panel panelNotes;
        private PrireRel.Controls.Panel panelInput;
		private System.Windows.Forms.ColumnHeader columnHeaderStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderBy;
        private System.Windows.Forms.ColumnHeader columnHeaderApprove;
		private System.Windows.Forms.ColumnHeader columnHeaderESD;
        private System.Windows.Forms.ColumnHeader columnHeaderDuration;
		private System.Windows.Forms.ColumnHeader columnHeaderDep;
		/// <summary>
		/// Read-only multiline box that shows the merged notes. The input box below it accepts at
		/// most 4000 characters.
		/// </summary>
		internal PrireRel.Controls.TextBox textBoxCA;
		internal PrireRel.Controls.TextBox textBoxTA;
		private PrireRel.Controls.Label labelIntervention;
		/// <summary>
		/// Columns are status, written by, approver, expected start, expected duration, department
		/// and priority. Each row's seven strings must be supplied in this same order.
		/// </summary>
		internal PrireRel.Controls.ListView listViewStatusHistory;
		internal System.Windows.Forms.ContextMenu contextMenu;
		/// <summary>
		/// Starts disabled. The hosting screen enables it only for users in the dentist role.
		/// </summary>
		internal System.Windows.Forms.MenuItem menuItemApprove;
        private PrireRel.Controls.GroupBox groupBox2;
        private System.Windows.Forms.ColumnHeader columnHeaderPriority;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public InterventionPropertiesControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InterventionPropertiesControl));
            this.labelIntervention = new PrireRel.Controls.Label();
            this.chStatus = new System.Windows.Forms.ColumnHeader();
            this.chBy = new System.Windows.Forms.ColumnHeader();
            this.chApprove = new System.Windows.Forms.ColumnHeader();
            this.chESD = new System.Windows.Forms.ColumnHeader();
            this.chDuration = new System.Windows.Forms.ColumnHeader();
            this.chDep = new System.Windows.Forms.ColumnHeader();
            this.textBoxCA = new PrireRel.Controls.TextBox();
            this.textBoxTA = new PrireRel.Controls.TextBox();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.listViewStatusHistory = new PrireRel.Controls.ListView();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApprove = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderESD = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDep = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderPriority = new System.Windows.Forms.ColumnHeader();
            this.contextMenu = new System.Windows.Forms.ContextMenu();
            this.menuItemApprove = new System.Windows.Forms.MenuItem();
            this.panelTop = new PrireRel.Controls.Panel();
            this.panelHistory = new PrireRel.Controls.Panel();
            this.panelNotes = new PrireRel.Controls.Panel();
            this.groupBox2 = new PrireRel.Controls.GroupBox();
            this.panelInput = new PrireRel.Controls.Panel();
            this.groupBox1.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.panelHistory.SuspendLayout();
            this.panelNotes.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.panelInput.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelIntervention
            // 
            this.labelIntervention.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelIntervention.BackColor = System.Drawing.Color.Transparent;
            this.labelIntervention.Font = new System.Drawing.Font("Verdana", ((float)(8)));
            this.labelIntervention.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelIntervention.Location = new System.Drawing.Point(8, 8);
            this.labelIntervention.Name = "labelIntervention";
            this.labelIntervention.Size = new System.Drawing.Size(664, 16);
            this.labelIntervention.TabIndex = 0;
            // 
            // chStatus
            // 
            this.chStatus.Text = "Status";
            this.chStatus.Width = 150;
            // 
            // chBy
            // 
            this.chBy.Text = "Skrevet af";
            this.chBy.Width = 90;
            // 
            // chApprove
            // 
            this.chApprove.Text = "Behandler ID";
            this.chApprove.Width = 90;
            // 
            // chESD
            // 
            this.chESD.Text = "Forventet start";
            // 
            // chDuration
            // 
            this.chDuration.Text = "Forventet varighed";
            this.chDuration.Width = 150;
            // 
            // chDep
            // 
            this.chDep.Text = "Afdeling";
            this.chDep.Width = 113;
            // 
            // textBoxCA
            // 
            this.textBoxCA.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.textBoxCA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxCA.Font = new System.Drawing.Font("Verdana", ((float)(8)));
            this.textBoxCA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxCA.Location = new System.Drawing.Point(4, 19);
            this.textBoxCA.Multiline = true;
            this.textBoxCA.Name = "textBoxCA";
            this.textBoxCA.ReadOnly = true;
            this.textBoxCA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxCA.Size = new System.Drawing.Size(664, 143);
            this.textBoxCA.TabIndex = 0;
            // 
            // textBoxTA
            // 
            this.textBoxTA.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxTA.Font = new System.Drawing.Font("Verdana", ((float)(8)));
            this.textBoxTA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxTA.Location = new System.Drawing.Point(4, 4);
            this.textBoxTA.MaxLength = 4000;
            this.textBoxTA.Multiline = true;
            this.textBoxTA.Name = "textBoxTA";
            this.textBoxTA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxTA.Size = new System.Drawing.Size(672, 88);
            this.textBoxTA.TabIndex = 0;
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
            this.listViewStatusHistory.AltColor1 = System.Drawing.Color.FromArgb(((byte)(255)), ((byte)(255)), ((byte)(255)));
            this.listViewStatusHistory.AltColor2 = System.Drawing.Color.FromArgb(((byte)(240)), ((byte)(240)), ((byte)(255)));
            this.listViewStatusHistory.CheckChangeOnDoubleClick = true;
            this.listViewStatusHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.CheckedDataObjects")));
            this.listViewStatusHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderStatus,
            this.columnHeaderBy,
            this.columnHeaderApprove,
            this.columnHeaderESD,
            this.columnHeaderDuration,
            this.columnHeaderDep,
            this.columnHeaderPriority});
            this.listViewStatusHistory.ConfigName = "M17";
            this.listViewStatusHistory.ContextMenu = this.contextMenu;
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
            this.listViewStatusHistory.TabIndex = 1;
            this.listViewStatusHistory.Title = "";
            this.listViewStatusHistory.UseColoredList = false;
            this.listViewStatusHistory.UseCompatibleStateImageBehavior = false;
            this.listViewStatusHistory.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 80;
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
            this.columnHeaderESD.Width = 120;
            // 
            // columnHeaderDuration
            // 
            this.columnHeaderDuration.Text = "Forventet varighed";
            this.columnHeaderDuration.Width = 120;
            // 
            // columnHeaderDep
            // 
            this.columnHeaderDep.Text = "Afdeling";
            this.columnHeaderDep.Width = 90;
            // 
            // columnHeaderPriority
            // 
            this.columnHeaderPriority.Text = "Prioritet";
            // 
            // contextMenu
            // 
            this.contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemApprove});
            // 
            // menuItemApprove
            // 
            this.menuItemApprove.Enabled = false;
            this.menuItemApprove.Index = 0;
            this.menuItemApprove.Text = "&Godkend";
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.Transparent;
            this.panelTop.Controls.Add(this.labelIntervention);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 32);
            this.panelTop.TabIndex = 0;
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
            this.panelHistory.TabIndex = 1;
            // 
            // panelNotes
            // 
            this.panelNotes.BackColor = System.Drawing.Color.Transparent;
            this.panelNotes.Controls.Add(this.groupBox2);
            this.panelNotes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelNotes.Location = new System.Drawing.Point(0, 200);
            this.panelNotes.Name = "panelNotes";
            this.panelNotes.Padding = new System.Windows.Forms.Padding(4);
            this.panelNotes.Size = new System.Drawing.Size(680, 176);
            this.panelNotes.TabIndex = 2;
            // 
            // groupBox2
            // 
            this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox2.Controls.Add(this.textBoxCA);
            this.groupBox2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox2.Location = new System.Drawing.Point(4, 4);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(672, 168);
            this.groupBox2.TabIndex = 1;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "&Noter";
            // 
            // panelInput
            // 
            this.panelInput.BackColor = System.Drawing.Color.Transparent;
            this.panelInput.Controls.Add(this.textBoxTA);
            this.panelInput.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelInput.Location = new System.Drawing.Point(0, 376);
            this.panelInput.Name = "panelInput";
            this.panelInput.Padding = new System.Windows.Forms.Padding(4);
            this.panelInput.Size = new System.Drawing.Size(680, 96);
            this.panelInput.TabIndex = 3;
            // 
            // InterventionPropertiesControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Controls.Add(this.panelNotes);
            this.Controls.Add(this.panelInput);
            this.Controls.Add(this.panelHistory);
            this.Controls.Add(this.panelTop);
            this.Name = "InterventionPropertiesControl";
            this.Size = new System.Drawing.Size(680, 472);
            this.groupBox1.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.panelHistory.ResumeLayout(false);
            this.panelNotes.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.panelInput.ResumeLayout(false);
            this.panelInput.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion

		// Propeties

		/// <summary>
		/// The name of the intervention.
		/// </summary>
		public string InterventionName
		{
			// Write-only: the text goes straight into the top label and cannot be read back
			// through this property.
			set	{	labelIntervention.Text = value;	}
		}
	}
}
