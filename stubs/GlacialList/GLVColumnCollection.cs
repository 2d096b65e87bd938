// Stands in for GLVColumnCollection of the GlacialList control (GlacialComponents): the columns
// of a list, in the order they were added. The collection a list hands out as its Columns keeps
// the list's column headers in step; one made with new holds columns for the caller only.
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace GlacialComponents.Controls.GlacialListView
{
    public class GLVColumnCollection : IEnumerable
    {
        private readonly GlacialListView owner;
        private readonly List<GLVColumn> columns = new List<GLVColumn>();
        // True for the owner's own Columns.
        internal bool live;

        public GLVColumnCollection(GlacialListView owner)
        {
            this.owner = owner;
        }

        public int Count
        {
            get { return columns.Count; }
        }

        public GLVColumn this[int index]
        {
            get { return columns[index]; }
        }

        // The column of that Name, or null.
        public GLVColumn this[string name]
        {
            get { return columns.FirstOrDefault(c => c.Name == name); }
        }

        // The columns in the order they are shown on screen (the user may drag them around).
        public List<GLVColumn> VisibleColumns
        {
            get { return columns.OrderBy(c => VisibleIndexOf(c)).ToList(); }
        }

        public void Add(GLVColumn column)
        {
            columns.Add(column);
            if (live)
            {
                owner.AddHeader(column);
            }
        }

        public void AddRange(GLVColumn[] newColumns)
        {
            foreach (GLVColumn column in newColumns)
            {
                Add(column);
            }
        }

        public void Clear()
        {
            columns.Clear();
            if (live)
            {
                owner.ClearHeaders();
            }
        }

        public int IndexOf(GLVColumn column)
        {
            return columns.IndexOf(column);
        }

        // The place of the column on screen, counted from the left.
        public int VisibleIndexOf(GLVColumn column)
        {
            if (live && column.ListView == owner)
            {
                return column.DisplayIndex;
            }
            return IndexOf(column);
        }

        public IEnumerator GetEnumerator()
        {
            return columns.GetEnumerator();
        }
    }
}
