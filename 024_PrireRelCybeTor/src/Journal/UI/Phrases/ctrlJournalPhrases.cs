/*
 * Layout of the phrase list screen: a category filter and a search box above a single-column list
 * of phrases, with up and down links for ordering and a context menu for reloading. Only the
 * layout is built here; no event handlers are attached in this file, so the controls are internal
 * for code outside the class to wire.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.UI.Phrases
{
	public class ctrlJournalPhrases : System.Windows.Forms.UserControl
	{
		internal System.Windows.Forms.Panel PanelSplitBelowTItle;
		internal System.Windows.Forms.Label LabelFindPatient;
		private PrireRel.Controls.GroupBox groupBox1;
		/// <summary>
		/// Single column, header hidden, rows shaded in two alternating colours; its right-click
		/// menu is contextMenuPhrases.
		/// </summary>
		internal PrireRel.Controls.ListView ListViewPhrases;
		internal System.Windows.Forms.ColumnHeader ColumnHeader1;
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Panel panel2;
		internal System.Windows.Forms.Panel panel3;
		private PrireRel.Controls.Label label2;
		private PrireRel.Controls.Label label3;
		/// <summary>
		/// Input is capped at 20 characters.
		/// </summary>
		internal PrireRel.Controls.TextBox txtSearch;
        private System.Windows.Forms.ContextMenu contextMenuPhrases;
        /// <summary>
        /// The only entry in the list's context menu.
        /// </summary>
        internal System.Windows.Forms.MenuItem menuItemRefresh;
        /// <summary>
        /// Both links dock right inside panel1, beside the hint label that fills the rest.
        /// </summary>
        internal System.Windows.Forms.LinkLabel ButtonMoveDown;
        internal System.Windows.Forms.LinkLabel ButtonMoveUp;
        internal global::PrireRel.Controls.Label Label1;
        /// <summary>
        /// Shows up to 25 items when opened, and only lets the user choose listed values.
        /// </summary>
        internal global::PrireRel.Controls.ComboBox cmbCategories;
		private System.ComponentModel.Container components = null;

		public ctrlJournalPhrases()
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

		/// <summary>
		/// The lists of checked and selected data objects are read from the resource file of this
		/// class. Controls added later dock first, so the top strip, title, spacer and filter row
		/// stack downward and groupBox1 fills the rest.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlJournalPhrases));
            this.PanelSplitBelowTItle = new System.Windows.Forms.Panel();
            this.LabelFindPatient = new System.Windows.Forms.Label();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.ListViewPhrases = new PrireRel.Controls.ListView();
            this.ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.contextMenuPhrases = new System.Windows.Forms.ContextMenu();
            this.menuItemRefresh = new System.Windows.Forms.MenuItem();
            this.panel1 = new System.Windows.Forms.Panel();
            this.Label1 = new PrireRel.Controls.Label();
            this.ButtonMoveUp = new System.Windows.Forms.LinkLabel();
            this.ButtonMoveDown = new System.Windows.Forms.LinkLabel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.panel3 = new System.Windows.Forms.Panel();
            this.cmbCategories = new PrireRel.Controls.ComboBox();
            this.label3 = new PrireRel.Controls.Label();
            this.txtSearch = new PrireRel.Controls.TextBox();
            this.label2 = new PrireRel.Controls.Label();
            this.groupBox1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // PanelSplitBelowTItle
            // 
            this.PanelSplitBelowTItle.BackColor = System.Drawing.Color.White;
            this.PanelSplitBelowTItle.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelSplitBelowTItle.Location = new System.Drawing.Point(0, 0);
            this.PanelSplitBelowTItle.Name = "PanelSplitBelowTItle";
            this.PanelSplitBelowTItle.Size = new System.Drawing.Size(650, 15);
            this.PanelSplitBelowTItle.TabIndex = 0;
            // 
            // LabelFindPatient
            // 
            this.LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelFindPatient.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LabelFindPatient.ForeColor = System.Drawing.Color.White;
            this.LabelFindPatient.Location = new System.Drawing.Point(0, 15);
            this.LabelFindPatient.Name = "LabelFindPatient";
            this.LabelFindPatient.Size = new System.Drawing.Size(650, 15);
            this.LabelFindPatient.TabIndex = 1;
            this.LabelFindPatient.Text = "    Søg frase";
            this.LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.ListViewPhrases);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(0, 68);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(650, 376);
            this.groupBox1.TabIndex = 3;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Frase";
            // 
            // ListViewPhrases
            // 
            this.ListViewPhrases.AllowColumnReorder = true;
            this.ListViewPhrases.AllowColumnSort = true;
            this.ListViewPhrases.AllowColumnToggling = false;
            this.ListViewPhrases.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.ListViewPhrases.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.ListViewPhrases.CheckChangeOnDoubleClick = true;
            this.ListViewPhrases.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("ListViewPhrases.CheckedDataObjects")));
            this.ListViewPhrases.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.ColumnHeader1});
            this.ListViewPhrases.ConfigName = "";
            this.ListViewPhrases.ContextMenu = this.contextMenuPhrases;
            this.ListViewPhrases.DataList = null;
            this.ListViewPhrases.DefaultSortedColumnIndex = 0;
            this.ListViewPhrases.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ListViewPhrases.EnableSearch = false;
            this.ListViewPhrases.FitToPage = false;
            this.ListViewPhrases.Font = new System.Drawing.Font("Verdana", 8F);
            this.ListViewPhrases.ForeColor = System.Drawing.Color.Black;
            this.ListViewPhrases.FullRowSelect = true;
            this.ListViewPhrases.GridLines = true;
            this.ListViewPhrases.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None;
            this.ListViewPhrases.HideSelection = false;
            this.ListViewPhrases.ListViewFormat = null;
            this.ListViewPhrases.Location = new System.Drawing.Point(4, 36);
            this.ListViewPhrases.Name = "ListViewPhrases";
            this.ListViewPhrases.SelectedDataObject = null;
            this.ListViewPhrases.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("ListViewPhrases.SelectedDataObjects")));
            this.ListViewPhrases.Size = new System.Drawing.Size(642, 334);
            this.ListViewPhrases.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.ListViewPhrases.StatusMessageHandler = null;
            this.ListViewPhrases.TabIndex = 0;
            this.ListViewPhrases.Title = "";
            this.ListViewPhrases.UseColoredList = false;
            this.ListViewPhrases.UseCompatibleStateImageBehavior = false;
            this.ListViewPhrases.View = System.Windows.Forms.View.Details;
            // 
            // ColumnHeader1
            // 
            this.ColumnHeader1.Text = "Frase";
            this.ColumnHeader1.Width = 864;
            // 
            // contextMenuPhrases
            // 
            this.contextMenuPhrases.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemRefresh});
            // 
            // menuItemRefresh
            // 
            this.menuItemRefresh.Index = 0;
            this.menuItemRefresh.Text = "Opdater fra server";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.Label1);
            this.panel1.Controls.Add(this.ButtonMoveUp);
            this.panel1.Controls.Add(this.ButtonMoveDown);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(4, 19);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(642, 17);
            this.panel1.TabIndex = 16;
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.Color.Transparent;
            this.Label1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label1.Location = new System.Drawing.Point(0, 0);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(530, 17);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "Du kan sortere fraserne ved at klikke på \"Op\"og \"Ned\" knapperne";
            this.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // ButtonMoveUp
            // 
            this.ButtonMoveUp.Dock = System.Windows.Forms.DockStyle.Right;
            this.ButtonMoveUp.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ButtonMoveUp.Location = new System.Drawing.Point(530, 0);
            this.ButtonMoveUp.Name = "ButtonMoveUp";
            this.ButtonMoveUp.Size = new System.Drawing.Size(56, 17);
            this.ButtonMoveUp.TabIndex = 1;
            this.ButtonMoveUp.TabStop = true;
            this.ButtonMoveUp.Text = "Op ↑";
            this.ButtonMoveUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // ButtonMoveDown
            // 
            this.ButtonMoveDown.Dock = System.Windows.Forms.DockStyle.Right;
            this.ButtonMoveDown.Font = new System.Drawing.Font("Verdana", 8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ButtonMoveDown.Location = new System.Drawing.Point(586, 0);
            this.ButtonMoveDown.Name = "ButtonMoveDown";
            this.ButtonMoveDown.Size = new System.Drawing.Size(56, 17);
            this.ButtonMoveDown.TabIndex = 2;
            this.ButtonMoveDown.TabStop = true;
            this.ButtonMoveDown.Text = "Ned ↓";
            this.ButtonMoveDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel2
            // 
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 30);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(650, 4);
            this.panel2.TabIndex = 16;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.Controls.Add(this.cmbCategories);
            this.panel3.Controls.Add(this.label3);
            this.panel3.Controls.Add(this.txtSearch);
            this.panel3.Controls.Add(this.label2);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel3.Location = new System.Drawing.Point(0, 34);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(650, 34);
            this.panel3.TabIndex = 2;
            // 
            // cmbCategories
            // 
            this.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCategories.Font = new System.Drawing.Font("Verdana", 8F);
            this.cmbCategories.Location = new System.Drawing.Point(58, 7);
            this.cmbCategories.MaxDropDownItems = 25;
            this.cmbCategories.Name = "cmbCategories";
            this.cmbCategories.Size = new System.Drawing.Size(208, 21);
            this.cmbCategories.TabIndex = 1;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label3.Location = new System.Drawing.Point(4, 10);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(48, 16);
            this.label3.TabIndex = 0;
            this.label3.Text = "Se kun";
            // 
            // txtSearch
            // 
            this.txtSearch.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSearch.Font = new System.Drawing.Font("Verdana", 8F);
            this.txtSearch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.txtSearch.Location = new System.Drawing.Point(378, 8);
            this.txtSearch.MaxLength = 20;
            this.txtSearch.Name = "txtSearch";
            this.txtSearch.Size = new System.Drawing.Size(257, 20);
            this.txtSearch.TabIndex = 3;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.Location = new System.Drawing.Point(344, 10);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(28, 18);
            this.label2.TabIndex = 2;
            this.label2.Text = "&Søg";
            // 
            // ctrlJournalPhrases
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.LabelFindPatient);
            this.Controls.Add(this.PanelSplitBelowTItle);
            this.Name = "ctrlJournalPhrases";
            this.Size = new System.Drawing.Size(650, 444);
            this.groupBox1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.ResumeLayout(false);

        }
	}
}
