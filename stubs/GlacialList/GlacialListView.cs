// Stands in for the GlacialListView control of the GlacialList library (GlacialComponents): a
// multi-column list built here on the Windows Forms ListView in details view. Columns and rows
// are GLVColumn and GLVItem; column clicks, selection changes and the drawing of the column
// headers are passed on as the GlacialList events.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace GlacialComponents.Controls.GlacialListView
{
    public class GlacialListView : ListView
    {
        public delegate void GLVOwnerDrawEventHandler(object source, GLVDrawArgs args);

        public delegate void GLVSelectionChangedEventDelegate(object source, GLVItemSelectionEventArgs args);

        private readonly GLVColumnCollection columns;
        private readonly HScrollBar horizontalScrollbar = new HScrollBar();
        private bool reordering;

        public GlacialListView()
        {
            columns = new GLVColumnCollection(this);
            columns.live = true;
            View = View.Details;
            FullRowSelect = true;
            HideSelection = false;
            OwnerDraw = true;
            AllowColumnResizing = true;
            LastSortColumnIndex = -1;
        }

        // Raised for each column header before it is drawn.
        public event GLVOwnerDrawEventHandler BeforeDrawColumn;

        // Raised after the last column header is drawn; ClientRect is the whole header strip.
        public event GLVOwnerDrawEventHandler AfterDrawHeader;

        public event GLVEventHandler ColumnClicked;

        public new event GLVSelectionChangedEventDelegate SelectedIndexChanged;

        public new GLVColumnCollection Columns
        {
            get { return columns; }
        }

        public new GLVItemCollection Items
        {
            get { return new GLVItemCollection(base.Items); }
        }

        public new GLVSelectedItemCollection SelectedItems
        {
            get { return new GLVSelectedItemCollection(base.SelectedItems); }
        }

        public bool AllowColumnResizing { get; set; }

        // Rows that grow to fit their text; a list view gives all rows one height, so this is
        // only kept.
        public bool AutoHeight { get; set; }

        // Index in Columns of the column the rows were last sorted by, -1 before any sort.
        public int LastSortColumnIndex { get; set; }

        // Its Value is how far the rows are scrolled to the left, in pixels.
        public HScrollBar HorizontalScrollbar
        {
            get { return horizontalScrollbar; }
        }

        public new GLVItem TopItem
        {
            get { return (GLVItem)base.TopItem; }
            set { base.TopItem = value; }
        }

        // Scrolls so that the row is in view at the bottom.
        public GLVItem BottomItem
        {
            set
            {
                if (value != null && value.ListView == this)
                {
                    EnsureVisible(value.Index);
                }
            }
        }

        internal void AddHeader(GLVColumn column)
        {
            base.Columns.Add(column);
        }

        internal void ClearHeaders()
        {
            base.Columns.Clear();
        }

        // Puts the rows in the given order, keeping which are selected; no selection change is
        // reported when it stays the same.
        internal void Reorder(List<GLVItem> rows)
        {
            List<GLVItem> selected = new List<GLVItem>();
            foreach (GLVItem item in base.SelectedItems)
            {
                selected.Add(item);
            }
            reordering = true;
            BeginUpdate();
            try
            {
                base.Items.Clear();
                base.Items.AddRange(rows.ToArray());
                foreach (GLVItem item in selected)
                {
                    item.Selected = true;
                }
            }
            finally
            {
                EndUpdate();
                reordering = false;
            }
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (!reordering && SelectedIndexChanged != null)
            {
                SelectedIndexChanged(this, new GLVItemSelectionEventArgs());
            }
        }

        protected override void OnColumnClick(ColumnClickEventArgs e)
        {
            base.OnColumnClick(e);
            if (ColumnClicked != null)
            {
                ColumnClicked(this, new GLVEventArgs(e.Column));
            }
        }

        protected override void OnColumnWidthChanging(ColumnWidthChangingEventArgs e)
        {
            base.OnColumnWidthChanging(e);
            if (!AllowColumnResizing)
            {
                e.Cancel = true;
                e.NewWidth = base.Columns[e.ColumnIndex].Width;
            }
        }

        protected override void OnDrawColumnHeader(DrawListViewColumnHeaderEventArgs e)
        {
            base.OnDrawColumnHeader(e);
            GLVColumn column = e.Header as GLVColumn;
            // The first column on screen starts at 0 unless the rows are scrolled sideways.
            if (column != null && column.DisplayIndex == 0)
            {
                int scrolled = Math.Max(0, -e.Bounds.X);
                horizontalScrollbar.Maximum = Math.Max(horizontalScrollbar.Maximum, scrolled);
                horizontalScrollbar.Value = scrolled;
            }
            GLVDrawArgs args = new GLVDrawArgs(e.Graphics, e.Bounds, e.ColumnIndex, column);
            if (BeforeDrawColumn != null)
            {
                BeforeDrawColumn(this, args);
            }
            e.DrawDefault = !args.FinishedDrawing;
            if (column != null && column.DisplayIndex == base.Columns.Count - 1 && AfterDrawHeader != null)
            {
                AfterDrawHeader(this, new GLVDrawArgs(e.Graphics, new Rectangle(0, e.Bounds.Y, ClientSize.Width, e.Bounds.Height), e.ColumnIndex, column));
            }
        }

        protected override void OnDrawItem(DrawListViewItemEventArgs e)
        {
            base.OnDrawItem(e);
            e.DrawDefault = true;
        }

        protected override void OnDrawSubItem(DrawListViewSubItemEventArgs e)
        {
            base.OnDrawSubItem(e);
            e.DrawDefault = true;
        }
    }
}
