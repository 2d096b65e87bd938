/*
 * A user control that lists a parent's children in a sortable list, with add, remove and
 * edit-relation buttons below it and a context menu for printing or mail merge.
 * InitializeComponent builds the controls, then Init rebuilds the button panel and disables the
 * selection-dependent buttons. The buttons are internal, so another class wires their Click
 * handlers, while the mail-merge menu item is passed on through the MailMerge event.
 */
#region Using

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Child.DL;

#endregion

namespace PrireRel.ObdeRa.Parent.UI.ManageChildren
{
	public class ManageChildrenControl : UserControl
	{
		#region Events

		public event EventHandler RequestPerformSearch;
        /// <summary>
        /// Internal rather than private so that other classes in the assembly, such as
        /// ManageChildrenUIP, can attach handlers and read the selection.
        /// </summary>
        internal Controls.ListView cleverListViewParents;
        internal Controls.Button buttonAdd;
        private Controls.Panel panelButtons;
        internal Controls.Button buttonRemove;
        internal Controls.Button buttonEditParent;
        internal Controls.Button buttonEditParentRelation;
        private ColumnHeader columnHeaderCPR;
        private ColumnHeader columnHeaderFornavn;
        private ColumnHeader columnHeaderEfternavn;
        private ColumnHeader columnHeaderTelefon;
        private ColumnHeader columnHeaderType;
        private ColumnHeader columnHeaderSkole;
        private ColumnHeader columnHeaderInstituation;
        internal ContextMenu contextMenu1;
        private MenuItem menuItem1;
        private ColumnHeader columnHeaderCategory;
        internal MenuItem menuItemMailMerge;
        private System.ComponentModel.Container components;

        #endregion

        #region Constructors

        public ManageChildrenControl()
		{
			InitializeComponent();
			// Init must come after InitializeComponent, because it rebuilds panelButtons, which is
			// created there.
			Init();
		}

		#endregion

		#region Event handlers

		private void ButtonSearch_Click(object sender, EventArgs e)
		{
			// Notify controller
            this.RequestPerformSearch(null, null);
		}

		#endregion

		#region Component Designer generated code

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

        private void InitializeComponent() {
            this.cleverListViewParents = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderCPR = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderFornavn = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderEfternavn = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCategory = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderTelefon = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSkole = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderInstituation = new System.Windows.Forms.ColumnHeader();
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.buttonAdd = new PrireRel.ObdeRa.Controls.Button();
            this.panelButtons = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonEditParent = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemove = new PrireRel.ObdeRa.Controls.Button();
            this.buttonEditParentRelation = new PrireRel.ObdeRa.Controls.Button();
            this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
            this.panelButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // cleverListViewParents
            // 
            this.cleverListViewParents.AllowColumnReorder = true;
            this.cleverListViewParents.AllowColumnSort = true;
            this.cleverListViewParents.AllowColumnToggling = false;
            this.cleverListViewParents.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.cleverListViewParents.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.cleverListViewParents.CheckChangeOnDoubleClick = true;
            this.cleverListViewParents.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderCPR,
            this.columnHeaderFornavn,
            this.columnHeaderEfternavn,
            this.columnHeaderCategory,
            this.columnHeaderTelefon,
            this.columnHeaderType,
            this.columnHeaderSkole,
            this.columnHeaderInstituation});
            this.cleverListViewParents.ConfigName = "cleverListViewParentsChildren";
            this.cleverListViewParents.ContextMenu = this.contextMenu1;
            this.cleverListViewParents.DefaultSortedColumnIndex = 0;
            this.cleverListViewParents.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cleverListViewParents.EnableSearch = false;
            this.cleverListViewParents.Font = new System.Drawing.Font("Verdana", 7F);
            this.cleverListViewParents.ForeColor = System.Drawing.Color.Black;
            this.cleverListViewParents.FullRowSelect = true;
            this.cleverListViewParents.GridLines = true;
            this.cleverListViewParents.Location = new System.Drawing.Point(0, 0);
            this.cleverListViewParents.Name = "cleverListViewParents";
            this.cleverListViewParents.Size = new System.Drawing.Size(504, 256);
            this.cleverListViewParents.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.cleverListViewParents.StatusMessageHandler = null;
            this.cleverListViewParents.TabIndex = 7;
            this.cleverListViewParents.UseColoredList = false;
            this.cleverListViewParents.UseCompatibleStateImageBehavior = false;
            this.cleverListViewParents.View = System.Windows.Forms.View.Details;
            this.cleverListViewParents.SelectedIndexChanged += new System.EventHandler(this.cleverListViewParents_SelectedIndexChanged);
            // 
            // columnHeaderCPR
            // 
            this.columnHeaderCPR.Text = "CPR-nr.";
            this.columnHeaderCPR.Width = 81;
            // 
            // columnHeaderFornavn
            // 
            this.columnHeaderFornavn.Text = "Fornavn";
            this.columnHeaderFornavn.Width = 100;
            // 
            // columnHeaderEfternavn
            // 
            this.columnHeaderEfternavn.Text = "Efternavn";
            this.columnHeaderEfternavn.Width = 90;
            // 
            // columnHeaderCategory
            // 
            this.columnHeaderCategory.DisplayIndex = 7;
            this.columnHeaderCategory.Text = "Status";
            // 
            // columnHeaderTelefon
            // 
            this.columnHeaderTelefon.DisplayIndex = 3;
            this.columnHeaderTelefon.Text = "Telefon";
            this.columnHeaderTelefon.Width = 70;
            // 
            // columnHeaderType
            // 
            this.columnHeaderType.DisplayIndex = 4;
            this.columnHeaderType.Text = "Type";
            this.columnHeaderType.Width = 79;
            // 
            // columnHeaderSkole
            // 
            this.columnHeaderSkole.DisplayIndex = 5;
            this.columnHeaderSkole.Text = "Skole";
            this.columnHeaderSkole.Width = 75;
            // 
            // columnHeaderInstituation
            // 
            this.columnHeaderInstituation.DisplayIndex = 6;
            this.columnHeaderInstituation.Text = "Institution";
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem1,
            this.menuItemMailMerge});
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 0;
            this.menuItem1.Text = "Print liste";
            this.menuItem1.Click += new System.EventHandler(this.menuItem1_Click);
            // 
            // buttonAdd
            // 
            this.buttonAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonAdd.Location = new System.Drawing.Point(416, 6);
            this.buttonAdd.Name = "buttonAdd";
            this.buttonAdd.Size = new System.Drawing.Size(80, 20);
            this.buttonAdd.TabIndex = 10;
            this.buttonAdd.Text = "&Tilføj";
            this.buttonAdd.UseVisualStyleBackColor = false;
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.buttonAdd);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 256);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(504, 32);
            this.panelButtons.TabIndex = 11;
            // 
            // buttonEditParent
            // 
            this.buttonEditParent.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonEditParent.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonEditParent.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonEditParent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonEditParent.Location = new System.Drawing.Point(72, 6);
            this.buttonEditParent.Name = "buttonEditParent";
            this.buttonEditParent.Size = new System.Drawing.Size(120, 20);
            this.buttonEditParent.TabIndex = 13;
            this.buttonEditParent.Text = "&Rediger forælder";
            this.buttonEditParent.UseVisualStyleBackColor = false;
            // 
            // buttonRemove
            // 
            this.buttonRemove.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRemove.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonRemove.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemove.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonRemove.Location = new System.Drawing.Point(328, 6);
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(80, 20);
            this.buttonRemove.TabIndex = 11;
            this.buttonRemove.Text = "&Fjern";
            this.buttonRemove.UseVisualStyleBackColor = false;
            // 
            // buttonEditParentRelation
            // 
            this.buttonEditParentRelation.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonEditParentRelation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonEditParentRelation.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonEditParentRelation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonEditParentRelation.Location = new System.Drawing.Point(200, 6);
            this.buttonEditParentRelation.Name = "buttonEditParentRelation";
            this.buttonEditParentRelation.Size = new System.Drawing.Size(120, 20);
            this.buttonEditParentRelation.TabIndex = 12;
            this.buttonEditParentRelation.Text = "R&ediger relation";
            this.buttonEditParentRelation.UseVisualStyleBackColor = false;
            // 
            // menuItemMailMerge
            // 
            this.menuItemMailMerge.Index = 1;
            this.menuItemMailMerge.Text = "Brevflet";
            this.menuItemMailMerge.Click += new System.EventHandler(this.menuItemMailMerge_Click);
            // 
            // ManageChildrenControl
            // 
            this.Controls.Add(this.cleverListViewParents);
            this.Controls.Add(this.panelButtons);
            this.Name = "ctrlManageChildren";
            this.Size = new System.Drawing.Size(504, 288);
            this.panelButtons.ResumeLayout(false);
            this.ResumeLayout(false);

        }

		#endregion

        /// <summary>
        /// Both buttons are reset to disabled first and re-enabled only when at least one row is
        /// selected, so clearing the selection disables them again.
        /// </summary>
        private void cleverListViewParents_SelectedIndexChanged(object sender, EventArgs e) {
            this.buttonRemove.Enabled = false;
            this.buttonEditParentRelation.Enabled = false;

            if (this.cleverListViewParents.SelectedItems.Count > 0) {
                this.buttonRemove.Enabled = true;
                this.buttonEditParentRelation.Enabled = true;
            }
        }

        private void Init() {
            // Clearing and re-adding leaves the panel with exactly these three buttons;
            // buttonEditParent is never added back, so it does not appear even though the designer
            // lays it out.
            this.panelButtons.Controls.Clear();
            this.panelButtons.Controls.Add(this.buttonAdd);
            this.panelButtons.Controls.Add(this.buttonEditParentRelation);
            this.panelButtons.Controls.Add(this.buttonRemove);
            this.buttonEditParentRelation.Enabled = false;
            this.buttonRemove.Enabled = false;
            
        }

        public event EventHandler MailMerge;
        private void menuItem1_Click(object sender, EventArgs e) {
            this.cleverListViewParents.Print("", "Relationsoversigt", true, true);
        }

        /// <summary>
        /// The event is raised only when a handler is attached, with this control as sender and
        /// null event arguments.
        /// </summary>
        private void menuItemMailMerge_Click(object sender, EventArgs e) {
            if (MailMerge != null)
                MailMerge(this, null);
        }

	}
}
