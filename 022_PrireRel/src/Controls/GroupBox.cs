/*
 * Draws a group box whose caption sits in a tab-shaped header. getPoints builds the outline
 * polygon, and CreateRegion turns it into the window Region when a parent is set, when the handle
 * is created and on every resize, so the control is clipped to that shape. OnPaint fills the
 * region and the header tab, then draws the frame along the tab outline, or as a plain rectangle
 * when Text is empty, and writes the caption. Colors, header width and header height come from
 * small virtual methods that subclasses can override.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Design;
using System.Security.Permissions;
using System.Reflection;
using System.Runtime.InteropServices;


namespace PrireRel.Controls {
    [ToolboxItem(true)]
    [DesignTimeVisible(true)]
    public class GroupBox : System.Windows.Forms.GroupBox {
        #region variables
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        protected Point[] Points = null;
        protected Point[] FramePoints = null;
        /// <summary>
        /// This initial value matches the DefaultValue(9) on HeaderOffset, so the designer does not
        /// serialize an unchanged value.
        /// </summary>
        protected int _HeaderOffset = 9;
        #endregion
        public GroupBox () {

            // With user painting, double buffering and all painting done in WM_PAINT, OnPaint
            // draws the whole control without a separate background erase.
            this.SetStyle(ControlStyles.DoubleBuffer, true);
            this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
            this.SetStyle(ControlStyles.UserPaint, true);
            this.SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            this.SetStyle(ControlStyles.StandardDoubleClick, false);
            this.SetStyle(ControlStyles.Selectable, true);
            this.Size = new Size(10, 20);
            this.ResizeRedraw = true;
            // Same color as GetRegionBrush, so the background and the filled region match.
            this.BackColor = Color.FromArgb(242, 248, 253);

        }



        [DefaultValue(9)]
        public int HeaderOffset {

            get {
                return _HeaderOffset;
            }

            set {
                _HeaderOffset = value;
            }

        }

        /// <summary>
        /// Fixed tab width used by both outline builders; the tab's right edge sits at x 17 plus
        /// this value.
        /// </summary>
        protected int headerWidth () {

            return 150;
        }


        /// <summary>
        /// Returns only the tab outline, as a Point[] boxed in object. With forFrame true the tab's
        /// right edge moves one pixel left to match the frame from getPoints. OnPaint fills the
        /// path built with false and draws the lines built with true.
        /// </summary>
        protected virtual object getHeaderPoints (bool forFrame) {

            var W = (object)this.Width;
            var H = (object)this.Height;
            var border = (object)0;
            var top = (object)0;
            var fp = (object)0;
            var fpl = (object)0;
            var hw = headerWidth();
            if (forFrame) {
                W = (Convert.ToDouble(W) - 1.0);
                H = (Convert.ToDouble(H) - 1.0);
                fp = -1;
                fpl = -1;
            }

            var Points = new Point[] {
                new Point(7, Convert.ToInt32(top) + 11),
                new Point(10, Convert.ToInt32(top) + 17),
                new Point((17 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 17),
                new Point((17 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 3),
                new Point((16 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 2),
                new Point((15 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 1),
                new Point((14 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 1),
                new Point((13 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top)),
                new Point(13, Convert.ToInt32(top)),
                new Point(12, Convert.ToInt32(top) + 1),
                new Point(11, Convert.ToInt32(top) + 1),
                new Point(10, Convert.ToInt32(top) + 2),
                new Point(9, Convert.ToInt32(top) + 3),
                new Point(9, Convert.ToInt32(top) + 15)
                
            };
            return Points;
        }

        protected virtual int HeaderHeight () {
            return 0;
        }

        protected virtual bool Smooth () {
            return false;
        }

        protected Rectangle GetFrameRect () {
            // For Width 200, Height 100 and HeaderHeight 0 this is (0, 0, 199, 95), the frame
            // drawn when Text is empty.
            return new Rectangle(0, this.HeaderHeight(), (this.Width - 1), (this.Height - this.HeaderHeight() - 5));
        }

        /// <summary>
        /// The points start at the bottom-left corner and rise to y 11. They go over the tab, which
        /// reaches y 0 between x 13 and 13 plus the header width with stepped corners, and drop
        /// back to y 17. They then run across to the right edge, down to the bottom and back to the
        /// starting point.
        /// </summary>
        protected virtual Point[] getPoints (bool ForFrame) {

            var W = (object)this.Width;
            var H = (object)this.Height;
            var border = (object)0;
            var top = (object)0;
            var fp = (object)0;
            var fpl = (object)0;
            var hw = headerWidth();
            if (ForFrame) {
                // For drawing, the right and bottom edges move in one pixel because a line at x =
                // Width would fall outside the control. With Width 200, Height 100 and header
                // width 150, the region outline has its right edge at 200 and its tab edge at 167,
                // while the frame outline has them at 199 and 166.
                W = (Convert.ToDouble(W) - 1.0);
                H = (Convert.ToDouble(H) - 1.0);
                fp = -1;
                fpl = -1;
            }
            Point[] Points = {
                new Point(0, Convert.ToInt32(H)),
                new Point(0, Convert.ToInt32(top) + 11),
                new Point(7, Convert.ToInt32(top) + 11),
                new Point(9, Convert.ToInt32(top) + 15),
                new Point(9, Convert.ToInt32(top) + 3),
                new Point(10, Convert.ToInt32(top) + 2),
                new Point(11, Convert.ToInt32(top) + 1),
                new Point(12, Convert.ToInt32(top) + 1),
                new Point(13, Convert.ToInt32(top)),
                new Point((13 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top)),
                new Point((14 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 1),
                new Point((15 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 1),
                new Point((16 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 2),
                new Point((17 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 3),
                new Point((17 + hw) + Convert.ToInt32(fpl), Convert.ToInt32(top) + 17),
                new Point(Convert.ToInt32(W), Convert.ToInt32(top) + 17),
                new Point(Convert.ToInt32(W), Convert.ToInt32(H)),
                new Point(0, Convert.ToInt32(H))
            };
            return Points;
        }

        protected override void OnParentChanged (EventArgs e) {
            // When the parent becomes null, the region is not rebuilt and the base handler is not
            // called.
            if ((this.Parent == null)) {
            }else {
                this.CreateRegion();
                base.OnParentChanged(e);
            }
        }

        protected virtual void CreateRegion () {
            using (GraphicsPath GP = new GraphicsPath()) {
                // Both arrays are kept in fields, but the region is built from the non-frame
                // points only.
                FramePoints = getPoints(ForFrame: true);
                Points = getPoints(ForFrame: false);
                GP.AddLines(Points);
                Region R = new Region(GP);
                // Assigning Region clips the window to the polygon, so the area outside the tab
                // shape is not part of the control and the parent shows there.
                this.Region = R;
            }
        }

        protected virtual SolidBrush GetRegionBrush () {

            return new SolidBrush(Color.FromArgb(242, 248, 253));
        }

        protected virtual Pen GetFramePen () {
            return new Pen(Color.FromArgb(55, 188, 254));
        }

        protected virtual SolidBrush GetFontBrush () {

            return new SolidBrush(Color.FromArgb(0, 65, 138));
        }

        protected virtual SolidBrush GetHeaderBrush () {
            return new SolidBrush(Color.FromArgb(251, 251, 251));
        }

        protected override void OnPaint (System.Windows.Forms.PaintEventArgs e) {

            Graphics g = null;
            g = e.Graphics;


            using (GraphicsPath FP = new GraphicsPath())
            using (GraphicsPath hdrP = new GraphicsPath()) {

                FP.AddLines(getPoints(ForFrame: true));
                // The header outline is open; filling the path treats the figure as closed.
                hdrP.AddLines((Point[])getHeaderPoints(false));
                using (Brush RgnBrush = GetRegionBrush())
                using (Pen FramePen = GetFramePen())
                using (Brush FontBrush = GetFontBrush())
                using (Brush HeaderBrush = GetHeaderBrush()) {


                    //        Region
                    g.FillRegion(RgnBrush, this.Region);

                    //        Header
                    g.FillPath(HeaderBrush, hdrP);

                    //        Frame
                    if (this.Text != "") {
                        // With a caption the frame follows the tab outline; without one a
                        // rectangle is drawn, while the window region still keeps the tab shape.
                        g.DrawLines(FramePen, (Point[])getHeaderPoints(true));
                        g.DrawPath(FramePen, FP);
                    }else {
                        g.DrawRectangle(FramePen, GetFrameRect());
                    }
                    StringFormat SF = new StringFormat();
                    // Show draws an ampersand-marked mnemonic letter underlined instead of
                    // printing the ampersand.
                    SF.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show;



                    // Despite its name this is the x coordinate: the caption starts 16 pixels from
                    // the left and 3 from the top, inside the tab.
                    int y = 16;
                    using (var f = new Font("Verdana", 8f, FontStyle.Bold)) {
                        g.DrawString(this.Text, f, FontBrush, (float)y, 3f, SF);
                    }
                }
            }
        }




        protected virtual int xOffset () {
            return 16;
        }

        protected override void OnResize (EventArgs e) {

            // The region is rebuilt before invalidating, so the repaint uses the new shape. With no
            // handle yet there is nothing to repaint (as on Windows): Mono's Invalidate(Region)
            // would create the handle before the parent's and leave a stale window of each child,
            // which then gets the child's painting (typed text did not show).
            this.CreateRegion();
            if (this.IsHandleCreated)
                this.Invalidate(this.Region);
            base.OnResize(e);

        }

        /// <summary>
        /// Child controls are laid out in the base area shrunk by 1 pixel on the left and right and
        /// by 3 on the top and bottom, so its width drops by 2 and its height by 6.
        /// </summary>
        public override Rectangle DisplayRectangle {
            get {
                Rectangle R = base.DisplayRectangle;
                R.Inflate(-1, -3);
                return R;
            }

        }

        /// <summary>
        /// Sets the region as soon as the window exists, in addition to parent changes and resizes.
        /// </summary>
        protected override void CreateHandle () {
            base.CreateHandle();
            CreateRegion();
        }

        /// <summary>
        /// These structs mirror the Win32 layouts and are marshalled in sequential field order, so
        /// their fields and types must stay in this order.
        /// </summary>
        public struct NCCALCSIZE_PARAMS {
            public RECT rgrc0;
            public RECT rgrc1;
            public RECT rgrc2;
            public IntPtr lppos;
        }

        public struct WINDOWPOS {
            public IntPtr hwnd;
            public IntPtr hwndInsertAfter;
            public int x;
            public int y;
            public int cx;
            public int cy;
            public int flags;
        }

        public struct RECT {
            public int left;
            public int top;
            public int right;
            public int bottom;
        }

        protected override void WndProc (ref Message m) {

            // Handle NC Calc Size
            if (m.Msg == 131 && m.WParam != IntPtr.Zero) {

                // Message 131 is WM_NCCALCSIZE; with a nonzero WParam, LParam points to an
                // NCCALCSIZE_PARAMS block, which the base handler fills first.
                base.WndProc(ref m);

                // Get the paramaters into a structure we can work with
                NCCALCSIZE_PARAMS tNCCALCSIZE_PARAMS = new NCCALCSIZE_PARAMS();
                // The block is copied into the struct and then written back to the same address
                // without changes.
                tNCCALCSIZE_PARAMS = (NCCALCSIZE_PARAMS)m.GetLParam(tNCCALCSIZE_PARAMS.GetType());
                Marshal.StructureToPtr(tNCCALCSIZE_PARAMS, m.LParam, true);

            }
            else {

                base.WndProc(ref m);

            }

        }

    }
}
