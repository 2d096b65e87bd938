// Stands in for the item collections of the GlacialList control (GlacialComponents): all rows of
// a list, and the selected ones, over the Windows Forms list view's own collections.
using System;
using System.Collections;
using System.Windows.Forms;

namespace GlacialComponents.Controls.GlacialListView
{
    public class GLVItemCollection : ICollection
    {
        private readonly ListView.ListViewItemCollection items;

        internal GLVItemCollection(ListView.ListViewItemCollection items)
        {
            this.items = items;
        }

        public int Count
        {
            get { return items.Count; }
        }

        public GLVItem this[int index]
        {
            get { return (GLVItem)items[index]; }
        }

        public void Add(GLVItem item)
        {
            items.Add(item);
        }

        public void Clear()
        {
            items.Clear();
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }

        public void CopyTo(Array array, int index)
        {
            ((ICollection)items).CopyTo(array, index);
        }

        public bool IsSynchronized
        {
            get { return false; }
        }

        public object SyncRoot
        {
            get { return this; }
        }
    }

    public class GLVSelectedItemCollection : IEnumerable
    {
        private readonly ListView.SelectedListViewItemCollection items;

        internal GLVSelectedItemCollection(ListView.SelectedListViewItemCollection items)
        {
            this.items = items;
        }

        public int Count
        {
            get { return items.Count; }
        }

        public GLVItem this[int index]
        {
            get { return (GLVItem)items[index]; }
        }

        // Deselects every row.
        public void Clear()
        {
            items.Clear();
        }

        public IEnumerator GetEnumerator()
        {
            return items.GetEnumerator();
        }
    }
}
