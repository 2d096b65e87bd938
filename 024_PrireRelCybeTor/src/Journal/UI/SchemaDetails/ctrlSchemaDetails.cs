/*
 * Designer-built view for the presenter, stacked by docking: a diagnosis label at the top, a
 * status history list with a one-item approve context menu, a read-only notes box filling the
 * middle, and a multiline input box at the bottom. The controls the presenter needs are internal.
 * The approve item starts disabled until the presenter enables it.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.General;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.SchemaDetails
{
    public class ctrlSchemaDetails : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.Container components = null;
        private PrireRel.Controls.Panel panelTop;
        /// <summary>
        /// Read-only box that the presenter fills with the merged notes.
        /// </summary>
        internal PrireRel.Controls.TextBox textBoxCA;
        private PrireRel.Controls.Panel panelHistory;
        private PrireRel.Controls.GroupBox groupBox1;
        /// <summary>
        /// Rows are added by the presenter, each tagged with its ResultStatusItem.
        /// </summary>
        internal PrireRel.Controls.ListView listViewStatusHistory;
        private PrireRel.Controls.Panel panelNotes;
        private PrireRel.Controls.Panel panelInput;
        /// <summary>
        /// Input box limited to 4000 characters; its text becomes a new note.
        /// </summary>
        internal PrireRel.Controls.TextBox textBoxTA;
        private System.Windows.Forms.ColumnHeader columnHeaderStatus;
        private System.Windows.Forms.ColumnHeader columnHeaderBy;
        private System.Windows.Forms.ColumnHeader columnHeaderApprove;
        internal System.Windows.Forms.MenuItem menuItemApprove;
        internal System.Windows.Forms.ContextMenu contextMenu;
        private PrireRel.Controls.GroupBox groupBox2;
        private PrireRel.Controls.Label labelDiagnose;

        public ctrlSchemaDetails()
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlSchemaDetails));
            panelTop = new PrireRel.Controls.Panel();
            labelDiagnose = new PrireRel.Controls.Label();
            panelHistory = new PrireRel.Controls.Panel();
            groupBox1 = new PrireRel.Controls.GroupBox();
            listViewStatusHistory = new PrireRel.Controls.ListView();
            columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            columnHeaderBy = new System.Windows.Forms.ColumnHeader();
            columnHeaderApprove = new System.Windows.Forms.ColumnHeader();
            contextMenu = new System.Windows.Forms.ContextMenu();
            menuItemApprove = new System.Windows.Forms.MenuItem();
            panelNotes = new PrireRel.Controls.Panel();
            groupBox2 = new PrireRel.Controls.GroupBox();
            textBoxCA = new PrireRel.Controls.TextBox();
            panelInput = new PrireRel.Controls.Panel();
            textBoxTA = new PrireRel.Controls.TextBox();
            panelTop.SuspendLayout();
            panelHistory.SuspendLayout();
            groupBox1.SuspendLayout();
            panelNotes.SuspendLayout();
            groupBox2.SuspendLayout();
            panelInput.SuspendLayout();
            SuspendLayout();
            // 
            // panelTop
            // 
            panelTop.BackColor = System.Drawing.Color.Transparent;
            panelTop.Controls.Add(labelDiagnose);
            panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            panelTop.Location = new System.Drawing.Point(0, 0);
            panelTop.Name = "panelTop";
            panelTop.Size = new System.Drawing.Size(680, 32);
            panelTop.TabIndex = 1;
            // 
            // labelDiagnose
            // 
            labelDiagnose.BackColor = System.Drawing.Color.Transparent;
            labelDiagnose.Font = new System.Drawing.Font("Verdana", 8F);
            labelDiagnose.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            labelDiagnose.Location = new System.Drawing.Point(8, 8);
            labelDiagnose.Name = "labelDiagnose";
            labelDiagnose.Size = new System.Drawing.Size(288, 16);
            labelDiagnose.TabIndex = 0;
            // 
            // panelHistory
            // 
            panelHistory.BackColor = System.Drawing.Color.Transparent;
            panelHistory.Controls.Add(groupBox1);
            panelHistory.Dock = System.Windows.Forms.DockStyle.Top;
            panelHistory.Location = new System.Drawing.Point(0, 32);
            panelHistory.Name = "panelHistory";
            panelHistory.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            panelHistory.Size = new System.Drawing.Size(680, 168);
            panelHistory.TabIndex = 2;
            // 
            // groupBox1
            // 
            groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            groupBox1.Controls.Add(listViewStatusHistory);
            groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            groupBox1.Location = new System.Drawing.Point(4, 4);
            groupBox1.Name = "groupBox1";
            groupBox1.Size = new System.Drawing.Size(672, 160);
            groupBox1.TabIndex = 0;
            groupBox1.TabStop = false;
            groupBox1.Text = "Status &historik";
            // 
            // listViewStatusHistory
            // 
            listViewStatusHistory.AllowColumnReorder = true;
            listViewStatusHistory.AllowColumnSort = true;
            listViewStatusHistory.AllowColumnToggling = false;
            listViewStatusHistory.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            listViewStatusHistory.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            listViewStatusHistory.CheckChangeOnDoubleClick = true;
            listViewStatusHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.CheckedDataObjects")));
            listViewStatusHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
                    columnHeaderStatus,
                    columnHeaderBy,
                    columnHeaderApprove});
            listViewStatusHistory.ConfigName = "M567";
            listViewStatusHistory.ContextMenu = contextMenu;
            listViewStatusHistory.DataList = null;
            listViewStatusHistory.DefaultSortedColumnIndex = 0;
            listViewStatusHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            listViewStatusHistory.EnableSearch = false;
            listViewStatusHistory.FitToPage = false;
            listViewStatusHistory.Font = new System.Drawing.Font("Verdana", 8F);
            listViewStatusHistory.FullRowSelect = true;
            listViewStatusHistory.GridLines = true;
            listViewStatusHistory.ListViewFormat = null;
            listViewStatusHistory.Location = new System.Drawing.Point(4, 19);
            listViewStatusHistory.Name = "listViewStatusHistory";
            listViewStatusHistory.SelectedDataObject = null;
            listViewStatusHistory.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewStatusHistory.SelectedDataObjects")));
            listViewStatusHistory.Size = new System.Drawing.Size(664, 135);
            listViewStatusHistory.Sorting = System.Windows.Forms.SortOrder.Ascending;
            listViewStatusHistory.StatusMessageHandler = null;
            listViewStatusHistory.TabIndex = 2;
            listViewStatusHistory.Title = "";
            listViewStatusHistory.UseColoredList = false;
            listViewStatusHistory.UseCompatibleStateImageBehavior = false;
            listViewStatusHistory.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderStatus
            // 
            columnHeaderStatus.Text = "Status";
            columnHeaderStatus.Width = 150;
            // 
            // columnHeaderBy
            // 
            columnHeaderBy.Text = "Skrevet af";
            columnHeaderBy.Width = 214;
            // 
            // columnHeaderApprove
            // 
            columnHeaderApprove.Text = "Behandler ID";
            columnHeaderApprove.Width = 296;
            // 
            // contextMenu
            // 
            contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { menuItemApprove });
            // 
            // menuItemApprove
            // 
            menuItemApprove.Enabled = false;
            menuItemApprove.Index = 0;
            menuItemApprove.Text = "&Godkend";
            // 
            // panelNotes
            // 
            panelNotes.BackColor = System.Drawing.Color.Transparent;
            panelNotes.Controls.Add(groupBox2);
            panelNotes.Dock = System.Windows.Forms.DockStyle.Fill;
            panelNotes.Location = new System.Drawing.Point(0, 200);
            panelNotes.Name = "panelNotes";
            panelNotes.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            panelNotes.Size = new System.Drawing.Size(680, 176);
            panelNotes.TabIndex = 3;
            // 
            // groupBox2
            // 
            groupBox2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            groupBox2.Controls.Add(textBoxCA);
            groupBox2.Dock = System.Windows.Forms.DockStyle.Fill;
            groupBox2.Location = new System.Drawing.Point(4, 4);
            groupBox2.Name = "groupBox2";
            groupBox2.Size = new System.Drawing.Size(672, 168);
            groupBox2.TabIndex = 1;
            groupBox2.TabStop = false;
            groupBox2.Text = "&Noter";
            // 
            // textBoxCA
            // 
            textBoxCA.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            textBoxCA.Dock = System.Windows.Forms.DockStyle.Fill;
            textBoxCA.Font = new System.Drawing.Font("Verdana", 8F);
            textBoxCA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            textBoxCA.Location = new System.Drawing.Point(4, 19);
            textBoxCA.Multiline = true;
            textBoxCA.Name = "textBoxCA";
            textBoxCA.ReadOnly = true;
            textBoxCA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            textBoxCA.Size = new System.Drawing.Size(664, 143);
            textBoxCA.TabIndex = 0;
            // 
            // panelInput
            // 
            panelInput.BackColor = System.Drawing.Color.Transparent;
            panelInput.Controls.Add(textBoxTA);
            panelInput.Dock = System.Windows.Forms.DockStyle.Bottom;
            panelInput.Location = new System.Drawing.Point(0, 376);
            panelInput.Name = "panelInput";
            panelInput.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            panelInput.Size = new System.Drawing.Size(680, 104);
            panelInput.TabIndex = 4;
            // 
            // textBoxTA
            // 
            textBoxTA.Dock = System.Windows.Forms.DockStyle.Fill;
            textBoxTA.Font = new System.Drawing.Font("Verdana", 8F);
            textBoxTA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            textBoxTA.Location = new System.Drawing.Point(4, 4);
            textBoxTA.MaxLength = 4000;
            textBoxTA.Multiline = true;
            textBoxTA.Name = "textBoxTA";
            textBoxTA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            textBoxTA.Size = new System.Drawing.Size(672, 96);
            textBoxTA.TabIndex = 0;
            // 
            // ctrlSchemaDetails
            // 
            BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            Controls.Add(panelNotes);
            Controls.Add(panelHistory);
            Controls.Add(panelTop);
            Controls.Add(panelInput);
            Name = "ctrlSchemaDetails";
            Size = new System.Drawing.Size(680, 480);
            panelTop.ResumeLayout(false);
            panelHistory.ResumeLayout(false);
            groupBox1.ResumeLayout(false);
            panelNotes.ResumeLayout(false);
            groupBox2.ResumeLayout(false);
            groupBox2.PerformLayout();
            panelInput.ResumeLayout(false);
            panelInput.PerformLayout();
            ResumeLayout(false);
        }
        #endregion

        /// <summary>
        /// Write-only; sets the label text directly.
        /// </summary>
        public string DiagnoseName
        {
            set { labelDiagnose.Text = value; }
        }
    }
}
