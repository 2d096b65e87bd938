/*
 * Builds a dictionary search panel: a search text box above a three-column list view, with check
 * boxes that choose which text fields to search and which entry types to show. Sorting works by
 * installing a new DictionaryListSorter for the clicked column and direction. Each comparer orders
 * rows by that column's text.
 */
#region Using

using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data.SqlClient;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;

#endregion Using

namespace PrireRel.CybeTor.Journal.UI.Dictionary
{
    public class ctrlDictionary : System.Windows.Forms.UserControl
    {
        internal PrireRel.Controls.Button ButtonLink;
        internal System.Windows.Forms.Label LabelFindPatient;
        internal PrireRel.Controls.GroupBox grpFieldsToSearch;
        internal PrireRel.Controls.CheckBox chkKlassNoegleord;
        internal PrireRel.Controls.CheckBox chkKlassSynonym;
        internal PrireRel.Controls.CheckBox chkKlassForklaring;
        internal PrireRel.Controls.CheckBox chkKlassBegreb;
        internal System.Windows.Forms.ColumnHeader clhKlassBegreb;
        internal System.Windows.Forms.ColumnHeader clhKlassKlassType;
        internal PrireRel.Controls.GroupBox grpShowKlassType;
        internal PrireRel.Controls.CheckBox chkShowKlassMateriale;
        internal PrireRel.Controls.CheckBox chkShowKlassDiagnose;
        internal PrireRel.Controls.CheckBox chkShowKlassIntervention;
        internal PrireRel.Controls.TextBox txtSearchKlassID;
        internal PrireRel.Controls.ListView lvEntries;
        internal System.Windows.Forms.CheckBox chkShowKlassResults;
        internal PrireRel.Controls.Label lblKlassKlassID;
        internal PrireRel.Controls.Label lblKlassNoegleord;
        internal PrireRel.Controls.Label lblKlassSynonym;
        internal PrireRel.Controls.Label lblKlassForklaring;
        private System.Windows.Forms.ColumnHeader clhKeyword;
        private Container components = null;

        public ctrlDictionary()
        {
            InitializeComponent();
        }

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

        /// <summary>
        /// Creates every child control first, then suspends layout on both group boxes and the
        /// control while properties are set, so positions apply in one pass at the final
        /// ResumeLayout and PerformLayout. The list view's checked and selected collections are
        /// loaded from the control's resources.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDictionary));
            ButtonLink = new PrireRel.Controls.Button();
            LabelFindPatient = new System.Windows.Forms.Label();
            grpFieldsToSearch = new PrireRel.Controls.GroupBox();
            lblKlassKlassID = new PrireRel.Controls.Label();
            chkKlassNoegleord = new PrireRel.Controls.CheckBox();
            chkKlassSynonym = new PrireRel.Controls.CheckBox();
            chkKlassForklaring = new PrireRel.Controls.CheckBox();
            chkKlassBegreb = new PrireRel.Controls.CheckBox();
            lblKlassNoegleord = new PrireRel.Controls.Label();
            lblKlassSynonym = new PrireRel.Controls.Label();
            lblKlassForklaring = new PrireRel.Controls.Label();
            lvEntries = new PrireRel.Controls.ListView();
            clhKlassBegreb = new System.Windows.Forms.ColumnHeader();
            clhKlassKlassType = new System.Windows.Forms.ColumnHeader();
            clhKeyword = new System.Windows.Forms.ColumnHeader();
            grpShowKlassType = new PrireRel.Controls.GroupBox();
            chkShowKlassResults = new System.Windows.Forms.CheckBox();
            chkShowKlassMateriale = new PrireRel.Controls.CheckBox();
            chkShowKlassDiagnose = new PrireRel.Controls.CheckBox();
            chkShowKlassIntervention = new PrireRel.Controls.CheckBox();
            txtSearchKlassID = new PrireRel.Controls.TextBox();
            grpFieldsToSearch.SuspendLayout();
            grpShowKlassType.SuspendLayout();
            SuspendLayout();
            // 
            // ButtonLink
            // 
            ButtonLink.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            ButtonLink.DialogResult = System.Windows.Forms.DialogResult.None;
            ButtonLink.Enabled = false;
            ButtonLink.Location = new System.Drawing.Point(532, 516);
            ButtonLink.Name = "ButtonLink";
            ButtonLink.Size = new System.Drawing.Size(128, 20);
            ButtonLink.TabIndex = 72;
            ButtonLink.Text = "Vejl&edning >>";
            ButtonLink.UseVisualStyleBackColor = false;
            // 
            // LabelFindPatient
            // 
            LabelFindPatient.BackColor = System.Drawing.Color.FromArgb(55, 188, 254);
            LabelFindPatient.Dock = System.Windows.Forms.DockStyle.Top;
            LabelFindPatient.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            LabelFindPatient.ForeColor = System.Drawing.Color.White;
            LabelFindPatient.Location = new System.Drawing.Point(0, 0);
            LabelFindPatient.Name = "LabelFindPatient";
            LabelFindPatient.Size = new System.Drawing.Size(981, 16);
            LabelFindPatient.TabIndex = 70;
            LabelFindPatient.Text = "    FIND BEGREB";
            LabelFindPatient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // grpFieldsToSearch
            // 
            grpFieldsToSearch.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            grpFieldsToSearch.Controls.Add(lblKlassKlassID);
            grpFieldsToSearch.Controls.Add(chkKlassNoegleord);
            grpFieldsToSearch.Controls.Add(chkKlassSynonym);
            grpFieldsToSearch.Controls.Add(chkKlassForklaring);
            grpFieldsToSearch.Controls.Add(chkKlassBegreb);
            grpFieldsToSearch.Controls.Add(lblKlassNoegleord);
            grpFieldsToSearch.Controls.Add(lblKlassSynonym);
            grpFieldsToSearch.Controls.Add(lblKlassForklaring);
            grpFieldsToSearch.Location = new System.Drawing.Point(528, 168);
            grpFieldsToSearch.Name = "grpFieldsToSearch";
            grpFieldsToSearch.Size = new System.Drawing.Size(224, 344);
            grpFieldsToSearch.TabIndex = 67;
            grpFieldsToSearch.TabStop = false;
            grpFieldsToSearch.Text = "Søg i:";
            // 
            // lblKlassKlassID
            // 
            lblKlassKlassID.BackColor = System.Drawing.Color.Transparent;
            lblKlassKlassID.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            lblKlassKlassID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblKlassKlassID.Font = new System.Drawing.Font("Verdana", 8F);
            lblKlassKlassID.ForeColor = System.Drawing.Color.Black;
            lblKlassKlassID.Location = new System.Drawing.Point(136, 24);
            lblKlassKlassID.Name = "lblKlassKlassID";
            lblKlassKlassID.Size = new System.Drawing.Size(80, 20);
            lblKlassKlassID.TabIndex = 4;
            lblKlassKlassID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // chkKlassNoegleord
            // 
            chkKlassNoegleord.BackColor = System.Drawing.Color.Transparent;
            chkKlassNoegleord.Checked = true;
            chkKlassNoegleord.CheckState = System.Windows.Forms.CheckState.Checked;
            chkKlassNoegleord.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkKlassNoegleord.Font = new System.Drawing.Font("Verdana", 8F);
            chkKlassNoegleord.Location = new System.Drawing.Point(16, 48);
            chkKlassNoegleord.Name = "chkKlassNoegleord";
            chkKlassNoegleord.Size = new System.Drawing.Size(176, 24);
            chkKlassNoegleord.TabIndex = 1;
            chkKlassNoegleord.Text = "&Nøgleord";
            chkKlassNoegleord.UseVisualStyleBackColor = false;
            // 
            // chkKlassSynonym
            // 
            chkKlassSynonym.BackColor = System.Drawing.Color.Transparent;
            chkKlassSynonym.Checked = true;
            chkKlassSynonym.CheckState = System.Windows.Forms.CheckState.Checked;
            chkKlassSynonym.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkKlassSynonym.Font = new System.Drawing.Font("Verdana", 8F);
            chkKlassSynonym.Location = new System.Drawing.Point(16, 96);
            chkKlassSynonym.Name = "chkKlassSynonym";
            chkKlassSynonym.Size = new System.Drawing.Size(176, 24);
            chkKlassSynonym.TabIndex = 2;
            chkKlassSynonym.Text = "S&ynonymer";
            chkKlassSynonym.UseVisualStyleBackColor = false;
            // 
            // chkKlassForklaring
            // 
            chkKlassForklaring.BackColor = System.Drawing.Color.Transparent;
            chkKlassForklaring.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkKlassForklaring.Font = new System.Drawing.Font("Verdana", 8F);
            chkKlassForklaring.Location = new System.Drawing.Point(16, 144);
            chkKlassForklaring.Name = "chkKlassForklaring";
            chkKlassForklaring.Size = new System.Drawing.Size(176, 24);
            chkKlassForklaring.TabIndex = 3;
            chkKlassForklaring.Text = "&Forklaringer";
            chkKlassForklaring.UseVisualStyleBackColor = false;
            // 
            // chkKlassBegreb
            // 
            chkKlassBegreb.BackColor = System.Drawing.Color.Transparent;
            chkKlassBegreb.Checked = true;
            chkKlassBegreb.CheckState = System.Windows.Forms.CheckState.Checked;
            chkKlassBegreb.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkKlassBegreb.Font = new System.Drawing.Font("Verdana", 8F);
            chkKlassBegreb.Location = new System.Drawing.Point(16, 24);
            chkKlassBegreb.Name = "chkKlassBegreb";
            chkKlassBegreb.Size = new System.Drawing.Size(120, 24);
            chkKlassBegreb.TabIndex = 0;
            chkKlassBegreb.Text = "&Begreber";
            chkKlassBegreb.UseVisualStyleBackColor = false;
            // 
            // lblKlassNoegleord
            // 
            lblKlassNoegleord.BackColor = System.Drawing.Color.Transparent;
            lblKlassNoegleord.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            lblKlassNoegleord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblKlassNoegleord.Font = new System.Drawing.Font("Verdana", 8F);
            lblKlassNoegleord.ForeColor = System.Drawing.Color.Black;
            lblKlassNoegleord.Location = new System.Drawing.Point(16, 72);
            lblKlassNoegleord.Name = "lblKlassNoegleord";
            lblKlassNoegleord.Size = new System.Drawing.Size(200, 20);
            lblKlassNoegleord.TabIndex = 4;
            lblKlassNoegleord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblKlassSynonym
            // 
            lblKlassSynonym.BackColor = System.Drawing.Color.Transparent;
            lblKlassSynonym.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            lblKlassSynonym.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblKlassSynonym.Font = new System.Drawing.Font("Verdana", 8F);
            lblKlassSynonym.ForeColor = System.Drawing.Color.Black;
            lblKlassSynonym.Location = new System.Drawing.Point(16, 120);
            lblKlassSynonym.Name = "lblKlassSynonym";
            lblKlassSynonym.Size = new System.Drawing.Size(200, 20);
            lblKlassSynonym.TabIndex = 73;
            lblKlassSynonym.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblKlassForklaring
            // 
            lblKlassForklaring.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            lblKlassForklaring.BackColor = System.Drawing.Color.Transparent;
            lblKlassForklaring.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            lblKlassForklaring.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            lblKlassForklaring.Font = new System.Drawing.Font("Verdana", 8F);
            lblKlassForklaring.ForeColor = System.Drawing.Color.Black;
            lblKlassForklaring.Location = new System.Drawing.Point(16, 168);
            lblKlassForklaring.Name = "lblKlassForklaring";
            lblKlassForklaring.Size = new System.Drawing.Size(200, 168);
            lblKlassForklaring.TabIndex = 4;
            // 
            // lvEntries
            // 
            lvEntries.AllowColumnReorder = true;
            lvEntries.AllowColumnSort = true;
            lvEntries.AllowColumnToggling = false;
            lvEntries.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
            lvEntries.AltColor2 = System.Drawing.Color.FromArgb(240, 240, 255);
            lvEntries.CheckChangeOnDoubleClick = true;
            lvEntries.CheckedDataObjects = (System.Collections.ArrayList)resources.GetObject("lvEntries.CheckedDataObjects");
            lvEntries.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            clhKlassBegreb,
            clhKlassKlassType,
            clhKeyword});
            lvEntries.ConfigName = "M72";
            lvEntries.DataList = null;
            lvEntries.DefaultSortedColumnIndex = 0;
            lvEntries.EnableSearch = false;
            lvEntries.FitToPage = false;
            lvEntries.Font = new System.Drawing.Font("Verdana", 8F);
            lvEntries.FullRowSelect = true;
            lvEntries.GridLines = true;
            lvEntries.HideSelection = false;
            lvEntries.ListViewFormat = null;
            lvEntries.Location = new System.Drawing.Point(8, 64);
            lvEntries.Name = "lvEntries";
            lvEntries.SelectedDataObject = null;
            lvEntries.SelectedDataObjects = (System.Collections.ArrayList)resources.GetObject("lvEntries.SelectedDataObjects");
            lvEntries.Size = new System.Drawing.Size(514, 472);
            lvEntries.Sorting = System.Windows.Forms.SortOrder.Ascending;
            lvEntries.StatusMessageHandler = null;
            lvEntries.TabIndex = 65;
            lvEntries.Title = "";
            lvEntries.UseColoredList = false;
            lvEntries.UseCompatibleStateImageBehavior = false;
            lvEntries.View = System.Windows.Forms.View.Details;
            // 
            // clhKlassBegreb
            // 
            clhKlassBegreb.Text = "Begreb";
            clhKlassBegreb.Width = 334;
            // 
            // clhKlassKlassType
            // 
            clhKlassKlassType.Text = "Type";
            clhKlassKlassType.Width = 90;
            // 
            // clhKeyword
            // 
            clhKeyword.Text = "Nøgleord";
            clhKeyword.Width = 90;
            // 
            // grpShowKlassType
            // 
            grpShowKlassType.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            grpShowKlassType.Controls.Add(chkShowKlassResults);
            grpShowKlassType.Controls.Add(chkShowKlassMateriale);
            grpShowKlassType.Controls.Add(chkShowKlassDiagnose);
            grpShowKlassType.Controls.Add(chkShowKlassIntervention);
            grpShowKlassType.Location = new System.Drawing.Point(528, 52);
            grpShowKlassType.Name = "grpShowKlassType";
            grpShowKlassType.Size = new System.Drawing.Size(224, 131);
            grpShowKlassType.TabIndex = 66;
            grpShowKlassType.TabStop = false;
            grpShowKlassType.Text = "Filtrér efter type";
            // 
            // chkShowKlassResults
            // 
            chkShowKlassResults.Enabled = false;
            chkShowKlassResults.Location = new System.Drawing.Point(16, 96);
            chkShowKlassResults.Name = "chkShowKlassResults";
            chkShowKlassResults.Size = new System.Drawing.Size(176, 24);
            chkShowKlassResults.TabIndex = 3;
            chkShowKlassResults.Text = "Vis &Skematyper";
            // 
            // chkShowKlassMateriale
            // 
            chkShowKlassMateriale.BackColor = System.Drawing.Color.Transparent;
            chkShowKlassMateriale.Checked = true;
            chkShowKlassMateriale.CheckState = System.Windows.Forms.CheckState.Checked;
            chkShowKlassMateriale.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkShowKlassMateriale.Font = new System.Drawing.Font("Verdana", 8F);
            chkShowKlassMateriale.Location = new System.Drawing.Point(16, 72);
            chkShowKlassMateriale.Name = "chkShowKlassMateriale";
            chkShowKlassMateriale.Size = new System.Drawing.Size(176, 24);
            chkShowKlassMateriale.TabIndex = 2;
            chkShowKlassMateriale.Text = "Vis &Materialer";
            chkShowKlassMateriale.UseVisualStyleBackColor = false;
            // 
            // chkShowKlassDiagnose
            // 
            chkShowKlassDiagnose.BackColor = System.Drawing.Color.Transparent;
            chkShowKlassDiagnose.Checked = true;
            chkShowKlassDiagnose.CheckState = System.Windows.Forms.CheckState.Checked;
            chkShowKlassDiagnose.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkShowKlassDiagnose.Font = new System.Drawing.Font("Verdana", 8F);
            chkShowKlassDiagnose.Location = new System.Drawing.Point(16, 48);
            chkShowKlassDiagnose.Name = "chkShowKlassDiagnose";
            chkShowKlassDiagnose.Size = new System.Drawing.Size(176, 24);
            chkShowKlassDiagnose.TabIndex = 1;
            chkShowKlassDiagnose.Text = "Vis &Diagnoser";
            chkShowKlassDiagnose.UseVisualStyleBackColor = false;
            // 
            // chkShowKlassIntervention
            // 
            chkShowKlassIntervention.BackColor = System.Drawing.Color.Transparent;
            chkShowKlassIntervention.Checked = true;
            chkShowKlassIntervention.CheckState = System.Windows.Forms.CheckState.Checked;
            chkShowKlassIntervention.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            chkShowKlassIntervention.Font = new System.Drawing.Font("Verdana", 8F);
            chkShowKlassIntervention.Location = new System.Drawing.Point(16, 24);
            chkShowKlassIntervention.Name = "chkShowKlassIntervention";
            chkShowKlassIntervention.Size = new System.Drawing.Size(176, 24);
            chkShowKlassIntervention.TabIndex = 0;
            chkShowKlassIntervention.Text = "Vis &Behandlinger";
            chkShowKlassIntervention.UseVisualStyleBackColor = false;
            // 
            // txtSearchKlassID
            // 
            txtSearchKlassID.Font = new System.Drawing.Font("Verdana", 8F);
            txtSearchKlassID.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            txtSearchKlassID.Location = new System.Drawing.Point(8, 24);
            txtSearchKlassID.Name = "txtSearchKlassID";
            txtSearchKlassID.Size = new System.Drawing.Size(514, 24);
            txtSearchKlassID.TabIndex = 63;
            // 
            // ctrlDictionary
            // 
            BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            Controls.Add(ButtonLink);
            Controls.Add(LabelFindPatient);
            Controls.Add(grpFieldsToSearch);
            Controls.Add(grpShowKlassType);
            Controls.Add(txtSearchKlassID);
            Controls.Add(lvEntries);
            Name = "ctrlDictionary";
            Size = new System.Drawing.Size(760, 540);
            grpFieldsToSearch.ResumeLayout(false);
            grpShowKlassType.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }

        private void lvEntries_ColumnClicked(System.Windows.Forms.ColumnHeader Column, System.Windows.Forms.SortOrder SortMode)
        {
            SortList(Column, SortMode);
        }

        /// <summary>
        /// Clears the old comparer, then assigns one bound to the column's index and direction;
        /// assigning ListViewItemSorter makes the list view re-sort its items.
        /// </summary>
        private void SortList(ColumnHeader column, System.Windows.Forms.SortOrder mode)
        {
            lvEntries.ListViewItemSorter = null;
            lvEntries.ListViewItemSorter = new DictionaryListSorter(column.Index, mode);
        }
    }

    internal class DictionaryListSorter : IComparer
    {
        private int colIndex = -1;
        public System.Windows.Forms.SortOrder mode;

        /// <summary>
        /// The mode field keeps its default SortOrder.None here, which Compare treats the same as
        /// Descending.
        /// </summary>
        public DictionaryListSorter(int col)
        {
            this.colIndex = col;
        }

        public DictionaryListSorter(int index, System.Windows.Forms.SortOrder mode)
        {
            this.colIndex = index;
            this.mode = mode;
        }

        public int Compare(Object x, Object y)
        {
            // The sign multiplier is 1 only for Ascending and -1 otherwise. For example, "abc"
            // against "abd" gives -1 ascending and 1 descending.
            int rtn = -1;
            if (mode == System.Windows.Forms.SortOrder.Ascending) rtn = 1;

            ListViewItem rowx = (ListViewItem)x;
            ListViewItem rowy = (ListViewItem)y;

            // Column 0, and any negative index, uses the item's own Text.
            if (colIndex <= 0)
            {
                return (rowx.Text.CompareTo(rowy.Text) * rtn);
            }
            else
            {
                // Every item must have a sub-item at colIndex, or the indexer throws.
                return (rowx.SubItems[colIndex].Text.CompareTo(rowy.SubItems[colIndex].Text) * rtn);
            }
        }
    }
}
