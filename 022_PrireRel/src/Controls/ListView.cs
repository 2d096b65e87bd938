namespace PrireRel.Controls
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Linq;
    using System.Windows.Forms;
    using PrireRel.Controls.Interfaces;
    using PrireRel.Data;
    using DataObject = PrireRel.Data.DataObject;

    /// <summary>
    /// A details list of objects (usually data objects). Each row is a CleverListViewItem tagged
    /// with its object and filled by a ListViewFormat; Bind follows a DataList and refreshes the
    /// rows when the list changes. Columns sort on click (on the items' sort values), rows may
    /// alternate between AltColor1 and AltColor2, and with a ConfigName the column order and
    /// widths are saved and restored through Configuration.Statics.TMCListViewConfigProvider.
    /// Subclasses choose fonts, brushes and pens through the Create... methods.
    /// </summary>
    public class ListView : System.Windows.Forms.ListView
    {
        private ListViewFormat _listViewFormat;
        private DataList _dataList;
        private bool _columnConfigAutoLoaded = false;
        private ColumnHeader _sortedColumnHeader;
        private bool _sortAscending = true;
        private ArrayList _checkedDataObjects = new ArrayList();
        private Dictionary<ColumnHeader, Type> _columnTypes = new Dictionary<ColumnHeader, Type>();

        public delegate void ColumnsChangedEventHandler();

        /// <summary>
        /// Raised when the columns are reordered or their saved layout is restored.
        /// </summary>
        public event ColumnsChangedEventHandler ColumnsChanged;

        public delegate void StatusMessageOutputEventHandler(string s);

        /// <summary>
        /// Raised with each status message of the list (also given to StatusMessageHandler).
        /// </summary>
        public event StatusMessageOutputEventHandler StatusMessageOutput;

        /// <summary>
        /// Raised after rows are filled, added or removed.
        /// </summary>
        public event EventHandler ContentChanged;

        public ListView()
        {
            View = View.Details;
            FullRowSelect = true;
            HideSelection = false;
            OwnerDraw = true;
            AllowColumnSort = true;
            AllowColumnToggling = false;
            UseColoredList = true;
            AltColor1 = Color.White;
            AltColor2 = Color.FromArgb(242, 248, 253);
            DefaultSortedColumnIndex = -1;
            Title = "";
        }

        #region Properties

        [DefaultValue(true)]
        public bool AllowColumnSort { get; set; }

        [DefaultValue(false)]
        public bool AllowColumnToggling { get; set; }

        public Color AltColor1 { get; set; }

        public Color AltColor2 { get; set; }

        /// <summary>
        /// When true, rows alternate between AltColor1 and AltColor2.
        /// </summary>
        [DefaultValue(true)]
        public bool UseColoredList { get; set; }

        /// <summary>
        /// When true, a double click on a row toggles its check box, as the list itself does on
        /// Windows and Mono; when false, that toggle is undone.
        /// </summary>
        public bool CheckChangeOnDoubleClick { get; set; }

        /// <summary>
        /// The column sorted on when rows are first filled; -1 for none.
        /// </summary>
        [DefaultValue(-1)]
        public int DefaultSortedColumnIndex { get; set; }

        /// <summary>
        /// When true, typing in the list selects the first row starting with the typed text.
        /// </summary>
        public bool EnableSearch { get; set; }

        /// <summary>
        /// The heading used when the list is printed, and whether it is printed to page width.
        /// </summary>
        public string Title { get; set; }

        public bool FitToPage { get; set; }

        /// <summary>
        /// When true, the columns are sized to their content each time the rows are filled.
        /// </summary>
        public bool ForceAutoSizeColumns { get; set; }

        /// <summary>
        /// Name under which the column layout is saved; none is saved when it is empty.
        /// </summary>
        public string ConfigName { get; set; }

        public IStatusMessageHandler StatusMessageHandler { get; set; }

        public bool ColumnConfigAutoLoaded
        {
            get { return _columnConfigAutoLoaded; }
        }

        /// <summary>
        /// The column sorted on: the one last clicked or filled by, else the DefaultSortedColumnIndex
        /// column (rows added straight to Items are sorted by it too).
        /// </summary>
        public ColumnHeader SortedColumnHeader
        {
            get { return _sortedColumnHeader ?? (DefaultSortedColumnIndex >= 0 && DefaultSortedColumnIndex < Columns.Count ? Columns[DefaultSortedColumnIndex] : null); }
        }

        public ListViewFormat ListViewFormat
        {
            get { return _listViewFormat; }
            set
            {
                _listViewFormat = value;
                if (_listViewFormat != null)
                {
                    _listViewFormat.ListView = this;
                }
            }
        }

        /// <summary>
        /// The data list the rows follow; setting it fills the rows with the current format.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public DataList DataList
        {
            get { return _dataList; }
            set
            {
                if (_dataList != null)
                {
                    _dataList.DataListChanged -= new EventHandler<DataListChangedEventArgs>(OnDataListChanged);
                }
                _dataList = value;
                if (_dataList != null)
                {
                    _dataList.DataListChanged += new EventHandler<DataListChangedEventArgs>(OnDataListChanged);
                    Populate(_dataList, _listViewFormat);
                }
                else
                {
                    Items.Clear();
                }
            }
        }

        /// <summary>
        /// The data objects of the checked rows; set to check the rows of these objects.
        /// </summary>
        public ArrayList CheckedDataObjects
        {
            get
            {
                if (!CheckBoxes)
                {
                    return _checkedDataObjects;
                }
                ArrayList list = new ArrayList();
                foreach (ListViewItem item in CheckedItems)
                {
                    if (item.Tag is DataObject)
                    {
                        list.Add(item.Tag);
                    }
                }
                return list;
            }
            set
            {
                _checkedDataObjects = value ?? new ArrayList();
                foreach (ListViewItem item in Items)
                {
                    item.Checked = _checkedDataObjects.Contains(item.Tag);
                }
            }
        }

        [Browsable(false)]
        public ArrayList SelectedDataObjects
        {
            get
            {
                ArrayList list = new ArrayList();
                foreach (ListViewItem item in SelectedItems)
                {
                    if (item.Tag is DataObject)
                    {
                        list.Add(item.Tag);
                    }
                }
                return list;
            }
            set
            {
                foreach (ListViewItem item in Items)
                {
                    item.Selected = value != null && value.Contains(item.Tag);
                }
            }
        }

        /// <summary>
        /// The data object of the first selected row, or null.
        /// </summary>
        [Browsable(false)]
        public DataObject SelectedDataObject
        {
            get
            {
                ArrayList selected = SelectedDataObjects;
                return selected.Count > 0 ? (DataObject)selected[0] : null;
            }
            set
            {
                SelectedDataObjects = value == null ? null : new ArrayList { value };
            }
        }

        /// <summary>
        /// The objects of the selected rows.
        /// </summary>
        [Browsable(false)]
        public ArrayList SelectedObjects
        {
            get
            {
                ArrayList list = new ArrayList();
                foreach (ListViewItem item in SelectedItems)
                {
                    list.Add(item.Tag);
                }
                return list;
            }
        }

        /// <summary>
        /// The objects of all rows.
        /// </summary>
        [Browsable(false)]
        public ArrayList Objects
        {
            get
            {
                ArrayList list = new ArrayList();
                foreach (ListViewItem item in Items)
                {
                    list.Add(item.Tag);
                }
                return list;
            }
        }

        #endregion

        #region Filling

        /// <summary>
        /// Shows the data list with the given format.
        /// </summary>
        public void Bind(DataList list, ListViewFormat format)
        {
            ListViewFormat = format;
            DataList = list;
        }

        public void Bind(DataList list)
        {
            DataList = list;
        }

        /// <summary>
        /// Fills the rows with the given objects, one row each, through the format.
        /// </summary>
        public void Populate(IEnumerable objects, ListViewFormat format)
        {
            ListViewFormat = format;
            BeginUpdate();
            try
            {
                Items.Clear();
                if (objects != null && format != null)
                {
                    foreach (object obj in objects)
                    {
                        Items.Add(format.GenerateCleverListViewItem(obj));
                    }
                }
                if (_sortedColumnHeader == null && DefaultSortedColumnIndex >= 0 && DefaultSortedColumnIndex < Columns.Count)
                {
                    _sortedColumnHeader = Columns[DefaultSortedColumnIndex];
                }
                ApplySort();
                ApplyCheckedDataObjects();
                if (ForceAutoSizeColumns)
                {
                    AutoSizeColumns();
                }
            }
            finally
            {
                EndUpdate();
            }
            OnStatusMessage(Items.Count + " fundet");
            OnContentChanged();
        }

        /// <summary>
        /// Fills the rows with the given objects through the current format.
        /// </summary>
        public void Populate(IEnumerable objects)
        {
            Populate(objects, ListViewFormat);
        }

        /// <summary>
        /// With append the objects are added below the present rows through the current format;
        /// without it the rows are replaced.
        /// </summary>
        public void Populate(IEnumerable objects, bool append)
        {
            if (!append)
            {
                Populate(objects, ListViewFormat);
                return;
            }
            BeginUpdate();
            try
            {
                if (objects != null && _listViewFormat != null)
                {
                    foreach (object obj in objects)
                    {
                        Items.Add(_listViewFormat.GenerateCleverListViewItem(obj));
                    }
                }
                ApplySort();
            }
            finally
            {
                EndUpdate();
            }
            OnStatusMessage(Items.Count + " fundet");
            OnContentChanged();
        }

        /// <summary>
        /// Adds one row for the object through the current format.
        /// </summary>
        public void Add(object obj)
        {
            Items.Add(_listViewFormat.GenerateCleverListViewItem(obj));
            ApplySort();
            OnContentChanged();
        }

        /// <summary>
        /// Removes the rows of the object.
        /// </summary>
        public void Remove(object obj)
        {
            foreach (ListViewItem item in Items.Cast<ListViewItem>().Where(i => Equals(i.Tag, obj)).ToList())
            {
                Items.Remove(item);
            }
            OnContentChanged();
        }

        public void RemoveObjects(IEnumerable objects)
        {
            foreach (object obj in objects)
            {
                Remove(obj);
            }
        }

        public bool HasObject(object obj)
        {
            return Items.Cast<ListViewItem>().Any(i => Equals(i.Tag, obj));
        }

        /// <summary>
        /// Whether a row holds this very data object (by reference, not by key).
        /// </summary>
        public bool HasDataObject(ref DataObject obj)
        {
            DataObject wanted = obj;
            return Items.Cast<ListViewItem>().Any(i => ReferenceEquals(i.Tag, wanted));
        }

        /// <summary>
        /// Removes all rows.
        /// </summary>
        public void Remove()
        {
            Items.Clear();
            OnContentChanged();
        }

        /// <summary>
        /// Fills the rows of the object anew through the current format, keeping their place,
        /// selection and check.
        /// </summary>
        public void Rebuild(object obj)
        {
            BeginUpdate();
            try
            {
                for (int i = 0; i < Items.Count; i++)
                {
                    ListViewItem old = Items[i];
                    if (Equals(old.Tag, obj))
                    {
                        ListViewItem item = _listViewFormat.GenerateCleverListViewItem(obj);
                        item.Selected = old.Selected;
                        item.Checked = old.Checked;
                        Items[i] = item;
                    }
                }
            }
            finally
            {
                EndUpdate();
            }
        }

        public void RebuildObject(object obj)
        {
            Rebuild(obj);
        }

        /// <summary>
        /// Removes the rows of the data object with this object's type and key.
        /// </summary>
        public void RemoveDataObject(DataObject obj)
        {
            RemoveObjects(Items.Cast<ListViewItem>().Where(i => IsSameDataObject(i.Tag, obj)).Select(i => i.Tag).ToList());
        }

        /// <summary>
        /// Rows of the data object with this object's type and key are built anew from it,
        /// keeping their place, selection and check.
        /// </summary>
        public void UpdateDataObject(DataObject obj)
        {
            foreach (ListViewItem item in Items.Cast<ListViewItem>().Where(i => IsSameDataObject(i.Tag, obj)).ToList())
            {
                item.Tag = obj;
            }
            Rebuild(obj);
        }

        /// <summary>
        /// Checks or unchecks the rows of this data object.
        /// </summary>
        public void CheckDataObject(DataObject obj, bool check)
        {
            foreach (ListViewItem item in Items.Cast<ListViewItem>().Where(i => IsSameDataObject(i.Tag, obj)))
            {
                item.Checked = check;
            }
        }

        private static bool IsSameDataObject(object tag, DataObject obj)
        {
            DataObject other = tag as DataObject;
            return other != null && obj != null && (ReferenceEquals(other, obj) || (other.GetType() == obj.GetType() && other.UniqueKey == obj.UniqueKey));
        }

        /// <summary>
        /// Fills every row anew through the current format.
        /// </summary>
        public void RebuildAll()
        {
            foreach (object obj in Objects)
            {
                Rebuild(obj);
            }
        }

        /// <summary>
        /// Gives a status message to StatusMessageHandler and to StatusMessageOutput.
        /// </summary>
        protected void OnStatusMessage(string message)
        {
            if (StatusMessageHandler != null)
            {
                StatusMessageHandler.Info(message);
            }
            if (StatusMessageOutput != null)
            {
                StatusMessageOutput(message);
            }
        }

        protected void OnContentChanged()
        {
            if (ContentChanged != null)
            {
                ContentChanged(this, EventArgs.Empty);
            }
        }

        private void OnDataListChanged(object sender, DataListChangedEventArgs e)
        {
            if (InvokeRequired)
            {
                BeginInvoke(new EventHandler<DataListChangedEventArgs>(OnDataListChanged), sender, e);
                return;
            }
            Populate(_dataList, _listViewFormat);
        }

        private void ApplyCheckedDataObjects()
        {
            if (!CheckBoxes || _checkedDataObjects.Count == 0)
            {
                return;
            }
            foreach (ListViewItem item in Items)
            {
                item.Checked = _checkedDataObjects.Contains(item.Tag);
            }
        }

        #endregion

        #region Selection

        public T[] SelectedObjectsOfType<T>()
        {
            return SelectedObjects.OfType<T>().ToArray();
        }

        /// <summary>
        /// The first selected object of the type, or the type's default when there is none.
        /// </summary>
        public T SelectedObjectOfType<T>()
        {
            return SelectedObjectsOfType<T>().FirstOrDefault();
        }

        public T[] ObjectsOfType<T>()
        {
            return Objects.OfType<T>().ToArray();
        }

        public void SelectAll()
        {
            foreach (ListViewItem item in Items)
            {
                item.Selected = true;
            }
        }

        public void DeselectAllItems()
        {
            foreach (ListViewItem item in Items)
            {
                item.Selected = false;
            }
        }

        public void CheckAllItems()
        {
            foreach (ListViewItem item in Items)
            {
                item.Checked = true;
            }
        }

        public void UnCheckAllItems()
        {
            foreach (ListViewItem item in Items)
            {
                item.Checked = false;
            }
        }

        /// <summary>
        /// Selects the row at the index (and only that row), focuses it and scrolls it into view;
        /// an index outside the rows selects nothing.
        /// </summary>
        public void SelectItem(int index)
        {
            DeselectAllItems();
            if (index >= 0 && index < Items.Count)
            {
                Items[index].Selected = true;
                Items[index].Focused = true;
                Items[index].EnsureVisible();
            }
        }

        /// <summary>
        /// Selects the row of the object (and only that row) and scrolls it into view.
        /// </summary>
        public void SelectObject(object obj)
        {
            foreach (ListViewItem item in Items)
            {
                item.Selected = Equals(item.Tag, obj);
                if (item.Selected)
                {
                    item.EnsureVisible();
                }
            }
        }

        /// <summary>
        /// Selects the row of the object (and only that row); with ensureVisible it is also
        /// focused and scrolled into view.
        /// </summary>
        public void SelectObject(object obj, bool ensureVisible)
        {
            foreach (ListViewItem item in Items)
            {
                item.Selected = Equals(item.Tag, obj);
                if (item.Selected && ensureVisible)
                {
                    item.Focused = true;
                    item.EnsureVisible();
                }
            }
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            if (!CheckChangeOnDoubleClick && CheckBoxes)
            {
                foreach (ListViewItem item in SelectedItems)
                {
                    item.Checked = !item.Checked;
                }
            }
            base.OnDoubleClick(e);
        }

        /// <summary>
        /// Mono raises ItemActivate also on a double-click where there is no row, as in an empty
        /// list; with no row selected there is nothing to activate, and Windows raises none.
        /// Mono raises it in a double-click's mouse-up and goes on with that mouse-up on the list,
        /// which failed where a handler had closed the list's window (a search dialog's choice):
        /// the handlers run once the input is handled.
        /// </summary>
        protected override void OnItemActivate(EventArgs e)
        {
            if (SelectedItems.Count > 0)
                BeginInvoke(new MethodInvoker(() => { if (!IsDisposed) base.OnItemActivate(e); }));
        }

        /// <summary>
        /// So, too, Mono opens the context menu in the right button's mouse-up (a menu choice may
        /// close the list's window): the menu opens once the input is handled.
        /// </summary>
        protected override void WndProc(ref Message m)
        {
            if (m.Msg != 0x7B) // WM_CONTEXTMENU
                base.WndProc(ref m);
            else
            {
                Message menu = m;
                BeginInvoke(new MethodInvoker(() => { if (!IsDisposed) base.WndProc(ref menu); }));
            }
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (EnableSearch && !Char.IsControl(e.KeyChar))
            {
                ListViewItem found = FindItemWithText(e.KeyChar.ToString(), true, 0, true);
                if (found != null)
                {
                    SelectedItems.Clear();
                    found.Selected = true;
                    found.Focused = true;
                    found.EnsureVisible();
                }
            }
        }

        #endregion

        #region Columns

        public ColumnHeader[] ColumnHeaders()
        {
            return Columns.Cast<ColumnHeader>().ToArray();
        }

        /// <summary>
        /// The columns in the order they are shown.
        /// </summary>
        public IEnumerable<ColumnHeader> ColumnHeadersOrdered()
        {
            return Columns.Cast<ColumnHeader>().OrderBy(c => c.DisplayIndex).ToList();
        }

        /// <summary>
        /// The cell of the row under the given column.
        /// </summary>
        public ListViewItem.ListViewSubItem GetVisibleSubItemAt(ListViewItem item, ColumnHeader column)
        {
            return item.SubItems[column.Index];
        }

        /// <summary>
        /// Sorts the column on its text read as the type (e.g. DateTime, int) for rows without a
        /// sort value.
        /// </summary>
        public void SetColumnType(ColumnHeader column, Type type)
        {
            _columnTypes[column] = type;
        }

        /// <summary>
        /// Sizes every column to its content.
        /// </summary>
        public void AutoSizeColumns()
        {
            AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent);
        }

        /// <summary>
        /// Restores the saved column order and widths for ConfigName, once; true when a saved
        /// layout was found and applied.
        /// </summary>
        public bool LoadColumnConfig()
        {
            _columnConfigAutoLoaded = true;
            if (String.IsNullOrEmpty(ConfigName) || PrireRel.Configuration.Statics.TMCListViewConfigProvider == null)
            {
                return false;
            }
            ColumnHeader[] possible = Columns.Cast<ColumnHeader>().ToArray();
            ColumnHeader[] saved = PrireRel.Configuration.Statics.TMCListViewConfigProvider.GetColumns(ConfigName, possible);
            if (saved == null)
            {
                return false;
            }
            int displayIndex = 0;
            foreach (ColumnHeader column in saved)
            {
                if (column != null)
                {
                    column.DisplayIndex = displayIndex++;
                }
            }
            OnColumnsChanged();
            return true;
        }

        private void OnColumnsChanged()
        {
            if (ColumnsChanged != null)
            {
                ColumnsChanged();
            }
        }

        private void SaveColumnConfig()
        {
            if (String.IsNullOrEmpty(ConfigName) || PrireRel.Configuration.Statics.TMCListViewConfigProvider == null || !_columnConfigAutoLoaded)
            {
                return;
            }
            PrireRel.Configuration.Statics.TMCListViewConfigProvider.SetColumns(ConfigName, ColumnHeadersOrdered().ToArray());
        }

        protected override void OnColumnWidthChanged(ColumnWidthChangedEventArgs e)
        {
            base.OnColumnWidthChanged(e);
            SaveColumnConfig();
        }

        protected override void OnColumnReordered(ColumnReorderedEventArgs e)
        {
            base.OnColumnReordered(e);
            BeginInvoke(new MethodInvoker(SaveColumnConfig));
            BeginInvoke(new MethodInvoker(OnColumnsChanged));
        }

        protected override void OnColumnClick(ColumnClickEventArgs e)
        {
            base.OnColumnClick(e);
            if (!AllowColumnSort)
            {
                return;
            }
            ColumnHeader clicked = Columns[e.Column];
            _sortAscending = clicked == _sortedColumnHeader ? !_sortAscending : true;
            _sortedColumnHeader = clicked;
            ApplySort();
        }

        private void ApplySort()
        {
            if (_sortedColumnHeader == null || _sortedColumnHeader.ListView != this)
            {
                ListViewItemSorter = null;
                return;
            }
            Type columnType;
            _columnTypes.TryGetValue(_sortedColumnHeader, out columnType);
            ListViewItemSorter = new ItemComparer(_sortedColumnHeader.Index, _sortAscending, columnType);
            Sort();
        }

        /// <summary>
        /// Compares rows on the sort value of one column (CleverListViewItem.SortValues), else on
        /// the shown text.
        /// </summary>
        private class ItemComparer : IComparer
        {
            private readonly int _column;
            private readonly bool _ascending;
            private readonly Type _type;

            public ItemComparer(int column, bool ascending, Type type)
            {
                _column = column;
                _ascending = ascending;
                _type = type;
            }

            public int Compare(object x, object y)
            {
                int result = Comparer.Default.Compare(SortValue((ListViewItem)x), SortValue((ListViewItem)y));
                return _ascending ? result : -result;
            }

            private object SortValue(ListViewItem item)
            {
                CleverListViewItem clever = item as CleverListViewItem;
                if (clever != null && clever.SortValues != null && _column < clever.SortValues.Length)
                {
                    object value = clever.SortValues[_column];
                    return value is IComparable ? value : (value == null ? null : value.ToString());
                }
                string text = _column < item.SubItems.Count ? item.SubItems[_column].Text : null;
                if (_type != null)
                {
                    // Text that does not read as the column type (or none) sorts before the rest.
                    try
                    {
                        return String.IsNullOrEmpty(text) ? null : Convert.ChangeType(text, _type);
                    }
                    catch (FormatException)
                    {
                        return null;
                    }
                }
                return text;
            }
        }

        #endregion

        #region Printing

        public void Print(string userName, string title, bool preview, bool fitToPage)
        {
            Print(userName, title, null, preview, fitToPage);
        }

        /// <summary>
        /// Prints the list under the title (else Title), with a line naming who printed it and
        /// when, and the description when there is one; to a preview window when preview is set,
        /// stretched to the page width when fitToPage (or FitToPage) is set.
        /// </summary>
        public void Print(string userName, string title, string description, bool preview, bool fitToPage)
        {
            using (PrireRel.Framework.ControlPrinter printer = new PrireRel.Framework.ControlPrinter(String.IsNullOrEmpty(title) ? Title : title))
            {
                printer.AllowWidthResize = fitToPage || FitToPage;
                printer.AddText(String.IsNullOrEmpty(userName) ? DateTime.Now.ToString("dd-MM-yyyy HH:mm") : "Udskrevet af " + userName + " " + DateTime.Now.ToString("dd-MM-yyyy HH:mm"));
                if (!String.IsNullOrEmpty(description))
                {
                    printer.AddText(description);
                }
                printer.AddControl(this);
                if (preview)
                {
                    printer.PrintPreview();
                }
                else
                {
                    printer.Print();
                }
            }
        }

        #endregion

        #region Drawing

        protected virtual Brush CreateFontBrush()
        {
            return new SolidBrush(ForeColor);
        }

        protected virtual Brush CreateSelectedFontBrush()
        {
            return new SolidBrush(SystemColors.HighlightText);
        }

        protected virtual Font CreateFont()
        {
            return new Font(Font, FontStyle.Regular);
        }

        protected virtual Font CreateHeaderFont()
        {
            return new Font(Font, FontStyle.Bold);
        }

        protected virtual Pen CreateBorderPen()
        {
            return new Pen(SystemColors.ControlDark);
        }

        protected virtual Brush CreateBackColorBrush()
        {
            return new SolidBrush(SystemColors.Highlight);
        }

        protected override void OnDrawColumnHeader(DrawListViewColumnHeaderEventArgs e)
        {
            e.DrawBackground();
            using (Font font = CreateHeaderFont())
            using (Brush brush = CreateFontBrush())
            using (Pen border = CreateBorderPen())
            {
                Rectangle bounds = e.Bounds;
                e.Graphics.DrawString(e.Header.Text, font, brush, new RectangleF(bounds.X + 2, bounds.Y + 2, bounds.Width - 4, bounds.Height - 2));
                e.Graphics.DrawLine(border, bounds.Right - 1, bounds.Top, bounds.Right - 1, bounds.Bottom);
                e.Graphics.DrawLine(border, bounds.Left, bounds.Bottom - 1, bounds.Right, bounds.Bottom - 1);
            }
        }

        protected override void OnDrawItem(DrawListViewItemEventArgs e)
        {
            if (View != View.Details)
            {
                e.DrawDefault = true;
            }
        }

        protected override void OnDrawSubItem(DrawListViewSubItemEventArgs e)
        {
            Color back;
            if (e.Item.Selected)
            {
                back = Color.Empty;
            }
            else if (!e.Item.UseItemStyleForSubItems && e.SubItem.BackColor != BackColor && e.SubItem.BackColor != Color.Empty)
            {
                back = e.SubItem.BackColor;
            }
            else if (e.Item.BackColor != BackColor && e.Item.BackColor != Color.Empty)
            {
                back = e.Item.BackColor;
            }
            else if (UseColoredList)
            {
                back = e.ItemIndex % 2 == 0 ? AltColor1 : AltColor2;
            }
            else
            {
                back = BackColor;
            }

            if (e.Item.Selected)
            {
                using (Brush selected = CreateBackColorBrush())
                {
                    e.Graphics.FillRectangle(selected, e.Bounds);
                }
            }
            else
            {
                using (Brush brush = new SolidBrush(back))
                {
                    e.Graphics.FillRectangle(brush, e.Bounds);
                }
            }

            Rectangle textBounds = e.Bounds;
            if (e.ColumnIndex == 0 && CheckBoxes)
            {
                CheckBoxRenderer.DrawCheckBox(e.Graphics, new Point(textBounds.X + 2, textBounds.Y + (textBounds.Height - 13) / 2), e.Item.Checked ? System.Windows.Forms.VisualStyles.CheckBoxState.CheckedNormal : System.Windows.Forms.VisualStyles.CheckBoxState.UncheckedNormal);
                textBounds = new Rectangle(textBounds.X + 18, textBounds.Y, textBounds.Width - 18, textBounds.Height);
            }

            Font font = e.Item.UseItemStyleForSubItems ? e.Item.Font : e.SubItem.Font;
            Color foreColor = e.Item.UseItemStyleForSubItems ? e.Item.ForeColor : e.SubItem.ForeColor;
            using (Brush textBrush = e.Item.Selected ? CreateSelectedFontBrush() : (foreColor != ForeColor ? new SolidBrush(foreColor) : CreateFontBrush()))
            {
                StringFormat format = new StringFormat(StringFormatFlags.NoWrap);
                format.Trimming = StringTrimming.EllipsisCharacter;
                format.LineAlignment = StringAlignment.Center;
                e.Graphics.DrawString(e.SubItem.Text, font ?? Font, textBrush, new RectangleF(textBounds.X + 2, textBounds.Y, textBounds.Width - 2, textBounds.Height), format);
            }
        }

        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing && _dataList != null)
            {
                _dataList.DataListChanged -= new EventHandler<DataListChangedEventArgs>(OnDataListChanged);
            }
            base.Dispose(disposing);
        }
    }
}
