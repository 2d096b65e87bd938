/*
 * Abstract node in a tree of lightweight drawn controls. Each node holds its position and size, an
 * optional fixed height, its parent, the SimpleControlContainer that owns it, and an ordered list
 * of children. Subclasses supply Draw and Dispose, while the container sets Left, Top, Width and
 * Height during layout and then calls FireResizedEvent. Adding, inserting, removing and clearing
 * children each call the container's ContentChanged, so SCC must be set on a node before any of
 * them run on it.
 */
using System;
using System.Drawing;
using System.Collections;

namespace PrireRel.Controls
{
	/// <summary>
	/// Base for all simple controls, you can inherit from this to build
	/// your own simple control. See the existing ones for hints / samples.
	/// (generic, fixedhieght, labledtextbox)
	/// </summary>
	public abstract class SimpleControl : IDisposable 
	{
		//reference input the simple control tree .parent
		public SimpleControl Parent = null;
        /// <summary>
        /// Copied from the parent by AddChild and InsertChild; a null value here makes any change
        /// to this node's children throw NullReferenceException.
        /// </summary>
        public SimpleControlContainer SCC = null;
        ArrayList _Children = new ArrayList();
		public int Left = 0;
		public int Top = 0;
		public int Width = 0;
		public int Height = 0;
		/// <summary>
		/// -1 means no fixed height, and the container then stretches the node from its Top down to
		/// the container's bottom edge.
		/// </summary>
		public int FixedHeight = -1;
		public int FixedWidth = -1;
		
		public abstract void Draw(ref Graphics G);
		public abstract void Dispose();

		public SimpleControl()
		{
        }

        protected delegate void SizeChangedEventHandler();
        protected event SizeChangedEventHandler SizeChanged;
        internal void FireResizedEvent()
        {
            if (SizeChanged != null) SizeChanged();
        }

        public Rectangle Rect
        {
            get
            {
                // One pixel smaller than the bounds, because drawing a rectangle outline covers
                // Width + 1 pixels: with Width 10 the outline spans pixels 0 to 9 from Left.
                return new Rectangle(this.Left, this.Top, this.Width - 1, this.Height - 1);
            }
        }

        public Rectangle InvalidateRect
        {
            get
            {
                return new Rectangle(this.Left, this.Top, this.Width, this.Height);
            }
        }

        public ArrayList Children
        {
            get
            {
                // A read-only wrapper over the live list, so callers must use AddChild and the
                // other methods, which notify the container, to change children.
                return ArrayList.ReadOnly(_Children);
            }
        }

        /// <summary>
        /// Sends IDisposable calls, such as those from a using block, to the subclass's Dispose.
        /// </summary>
        void IDisposable.Dispose()
        {
            Dispose();
        }

        public void SortChildren(System.Collections.IComparer Comparer)
        {
            _Children.Sort(Comparer);
        }

        public void AddChild(SimpleControl SC)
        {
            // Sets only the new child's own Parent and SCC; the grandchildren under it keep
            // whatever SCC they already had.
            SC.Parent = this;
            SC.SCC = this.SCC;
            _Children.Add(SC);
            SCC.ContentChanged();
        }

        public void RemoveChild(SimpleControl SC)
        {
            // Only a direct child is removed; for any other control nothing changes and the
            // container is not notified.
            if (_Children.Contains(SC))
            {
                SC.Parent._Children.Remove(SC);
                SCC.ContentChanged();
            }
        }

        public void InsertChild(int idx, SimpleControl SC)
        {
            SC.Parent = this;
            SC.SCC = this.SCC;
            _Children.Insert(idx, SC);
            SCC.ContentChanged();
        }

        public void ClearChildren()
        {
            _Children.Clear();
            SCC.ContentChanged();
        }
    }
}
