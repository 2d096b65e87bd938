/*
 * A user control that shows a top panel with a schema-type drop-down and a clinic drop-down, above
 * a details list of schemas. Callers fill the list one row at a time through AddItemToResults and
 * tag each row with their own result object. The control does no filtering itself. Picking an
 * entry in either drop-down raises _typeSelected or _deptSelected, passing the chosen id as
 * sender, or null for the first entry, and leaves any refilling of the list to the listener.
 * Selection changes in the list are passed on unchanged through _selectionChanged.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel;
using PrireRel.Controls;
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.UI.SelectSchemaToView
{
    /// <summary>
    /// Lists schemas and lets the user filter them by type and clinic.
    /// </summary>
    public class SelectSchemaToViewControl : UserControl
    {
        private PrireRel.Controls.Label label2;
        private PrireRel.Controls.Label label1;
        public event EventHandler _openSchema;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.Windows.Forms.ColumnHeader columnHeaderLastModified;
        private System.Windows.Forms.ColumnHeader columnHeader4;
        internal PrireRel.Controls.ComboBox _deptComboBox;
        internal PrireRel.Controls.ComboBox _schemaComboBox;
        
        private PrireRel.Controls.Panel panel1;
        public event EventHandler _deptSelected;
        public event EventHandler _typeSelected;

        public event EventHandler _selectionChanged;
        internal PrireRel.Controls.ListView _schemaListView;
        private System.Windows.Forms.ColumnHeader columnHeader5;

        public SelectSchemaToViewControl()
        {
            InitializeComponent();
            // necessary for sorting in the right order:
            this._schemaListView.SetColumnType(this.columnHeaderLastModified, typeof(DateTime));
        }

        #region Clean up
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region Private fields

        /// <summary>
        /// Never assigned by InitializeComponent, so it stays null and Dispose's guard skips it.
        /// </summary>
        private System.ComponentModel.Container components = null;

        #endregion

        #region Component Designer generated code
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SelectSchemaToViewControl));
            this._schemaListView = new PrireRel.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLastModified = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this._deptComboBox = new PrireRel.Controls.ComboBox();
            this._schemaComboBox = new PrireRel.Controls.ComboBox();
            this.label2 = new PrireRel.Controls.Label();
            this.label1 = new PrireRel.Controls.Label();
            this.panel1 = new PrireRel.Controls.Panel();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // _schemaListView
            // 
            this._schemaListView.AllowColumnReorder = true;
            this._schemaListView.AllowColumnToggling = false;
            this._schemaListView.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this._schemaListView.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this._schemaListView.CheckChangeOnDoubleClick = true;
            this._schemaListView.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("_schemaListView.CheckedDataObjects")));
            this._schemaListView.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeaderLastModified,
            this.columnHeader4,
            this.columnHeader5});
            this._schemaListView.ConfigName = "M572";
            this._schemaListView.DataList = null;
            this._schemaListView.DefaultSortedColumnIndex = 0;
            this._schemaListView.Dock = System.Windows.Forms.DockStyle.Top;
            this._schemaListView.EnableSearch = false;
            this._schemaListView.Font = new System.Drawing.Font("Verdana", 8F);
            this._schemaListView.FullRowSelect = true;
            this._schemaListView.GridLines = true;
            this._schemaListView.ListViewFormat = null;
            this._schemaListView.Location = new System.Drawing.Point(0, 32);
            this._schemaListView.MultiSelect = false;
            this._schemaListView.Name = "_schemaListView";
            this._schemaListView.SelectedDataObject = null;
            this._schemaListView.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("_schemaListView.SelectedDataObjects")));
            this._schemaListView.Size = new System.Drawing.Size(584, 168);
            this._schemaListView.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this._schemaListView.StatusMessageHandler = null;
            this._schemaListView.TabIndex = 9;
            this._schemaListView.UseColoredList = false;
            this._schemaListView.UseCompatibleStateImageBehavior = false;
            this._schemaListView.View = System.Windows.Forms.View.Details;

            this._schemaListView.SelectedIndexChanged += new System.EventHandler(this.OnSelectedIndexChange);
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Navn";
            this.columnHeader1.Width = 151;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Afdeling";
            this.columnHeader2.Width = 161;
            // 
            // columnHeaderLastModified
            // 
            this.columnHeaderLastModified.Text = "Rettet";
            this.columnHeaderLastModified.Width = 76;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Text = "Rettet af";
            this.columnHeader4.Width = 120;
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Godkend";
            this.columnHeader5.Width = 66;
            // 
            // _deptComboBox
            // 
            this._deptComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this._deptComboBox.Font = new System.Drawing.Font("Verdana", 8F);
            this._deptComboBox.Location = new System.Drawing.Point(274, 5);
            this._deptComboBox.Name = "_deptComboBox";
            this._deptComboBox.Size = new System.Drawing.Size(147, 21);
            this._deptComboBox.TabIndex = 8;
            this._deptComboBox.SelectedIndexChanged += new System.EventHandler(this.DepartmentSelectionChanged);
            // 
            // _schemaComboBox
            // 
            this._schemaComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this._schemaComboBox.Font = new System.Drawing.Font("Verdana", 8F);
            this._schemaComboBox.Location = new System.Drawing.Point(84, 6);
            this._schemaComboBox.Name = "_schemaComboBox";
            this._schemaComboBox.Size = new System.Drawing.Size(121, 21);
            this._schemaComboBox.TabIndex = 7;
            this._schemaComboBox.SelectedIndexChanged += new System.EventHandler(this.SchemaTypeSelectionChanged);
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.Location = new System.Drawing.Point(220, 8);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(48, 16);
            this.label2.TabIndex = 6;
            this.label2.Text = "Klinik";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.Location = new System.Drawing.Point(8, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(72, 16);
            this.label1.TabIndex = 5;
            this.label1.Text = "Skema type";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.panel1.Controls.Add(this._deptComboBox);
            this.panel1.Controls.Add(this._schemaComboBox);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Controls.Add(this.label2);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(1);
            this.panel1.Size = new System.Drawing.Size(584, 32);
            this.panel1.TabIndex = 2;
            // 
            // SelectSchemaToViewControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this._schemaListView);
            this.Controls.Add(this.panel1);
            this.Name = "SelectSchemaToViewUI";
            this.Size = new System.Drawing.Size(584, 208);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion

        #region Results list

        /// <summary>
        /// Looks only at list rows, not at the drop-down state, so it is true until the first
        /// AddItemToResults call.
        /// </summary>
        public bool IsEmpty()
        {
            if (_schemaListView.Items.Count == 0)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Builds one cell per column by matching each column's header text. For example, with the
        /// headers Navn, Afdeling, Rettet, Rettet af and Godkend, the cells are SchemaName,
        /// DeptName, ChangedDate, ChangedBy and Approved, in that order. A header that matches none
        /// of the cases adds no cell, so every later value shifts one column left.
        /// </summary>
        internal void AddItemToResults(SchemaItem sItem, object rItem)
        {
            ArrayList itemsList = new ArrayList();
            string sName = "";
            // the order of the columns are dynamic (users can move them) so we have to
            // fetch the data from the SchemaItem into the correct place.
            foreach (System.Windows.Forms.ColumnHeader colHeader in _schemaListView.Columns)
            {
                // Lower-casing lets header text in any letter case, such as "Rettet af", match the
                // lower-case labels below.
                sName = colHeader.Text.ToLower();
                switch (sName)
                {
                    case "navn":
                        itemsList.Add(sItem.SchemaName);
                        break;
                    case "afdeling":
                        itemsList.Add(sItem.DeptName);
                        break;
                    case "rettet":
                        itemsList.Add(sItem.ChangedDate);
                        break;
                    case "rettet af":
                        itemsList.Add(sItem.ChangedBy);
                        break;
                    case "godkend":
                        itemsList.Add(sItem.Approved);
                        break;
                    default:
                        break;
                }
            }
            // The string-typed ToArray works because every SchemaItem property is a string.
            // Properties left null become null cells.
            ListViewItem lItem = new ListViewItem((string[])itemsList.ToArray(typeof(string)));
            // we need to save a reference to the result object, so we use the tag attribute.
            lItem.Tag = rItem;
            _schemaListView.Items.Add(lItem);
        }

        #endregion

        #region Events handled

        private void OnSortListView(System.Windows.Forms.ColumnHeader Column, SortOrder SortMode)
        {
            if (_schemaListView.Sorting == SortOrder.Ascending)
            {
                // Toggle the sorting
                _schemaListView.Sorting = SortOrder.Descending;
            }
            else
            {
                _schemaListView.Sorting = SortOrder.Ascending;
            }

            // Call the sort method to manually sort
            _schemaListView.ListViewItemSorter = new SchemaDetailsSorter(Column.Index, _schemaListView.Sorting);
            _schemaListView.Sort();
        }

        /// <summary>
        /// Listeners get the list view as sender and null args, so they must read the selection
        /// from the list themselves. It is not hooked to the list's DoubleClick: a double-click also
        /// raises the list's ItemActivate, which the screen handles, and would open the form twice.
        /// </summary>
        private void OnDoubleClick(object sender, EventArgs e)
        {
            if (_openSchema != null)
            {
                _openSchema(_schemaListView, null);
            }
        }

        /// <summary>
        /// Raises _openSchema as OnDoubleClick does. It is not hooked to the list's focus (Enter),
        /// which would open the selected form when the list is merely tabbed or clicked into.
        /// </summary>
        private void OnEnter(object sender, EventArgs e)
        {
            if (_openSchema != null)
            {
                _openSchema(_schemaListView, null);
            }
        }

        /// <summary>
        /// Returns before reading the drop-down when no one listens. Index 0 stands for "no clinic
        /// filter" and is sent as a null id. Any other entry's SelectedValue must be integer text,
        /// or int.Parse throws.
        /// </summary>
        private void DepartmentSelectionChanged(object sender, EventArgs e)
        {
            if (_deptSelected == null)
            {
                return;
            }
            int? deptid = null;
            if (_deptComboBox.SelectedIndex != 0)
            {
                deptid = int.Parse(_deptComboBox.SelectedValue.ToString());
            }
            // The id travels as the sender argument, boxed as an int or as null, so listeners must
            // cast sender rather than read it from the args.
            _deptSelected(deptid, null);
        }

        /// <summary>
        /// Works the same way as DepartmentSelectionChanged, but for the schema-type drop-down.
        /// Index 0 sends a null type id.
        /// </summary>
        private void SchemaTypeSelectionChanged(object sender, EventArgs e)
        {
            if (_typeSelected == null)
            {
                return;
            }
            int? schemaTypeId = null;
            if (_schemaComboBox.SelectedIndex != 0)
            {
                schemaTypeId = int.Parse(_schemaComboBox.SelectedValue.ToString());
            }
            _typeSelected(schemaTypeId, null);
        }
        #endregion
        /// <summary>
        /// Passes on the list view's own sender and args, so listeners read the new selection from
        /// the list.
        /// </summary>
        private void OnSelectedIndexChange(object sender, EventArgs e)
        {
            if (_selectionChanged != null)
            {
                _selectionChanged(sender, e);
            }
        }
    }

    /// <summary>
    /// Orders list rows by the text of one sub-item, using String.Compare, and negates the result
    /// for Descending. Every column, including dates, is compared as text.
    /// </summary>
    class SchemaDetailsSorter : IComparer
    {
        private int _column;
        private SortOrder _order;

        /// <summary>
        /// Sorts by the first column, ascending.
        /// </summary>
        public SchemaDetailsSorter()
        {
            _column = 0;
            _order = SortOrder.Ascending;
        }

        public SchemaDetailsSorter(int column, SortOrder order)
        {
            _column = column;
            _order = order;
        }

        public int Compare(object x, object y) // IComparer Member
        {
            int returnVal = -1;
            // For example, "Alfa" against "Beta" gives a negative value, which is flipped to
            // positive when the order is Descending. A row with fewer cells than _column + 1 makes
            // SubItems throw.
            returnVal = String.Compare(((ListViewItem)x).SubItems[_column].Text, ((ListViewItem)y).SubItems[_column].Text);
            // Determine whether the sort order is descending.
            if (_order == SortOrder.Descending)
                // Invert the value returned by String.Compare.
                returnVal *= -1;
            return returnVal;
        }
    }

    /// <summary>
    /// Holds the display strings for one list row. AddItemToResults copies them into cells in
    /// column order.
    /// </summary>
    class SchemaItem
    {
        private string _name, _changeDate, _changedBy, _dept, _approved;

        public SchemaItem()
        {
            // _approved is not listed but also starts out null as a field default, so an unset
            // property yields a null cell.
            this._name = this._changeDate = this._changedBy = this._dept = null;
        }

        public string SchemaName
        {
            get { return _name; }
            set { _name = value; }
        }
        public string ChangedDate
        {
            get { return _changeDate; }
            set { _changeDate = value; }
        }
        public string ChangedBy
        {
            get { return _changedBy; }
            set { _changedBy = value; }
        }
        public string DeptName
        {
            get { return _dept; }
            set { _dept = value; }
        }
        public string Approved
        {
            get { return _approved; }
            set { _approved = value; }
        }
    }
}
