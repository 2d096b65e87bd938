/*
 * A double-buffered panel that lays out and paints a tree of SimpleControls hanging from a hidden
 * Root node. On each Resize, or on RecalcSizeVariables, it gives siblings equal shares of the
 * parent's width side by side and places each node's children in the band below it. Changes to the
 * tree call ContentChanged, which relays out when RefreshOnContentChanged is set and then raises
 * ContentChangedEvent. Painting walks the tree depth first, so each node draws before its children
 * and they draw over it.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Collections;

namespace PrireRel.Controls
{
	/// <summary>
	/// Summary description for ControlSimpleControlContainer.
	/// </summary>
	public class SimpleControlContainer : PanelWithDoubleBuffer
    {
		public SimpleControl Root = null;
        private System.ComponentModel.IContainer components = null;
        public enum FlowModes { Top,Left  };
        private FlowModes _FlowMode = FlowModes.Top;
        public delegate void ContentChangedEventEventHandler();
        public event ContentChangedEventEventHandler ContentChangedEvent;
        public bool RefreshOnContentChanged = false;

        public SimpleControlContainer()
		{
			InitializeComponent();			
            Init();
        }

        /// <summary>
        /// Draws nothing and holds nothing to free; it only carries the top-level children and the
        /// SCC link that AddChild passes down.
        /// </summary>
        private class SimpleControlRoot : SimpleControl
        {
            public override void Dispose()
            {
            }

            public override void Draw(ref Graphics G)
            {
            }
        }

        protected override void Dispose( bool disposing )
        {
            // Every node in the tree, Root excepted, is disposed whether or not disposing is true.
            foreach (SimpleControl SC in this.AllSimpleControls)
            {
                SC.Dispose();
            }
            if( disposing ) 
            {
                if (components != null) 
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
		[System.Diagnostics.DebuggerStepThrough]
		private void InitializeComponent()
		{
            this.Name = "ControlSimpleControlContainer";
            this.Size = new System.Drawing.Size(304, 304);
            this.Resize += new System.EventHandler(this.SimpleControlContainer_Resize);
        }
		#endregion

		/// <summary>
		/// Must run before anything is added to Root, because AddChild on Root reads Root.SCC.
		/// </summary>
		private void Init()
		{
			Root = new SimpleControlContainer.SimpleControlRoot();
			Root.SCC = this;
        }

        public object FlowMode
        {
            get { return this._FlowMode; }
            set 
            {
                // A value that is not a FlowModes is ignored, yet the layout is still
                // recalculated.
                if (value is FlowModes)
                    _FlowMode = (FlowModes)value;
                RecalcSizeVariables();
            }
        }

        public void RecalcSizeVariables()
        {
            SimpleControlContainer_Resize(null,null);
        }

        private void SimpleControlContainer_Resize(object sender, System.EventArgs e)
        {
            // Does nothing until Init has created Root.
            if (Root != null)
            {
                CalcSizeSimpleControlChildren (0,0,this.Width,this.Root.Children);   
            }
        }

        /// <summary>
        /// Children split the parent width by integer division, and the last child takes whatever
        /// width is left. With width 100 and three children, the first two get 33 and the last gets
        /// 34. A child with FixedHeight -1 fills from y down to the container's bottom edge. Its
        /// own children are laid out from just below it, inside its column: a 20-high child at y 0
        /// puts its children at y 20 with its 33 width.
        /// </summary>
        private void CalcSizeSimpleControlChildren(int x, int y, int parentwidth, ArrayList Children)
        {
            if (Children == null)
                return;
            if (Children.Count == 0)
                return;
            int avgwidth = 0;
            if (Children.Count > 1)
            {
                avgwidth = parentwidth / Children.Count;
            }
            else
            {
                avgwidth = parentwidth;

            }
            int Left = x;
            int RWidth = parentwidth;
            foreach (SimpleControl SC in Children)
            {
                // Compares by reference to find the last child, which then absorbs the remainder
                // of the integer division.
                if (SC == (SimpleControl)Children[Children.Count - 1])
                {
                    SC.Width = RWidth;
                }
                else
                {
                    SC.Width = avgwidth;
                }
                if (SC.FixedHeight == -1)
                {
                    double L1 = this.Height - y;
                    SC.Height = System.Convert.ToInt32(System.Math.Floor(L1));
                }
                else
                {
                    SC.Height = SC.FixedHeight;
                }
                SC.Top = y;
                SC.Left = Left;
                SC.FireResizedEvent();
                CalcSizeSimpleControlChildren(Left, SC.Top + SC.Height, SC.Width, SC.Children);
                Left = Left + SC.Width;
                RWidth = RWidth - SC.Width;
            }

        }

        internal void ContentChanged()
        {
            // When RefreshOnContentChanged is false, positions stay as they are until the next
            // resize or an explicit RecalcSizeVariables.
            if (this.RefreshOnContentChanged)
            {
                this.RecalcSizeVariables();
            }

            if (ContentChangedEvent != null) ContentChangedEvent();
        }

        protected ArrayList AllSimpleControls
        {
            get
            {
                return GetChildren(this.Root.Children );
            }
        }

        /// <summary>
        /// Flattens the tree in pre-order, each node followed by all its descendants, and returns
        /// an empty list for a null or empty input.
        /// </summary>
        private ArrayList GetChildren(ArrayList SimpleControls)
        {
            ArrayList arrSimpleControl = new ArrayList();
            if (SimpleControls == null)
                return arrSimpleControl;
            if (SimpleControls.Count == 0)
                return arrSimpleControl;
            foreach(SimpleControl SC in SimpleControls)
            {
                arrSimpleControl.Add(SC);
                arrSimpleControl.AddRange(GetChildren(SC.Children));
            }
          
            return arrSimpleControl;
        }



        public void Clear()
        {
            // ClearChildren calls ContentChanged as well, and then the surface from Graphics() is
            // wiped with BackColor.
            Root.ClearChildren();
            this.Graphics().Clear(this.BackColor);
        }



        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
        {
            base.OnPaint(e);
            // Clips the surface from Graphics() to the area being repainted, so the nodes drawn
            // below only update that region.
            Graphics().SetClip(e.ClipRectangle);

            foreach (SimpleControl SC in Root.Children)
            {
                Graphics G = Graphics();
                this.PaintSimpleControl(ref G, SC);
            }
        }

        private void PaintSimpleControl(ref Graphics G, SimpleControl SC)
        {
            SC.Draw(ref G);
            if (SC.Children != null)
            {
                foreach (SimpleControl SCI in SC.Children)
                {
                    PaintSimpleControl(ref G, SCI);
                }
            }
        }
    }
}
