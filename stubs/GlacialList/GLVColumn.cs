// Stands in for GLVColumn of the GlacialList control (GlacialComponents): a column of the list,
// here a Windows Forms column header that also knows how to sort the list by itself.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GlacialComponents.Controls.GLVCommon;

namespace GlacialComponents.Controls.GlacialListView
{
    public class GLVColumn : ColumnHeader
    {
        private ContentAlignment textAlignment = ContentAlignment.MiddleLeft;

        public GLVColumn()
        {
            SortDirection = GSortDirectionTypes.None;
            CurrentSortDirection = GSortDirectionTypes.None;
        }

        public SortTypes SortType { get; set; }

        public ItemComparerTypes ItemComparerType { get; set; }

        // The direction the next Sort uses.
        public GSortDirectionTypes SortDirection { get; set; }

        // The direction the rows were last sorted in by this column.
        public GSortDirectionTypes CurrentSortDirection { get; set; }

        public ContentAlignment TextAlignment
        {
            get { return textAlignment; }
            set
            {
                textAlignment = value;
                switch (value)
                {
                    case ContentAlignment.TopCenter:
                    case ContentAlignment.MiddleCenter:
                    case ContentAlignment.BottomCenter:
                        TextAlign = HorizontalAlignment.Center;
                        break;
                    case ContentAlignment.TopRight:
                    case ContentAlignment.MiddleRight:
                    case ContentAlignment.BottomRight:
                        TextAlign = HorizontalAlignment.Right;
                        break;
                    default:
                        TextAlign = HorizontalAlignment.Left;
                        break;
                }
            }
        }

        public int FullWidth
        {
            get { return Width; }
        }

        // Orders the rows of listView by this column's cell text in SortDirection (Descending
        // reverses, anything else is ascending); rows with equal text keep their order. The
        // column then counts as the list's last sorted column.
        public void Sort(GlacialListView listView)
        {
            int index = listView.Columns.IndexOf(this);
            if (index < 0)
            {
                return;
            }
            GSortDirectionTypes direction = SortDirection;
            if (SortType != SortTypes.None)
            {
                StringComparer comparer = ItemComparerType == ItemComparerTypes.ByTextCaseSensitive
                    ? StringComparer.CurrentCulture
                    : StringComparer.CurrentCultureIgnoreCase;
                List<GLVItem> rows = listView.Items.Cast<GLVItem>().ToList();
                List<GLVItem> sorted = direction == GSortDirectionTypes.Descending
                    ? rows.OrderByDescending(r => CellText(r, index), comparer).ToList()
                    : rows.OrderBy(r => CellText(r, index), comparer).ToList();
                listView.Reorder(sorted);
            }
            CurrentSortDirection = direction;
            listView.LastSortColumnIndex = index;
        }

        private static string CellText(GLVItem row, int index)
        {
            return index < row.SubItems.Count ? row.SubItems[index].Text : "";
        }
    }
}
