/*
 * Scrolls a stack of child controls by moving an inner panel up and down behind a vertical
 * scrollbar docked on the right. The inner panel's height is the sum of its children's heights.
 * AddControl keeps it current, and so do the resize handlers on each child and on this control.
 * DisplayScrollBars sizes the bar from how far that height exceeds the visible height. Every move
 * goes through ScrollToPoint, which clamps the panel's Y and then sets the bar's Value from it, so
 * the panel position and the bar stay in step.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// Summary description for ScrollablePanel.
    /// </summary>
    public class ScrollablePanel : System.Windows.Forms.UserControl
    {
        private System.Windows.Forms.VScrollBar vScrollBar1;
        internal System.Windows.Forms.Panel panel;        
        private System.ComponentModel.Container components = null;

        public ScrollablePanel()
        {

            InitializeComponent();

            panel.Location = new Point(0, 0);
            // Starts at zero height, and AddControl grows it by each child's height; the width
            // leaves room for the bar.
            panel.Size = new Size(Width - vScrollBar1.Width, 0);
            ScrollPosition = 0;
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


        private void InitializeComponent()
        {
            this.vScrollBar1 = new System.Windows.Forms.VScrollBar();
            this.panel = new System.Windows.Forms.Panel();
            this.SuspendLayout();
            // 
            // vScrollBar1
            // 
            this.vScrollBar1.Dock = System.Windows.Forms.DockStyle.Right;
            this.vScrollBar1.Location = new System.Drawing.Point(524, 0);
            this.vScrollBar1.Name = "vScrollBar1";
            this.vScrollBar1.Size = new System.Drawing.Size(16, 288);
            this.vScrollBar1.TabIndex = 0;
            this.vScrollBar1.Scroll += new System.Windows.Forms.ScrollEventHandler(this.vScrollBar1_Scroll);
            // 
            // panel
            // 
            this.panel.Location = new System.Drawing.Point(4, 4);
            this.panel.Name = "panel";
            this.panel.Size = new System.Drawing.Size(512, 256);
            this.panel.TabIndex = 1;
            // 
            // ScrollablePanel
            // 
            this.Controls.Add(this.panel);
            this.Controls.Add(this.vScrollBar1);
            this.Name = "ScrollablePanel";
            this.Size = new System.Drawing.Size(540, 288);
            this.Resize += new System.EventHandler(this.ScrollablePanel_Resize);
            this.ResumeLayout(false);

        }

        public void AddControl(Control ctl)
        {
            panel.Controls.Add(ctl);
            // The child is not positioned here; only the panel's height grows by the child's
            // height.
            panel.Height += ctl.Height;
            DisplayScrollBars();
            ctl.Resize +=new EventHandler(ctl_Resize);
        }

        public int ScrollPosition
        {
            get { return vScrollBar1.Value; }
            set { vScrollBar1.Value = value; }
        }

        private void DisplayScrollBars()
        {
            // Shown only when the content is taller than the bar, whose height matches the
            // viewport because the bar is docked.
            vScrollBar1.Visible = panel.Height > vScrollBar1.Height;
            vScrollBar1.Maximum = panel.Height - vScrollBar1.Height;
            vScrollBar1.Minimum = 0;
            vScrollBar1.SmallChange = vScrollBar1.Maximum / 10;
            vScrollBar1.LargeChange = vScrollBar1.Maximum / 5;
            // Example: a 500 panel and a 288 bar give an overflow of 212, SmallChange 21,
            // LargeChange 42 and Maximum 254; LargeChange is added because a WinForms scrollbar's
            // value can only reach Maximum minus LargeChange plus one.
            vScrollBar1.Maximum += vScrollBar1.LargeChange;
            if (vScrollBar1.Visible)
                vScrollBar1.BringToFront();
        }

        private void vScrollBar1_Scroll(object sender, ScrollEventArgs e)
        {
            // A bar Value of v places the panel at Y = -v.
            ScrollToPoint(0, -vScrollBar1.Value);
        }

        private void ScrollToPoint(int x, int y)
        {
            System.Console.WriteLine("Scrolling to point ({0},{1})", x, y);
            // The target y is clamped to the range from minus the content overflow to 0, and the
            // bar's value is then set from the panel's final position.
            int limit = Math.Max(0, panel.Height - vScrollBar1.Height);
            if (y > 0)  // scolling at top of panel
            {
                y = 0;
            }
            // Example with limit 212: y = -100 moves the panel to -100, while y = -300 is held at
            // -212 and the bar Value becomes 212.
            if (Math.Abs(y) < limit)
            {  // scrolling at middle of panel
                panel.Location = new Point(x, y);
            }
            else
            {  // scolling at bottom of panel
                panel.Location = new Point(x, limit * -1);
            }
            System.Console.WriteLine("Scrolled to {0}", panel.Location);
            vScrollBar1.Value = Math.Abs(panel.Location.Y);
        }

        public void ScrollToTop()
        {
            ScrollToPoint(0, 0);
        }

        public void ScrollToBottom()
        {
            // Minus the full height is never smaller in size than the limit, so this lands on the
            // bottom clamp.
            ScrollToPoint(0, -panel.Height);
        }

        private void DoScroll(int deltaX, int deltaY)
        {
            Point pos = panel.Location;
            // The delta is subtracted, so a positive deltaY moves the content up, which scrolls
            // down.
            ScrollToPoint(pos.X- deltaX, pos.Y - deltaY);
        }

        public Rectangle VisibleRectangle
        {
            get {

                // Given in panel coordinates: the viewport's height shifted by the panel's offset,
                // so a panel at Y = -100 with a 288 bar yields Y 100 to 388.
                Rectangle r = new Rectangle(0, 0, panel.Width, vScrollBar1.Height);
                r.Offset(-1 * panel.Location.X, -1 * panel.Location.Y);
                return r;
            }
        }

        public void EnsureVisible(Point pt)
        {
            // is the point visible?
            Console.WriteLine("ensure visible {0}, client rect{1}, visible rect{2}", pt, panel.ClientRectangle, VisibleRectangle);
            // Points outside the panel are ignored.
            if (panel.ClientRectangle.Contains(pt))
            {
                // Adds a 24-pixel margin, so the point counts as visible only when 24 pixels below
                // it are visible too.
                pt.Y += 24;
                if (VisibleRectangle.Contains(pt))
                    return;

                // no, it is not visible, try to scroll so that it is visible
                int delt = pt.Y - (VisibleRectangle.Height - panel.Location.Y);
                // do we need to scroll to bottom
                DoScroll(0, delt);
            }
        }

        public void EnsureVisible(Control ctl)
        {
            // Maps the control's top-left corner through screen coordinates into the panel's
            // client coordinates.
            Point p = ctl.PointToScreen(new Point(0,0));            
            this.EnsureVisible(panel.PointToClient(p));
        }

        private void ctl_Resize(object sender, EventArgs e)
        {
            performResize();
        }

        /// <summary>
        /// Recomputes the height from all children instead of adjusting by a difference, then
        /// clamps the current position again, so shrinking content never leaves the panel scrolled
        /// past its new bottom.
        /// </summary>
        private void performResize()
        {
            int height = 0;
            int innerWidth = Width - vScrollBar1.Width;
            foreach (Control ctl in panel.Controls)
            {
                height += ctl.Height;
            }
            panel.Height = height;
            panel.Width = innerWidth;
            DisplayScrollBars();
            ScrollToPoint(0, panel.Location.Y);
        }

        private void ScrollablePanel_Resize(object sender, EventArgs e)
        {
            performResize();
        }
    }
}
