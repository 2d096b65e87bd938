// Stands in for GLVItem and GLVSubItem of the GlacialList control (GlacialComponents): a row of
// the list and one cell of it, here Windows Forms list view items.
using System.Windows.Forms;

namespace GlacialComponents.Controls.GlacialListView
{
    public class GLVItem : ListViewItem
    {
        public GLVItem()
        {
        }

        // One text per column; the first is the row's own text.
        public GLVItem(string[] items)
            : base(items)
        {
        }
    }

    public class GLVSubItem : ListViewItem.ListViewSubItem
    {
        public GLVSubItem()
        {
        }
    }
}
