using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.DiagnoseProperties
{
	partial class ctrlDiagnosePropertiesUI
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Constructor
		/// </summary>
		public ctrlDiagnosePropertiesUI()
		{
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">
		/// True if managed resources should be disposed; otherwise, false.
		/// </param>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDiagnosePropertiesUI));
			this.panelTop = new PrireRel.Controls.Panel();
			this.labelDiagnose = new PrireRel.Controls.Label();
			this.panelHistory = new PrireRel.Controls.Panel();
			this.groupBox1 = new PrireRel.Controls.GroupBox();
			this.listViewStatusHistory = new PrireRel.Controls.ListView();
			this.columnHeaderStatus = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
			this.columnHeaderBy = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
			this.columnHeaderApprove = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
			this.columnHeaderPriority = ((System.Windows.Forms.ColumnHeader)(new System.Windows.Forms.ColumnHeader()));
			this.contextMenu = new System.Windows.Forms.ContextMenu();
			this.menuItemApprove = new System.Windows.Forms.MenuItem();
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
			this.panelTop.Controls.Add(this.labelDiagnose);
			this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.panelTop.Location = new System.Drawing.Point(0, 0);
			this.panelTop.Name = "panelTop";
			this.panelTop.Size = new System.Drawing.Size(680, 32);
			this.panelTop.TabIndex = 1;
			// 
			// labelDiagnose
			// 
			this.labelDiagnose.BackColor = System.Drawing.Color.Transparent;
			this.labelDiagnose.Font = new System.Drawing.Font("Verdana", 8F);
			this.labelDiagnose.ForeColor = System.Drawing.Color.FromArgb(((int)(85)), ((int)(85)), ((int)(85)));
			this.labelDiagnose.Location = new System.Drawing.Point(8, 8);
			this.labelDiagnose.Name = "labelDiagnose";
			this.labelDiagnose.Size = new System.Drawing.Size(288, 16);
			this.labelDiagnose.TabIndex = 0;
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
			this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(242)), ((int)(248)), ((int)(253)));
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
			this.listViewStatusHistory.AltColor1 = System.Drawing.Color.FromArgb(((int)(255)), ((int)(255)), ((int)(255)));
			this.listViewStatusHistory.AltColor2 = System.Drawing.Color.FromArgb(((int)(240)), ((int)(240)), ((int)(255)));
			this.listViewStatusHistory.CheckChangeOnDoubleClick = true;
			this.listViewStatusHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.CheckedDataObjects")));
			this.listViewStatusHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderStatus,
            this.columnHeaderBy,
            this.columnHeaderApprove,
            this.columnHeaderPriority});
			this.listViewStatusHistory.ConfigName = "M18";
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
			this.listViewStatusHistory.TabIndex = 2;
			this.listViewStatusHistory.Title = "";
			this.listViewStatusHistory.UseColoredList = false;
			this.listViewStatusHistory.UseCompatibleStateImageBehavior = false;
			this.listViewStatusHistory.View = System.Windows.Forms.View.Details;
			// 
			// columnHeaderStatus
			// 
			this.columnHeaderStatus.Text = "Status";
			this.columnHeaderStatus.Width = 150;
			// 
			// columnHeaderBy
			// 
			this.columnHeaderBy.Text = "Skrevet af";
			this.columnHeaderBy.Width = 148;
			// 
			// columnHeaderApprove
			// 
			this.columnHeaderApprove.Text = "Godkendt af";
			this.columnHeaderApprove.Width = 90;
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
			// panelNotes
			// 
			this.panelNotes.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelNotes.BackColor = System.Drawing.Color.Transparent;
			this.panelNotes.Controls.Add(this.groupBox2);
			this.panelNotes.Location = new System.Drawing.Point(0, 200);
			this.panelNotes.Name = "panelNotes";
			this.panelNotes.Padding = new System.Windows.Forms.Padding(4);
			this.panelNotes.Size = new System.Drawing.Size(680, 176);
			this.panelNotes.TabIndex = 3;
			// 
			// groupBox2
			// 
			this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((int)(242)), ((int)(248)), ((int)(253)));
			this.groupBox2.Controls.Add(this.textBoxCA);
			this.groupBox2.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBox2.Location = new System.Drawing.Point(4, 4);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(672, 168);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "&Noter";
			// 
			// textBoxCA
			// 
			this.textBoxCA.BackColor = System.Drawing.Color.FromArgb(((int)(242)), ((int)(248)), ((int)(253)));
			this.textBoxCA.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textBoxCA.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxCA.ForeColor = System.Drawing.Color.FromArgb(((int)(0)), ((int)(0)), ((int)(0)));
			this.textBoxCA.Location = new System.Drawing.Point(4, 19);
			this.textBoxCA.Multiline = true;
			this.textBoxCA.Name = "textBoxCA";
			this.textBoxCA.ReadOnly = true;
			this.textBoxCA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.textBoxCA.Size = new System.Drawing.Size(664, 143);
			this.textBoxCA.TabIndex = 0;
			// 
			// panelInput
			// 
			this.panelInput.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelInput.BackColor = System.Drawing.Color.Transparent;
			this.panelInput.Controls.Add(this.textBoxTA);
			this.panelInput.Location = new System.Drawing.Point(0, 376);
			this.panelInput.Name = "panelInput";
			this.panelInput.Padding = new System.Windows.Forms.Padding(4);
			this.panelInput.Size = new System.Drawing.Size(680, 104);
			this.panelInput.TabIndex = 4;
			// 
			// textBoxTA
			// 
			this.textBoxTA.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textBoxTA.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxTA.ForeColor = System.Drawing.Color.FromArgb(((int)(0)), ((int)(0)), ((int)(0)));
			this.textBoxTA.Location = new System.Drawing.Point(4, 4);
			this.textBoxTA.MaxLength = 4000;
			this.textBoxTA.Multiline = true;
			this.textBoxTA.Name = "textBoxTA";
			this.textBoxTA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.textBoxTA.Size = new System.Drawing.Size(672, 96);
			this.textBoxTA.TabIndex = 0;
			// 
			// ctrlDiagnosePropertiesUI
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((int)(242)), ((int)(248)), ((int)(253)));
			this.Controls.Add(this.panelInput);
			this.Controls.Add(this.panelNotes);
			this.Controls.Add(this.panelHistory);
			this.Controls.Add(this.panelTop);
			this.Name = "ctrlDiagnosePropertiesUI";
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

		#region Output Properties

		/// <summary>
		/// Name of the diagnose.
		/// </summary>
		public string DiagnoseName
		{
			set { this.labelDiagnose.Text = value; }
		}

		#endregion
	}
}
