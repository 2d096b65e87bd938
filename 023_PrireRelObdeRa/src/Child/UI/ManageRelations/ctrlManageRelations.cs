/*
 * A Windows Forms user control that lists a child's related parents in a sortable detail list
 * view, with a button bar below it and a context menu for printing. The constructor first builds
 * the designer layout and then calls Init, which rebuilds the button panel and disables the remove
 * and edit-relation buttons. Selection changes in the list turn those two buttons back on only for
 * a single selected ParentObject.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Child.UI.ManageRelations
{
	public class ctrlManageRelations : System.Windows.Forms.UserControl
	{
		internal PrireRel.ObdeRa.Controls.ListView cleverListViewParents;
		internal PrireRel.ObdeRa.Controls.Button buttonAdd;
		private PrireRel.ObdeRa.Controls.Panel panelButtons;
		internal PrireRel.ObdeRa.Controls.Button	buttonRemove;
		internal PrireRel.ObdeRa.Controls.Button buttonEditParent;
		internal PrireRel.ObdeRa.Controls.Button	buttonEditParentRelation;
		private System.Windows.Forms.ColumnHeader columnHeaderCPR;
		private System.Windows.Forms.ColumnHeader columnHeaderType;
		private System.Windows.Forms.ColumnHeader columnHeaderFornavn;
		private System.Windows.Forms.ColumnHeader columnHeaderEfternavn;
		private System.Windows.Forms.ColumnHeader columnHeaderTelefon;
		private System.Windows.Forms.ColumnHeader columnHeaderArbejdstelefon;
		private System.Windows.Forms.ColumnHeader columnHeaderSkole;
		private System.Windows.Forms.ColumnHeader columnHeaderInstitution;
	    internal System.Windows.Forms.ContextMenu contextMenu1;
	    private System.Windows.Forms.MenuItem menuItem1;
	    private System.Windows.Forms.ColumnHeader columnHeaderCategory;
		private System.Windows.Forms.ColumnHeader columnHeaderAddress;
		private System.Windows.Forms.ColumnHeader columnHeaderCustody;
		/// <summary>
		/// Nothing in the shown code assigns this, so Dispose skips it while it stays null.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public event EventHandler RequestPerformSearch;

		public ctrlManageRelations()
		{

			InitializeComponent();

			Init();

		}

		private void ButtonSearch_Click(object sender, System.EventArgs e)
		{
			this.RequestPerformSearch(null, null);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlManageRelations));
			this.cleverListViewParents = new PrireRel.ObdeRa.Controls.ListView();
			this.columnHeaderCPR = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderFornavn = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderEfternavn = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCategory = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderTelefon = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderArbejdstelefon = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderSkole = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderInstitution = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderAddress = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCustody = new System.Windows.Forms.ColumnHeader();
		    this.contextMenu1 = new System.Windows.Forms.ContextMenu();
		    this.menuItem1 = new System.Windows.Forms.MenuItem();
		    this.buttonAdd = new PrireRel.ObdeRa.Controls.Button();
			this.panelButtons = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonEditParent = new PrireRel.ObdeRa.Controls.Button();
			this.buttonRemove = new PrireRel.ObdeRa.Controls.Button();
			this.buttonEditParentRelation = new PrireRel.ObdeRa.Controls.Button();
			this.panelButtons.SuspendLayout();
			this.SuspendLayout();
			// 
			// cleverListViewParents
			// 
			this.cleverListViewParents.AllowColumnReorder = true;
			this.cleverListViewParents.AllowColumnSort = true;
			this.cleverListViewParents.AllowColumnToggling = false;
			this.cleverListViewParents.AltColor1 = Color.FromArgb(255, 255, 255);
			this.cleverListViewParents.AltColor2 = Color.FromArgb(223, 242, 219);
			this.cleverListViewParents.CheckChangeOnDoubleClick = true;
			this.cleverListViewParents.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewParents.CheckedDataObjects")));
			this.cleverListViewParents.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																									this.columnHeaderCPR,
																									this.columnHeaderType,
																									this.columnHeaderFornavn,
																									this.columnHeaderEfternavn,
																									this.columnHeaderCategory,
																									this.columnHeaderTelefon,
																									this.columnHeaderArbejdstelefon,
																									this.columnHeaderSkole,
																									this.columnHeaderInstitution,
																									this.columnHeaderAddress,
																									this.columnHeaderCustody});
			this.cleverListViewParents.ConfigName = "cleverListViewParentsRelations";
		    this.cleverListViewParents.ContextMenu = this.contextMenu1;
			this.cleverListViewParents.DataList = null;
			this.cleverListViewParents.DefaultSortedColumnIndex = 0;
			this.cleverListViewParents.Dock = System.Windows.Forms.DockStyle.Fill;
			this.cleverListViewParents.EnableSearch = false;
			this.cleverListViewParents.FitToPage = false;
			this.cleverListViewParents.Font = new System.Drawing.Font("Verdana", 7F);
			this.cleverListViewParents.ForeColor = System.Drawing.Color.Black;
			this.cleverListViewParents.FullRowSelect = true;
			this.cleverListViewParents.GridLines = true;
			this.cleverListViewParents.HideSelection = false;
			this.cleverListViewParents.ListViewFormat = null;
			this.cleverListViewParents.Location = new System.Drawing.Point(0, 0);
			this.cleverListViewParents.Name = "cleverListViewParents";
			this.cleverListViewParents.SelectedDataObject = null;
			this.cleverListViewParents.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewParents.SelectedDataObjects")));
			this.cleverListViewParents.Size = new System.Drawing.Size(504, 256);
			this.cleverListViewParents.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.cleverListViewParents.StatusMessageHandler = null;
			this.cleverListViewParents.TabIndex = 7;
			this.cleverListViewParents.Title = "";
			this.cleverListViewParents.UseColoredList = false;
			this.cleverListViewParents.UseCompatibleStateImageBehavior = false;
			this.cleverListViewParents.View = System.Windows.Forms.View.Details;
			this.cleverListViewParents.SelectedIndexChanged += new System.EventHandler(this.cleverListViewParents_SelectedIndexChanged);
			// 
			// columnHeaderCPR
			// 
			this.columnHeaderCPR.Text = "CPR-nr.";
			this.columnHeaderCPR.Width = 93;
			// 
			// columnHeaderType
			// 
			this.columnHeaderType.Text = "Type";
			this.columnHeaderType.Width = 85;
			// 
			// columnHeaderFornavn
			// 
			this.columnHeaderFornavn.Text = "Fornavn";
			this.columnHeaderFornavn.Width = 73;
			// 
			// columnHeaderEfternavn
			// 
			this.columnHeaderEfternavn.Text = "Efternavn";
			this.columnHeaderEfternavn.Width = 92;
			// 
			// columnHeaderCategory
			// 
			this.columnHeaderCategory.DisplayIndex = 8;
			this.columnHeaderCategory.Text = "Status";
			this.columnHeaderCategory.Width = 85;
			// 
			// columnHeaderTelefon
			// 
			this.columnHeaderTelefon.DisplayIndex = 4;
			this.columnHeaderTelefon.Text = "Telefon";
			this.columnHeaderTelefon.Width = 87;
			// 
			// columnHeaderArbejdstelefon
			// 
			this.columnHeaderArbejdstelefon.DisplayIndex = 5;
			this.columnHeaderArbejdstelefon.Text = "Arbejdstelefon";
			this.columnHeaderArbejdstelefon.Width = 82;
			// 
			// columnHeaderSkole
			// 
			this.columnHeaderSkole.DisplayIndex = 6;
			this.columnHeaderSkole.Text = "Skole";
			this.columnHeaderSkole.Width = 100;
			// 
			// columnHeaderInstitution
			// 
			this.columnHeaderInstitution.DisplayIndex = 7;
			this.columnHeaderInstitution.Text = "Institution";
			this.columnHeaderInstitution.Width = 100;
			// 
			// columnHeaderAddress
			// 
			this.columnHeaderAddress.DisplayIndex = 9;
			this.columnHeaderAddress.Text = "Adresse";
			this.columnHeaderAddress.Width = 200;
			// 
			// columnHeaderCustody
			// 
			this.columnHeaderCustody.DisplayIndex = 10;
			this.columnHeaderCustody.Text = "Forældremyndighed";
			this.columnHeaderCustody.Width = 100;
			// 
			// contextMenu1
			// 
		    this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { this.menuItem1 });

		    this.menuItem1.Index = 0;
		    this.menuItem1.Text = "Print liste";
		    this.menuItem1.Click +=new EventHandler(this.menuItem1_Click);

		    // 
            // buttonAdd
            // 
		    this.buttonAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
		    this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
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
			this.buttonEditParent.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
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
			this.buttonRemove.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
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
			this.buttonEditParentRelation.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonEditParentRelation.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonEditParentRelation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonEditParentRelation.Location = new System.Drawing.Point(200, 6);
			this.buttonEditParentRelation.Name = "buttonEditParentRelation";
			this.buttonEditParentRelation.Size = new System.Drawing.Size(120, 20);
			this.buttonEditParentRelation.TabIndex = 12;
			this.buttonEditParentRelation.Text = "R&ediger relation";
			this.buttonEditParentRelation.UseVisualStyleBackColor = false;
			// 
			// ctrlManageRelations
			// 
			this.Controls.Add(this.cleverListViewParents);
			this.Controls.Add(this.panelButtons);
			this.Name = "ctrlManageRelations";
			this.Size = new System.Drawing.Size(504, 288);
			this.Load += new System.EventHandler(this.ctrlManageParent_Load);
			this.panelButtons.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		private void cleverListViewParents_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Every button is reset first, so any selection other than exactly one parent leaves
			// them all off; buttonEditParent is never re-enabled here.
			this.buttonRemove.Enabled			= false;
			this.buttonEditParent.Enabled		= false;
			this.buttonEditParentRelation.Enabled = false;

			// GetType().Equals needs the exact runtime type, so a subclass of ParentObject does
			// not match; selecting two rows gives Count 2 and keeps both buttons disabled.
			if (this.cleverListViewParents.SelectedItems.Count == 1 && this.cleverListViewParents.SelectedObjects[0].GetType().Equals(typeof(ParentObject)))
			{
				this.buttonEditParentRelation.Enabled = true;				
				this.buttonRemove.Enabled = true;
			}
		}

		private void ctrlManageParent_Load(object sender, System.EventArgs e)
		{
		}

		private void Init()
		{
		    // Reorder buttons
            this.panelButtons.Controls.Clear();
            // Only these three buttons end up on the panel, so buttonEditParent is created but
            // never shown.
            this.panelButtons.Controls.Add(this.buttonAdd);
            this.panelButtons.Controls.Add(this.buttonEditParentRelation);
            this.panelButtons.Controls.Add(this.buttonRemove);

            //Button-disable
		    this.buttonEditParentRelation.Enabled = false;
		    this.buttonRemove.Enabled = false;
		}

		private void menuItem1_Click(object sender, EventArgs e)
		{
			// Runs from the list's "Print liste" context menu item.
			this.cleverListViewParents.Print("", "Relationsoversigt", true, true);
		}
	}
}
