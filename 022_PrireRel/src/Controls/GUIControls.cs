/*
 * Provides three WinForms controls: a tab control that draws its own rounded tab strip and adds
 * closing, drag reordering and keyboard-switch options; a text box that paints its own frame and
 * can veto typed characters through an event; and a date field made of that text box laid over a
 * date picker. The tab control's paint path fills the 23-pixel strip from the nearest
 * non-transparent parent, frames the page area, then draws each tab through DrawTabButton and
 * GetPath with pens, brushes and fonts from overridable factory methods. Every close route
 * (context menu, middle click) ends in RemoveTabs, which only acts while AllowCloseTabs is set and
 * raises TabRemoved for each page. Selection after a page is removed is repaired in
 * OnControlRemoved, using the page recorded by OnSelectedIndexChanged. The date field keeps its
 * typed text and the picker's value in step only on Enter and on closing the dropdown.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Drawing.Design;
using System.Runtime.InteropServices;
using System.Windows.Forms.VisualStyles;
using System.Diagnostics;
using System.ComponentModel;
using System.Collections;
using System.Reflection;

namespace PrireRel.Controls
{
    #region TAB CONTROL
    /// <summary>
    /// Tab control drawn entirely in OnPaint; the protected style factories can be overridden to
    /// restyle it without touching the drawing code.
    /// </summary>
    [ToolboxItem(true), DesignTimeVisible(true)]
    public class TabControl : System.Windows.Forms.TabControl
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        // GDI STUFF
        protected StringFormat SF;

        // CONTEXT MENU FOR CLOSE STUFF
        public MenuItem MenuItemClose;
        /// <summary>
        /// The three close items are created in the constructor but only put into ContextMenuMain
        /// while AllowCloseTabs is true.
        /// </summary>
        public MenuItem MenuItemCloseAllButThis;
        public MenuItem MenuItemCloseAll;
        public ContextMenu ContextMenuMain;
        // params for closing tabs and reordering
        private bool _AllowCloseTabs = false;
        private bool _AllowTabReordering = false;

        // generic type, use form of you choice tp put onto tabcontrol
        public System.Type TabPageType = typeof(TabPage);

        /// <summary>
        /// Order matters: InitializeComponent must create ContextMenuMain and hook the mouse
        /// handlers before AllowCloseTabs can be set.
        /// </summary>
        public TabControl()
        {

            // INITIALIZE COMPONENTS
            InitializeComponent();
            MenuItemClose = new MenuItem("&Close");
            MenuItemClose.DefaultItem = true;
            MenuItemCloseAllButThis = new MenuItem("Close &All But This");
            MenuItemCloseAll = new MenuItem("Cl&ose All");
            // All three items share one handler, which tells them apart by comparing the sender
            // with these fields.
            MenuItemClose.Click += new System.EventHandler(HandleMenuItemClicks);
            MenuItemCloseAll.Click += new System.EventHandler(HandleMenuItemClicks);
            MenuItemCloseAllButThis.Click += new System.EventHandler(HandleMenuItemClicks);
            SF = new StringFormat();
            // Showing the hotkey prefix makes each '&' in a tab text underline the next letter
            // instead of being drawn, which is why DrawTabButton measures the text with '&'
            // stripped.
            SF.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.Show;
            // DOUBLE BUFFER STUFF... IMPORTANT!!!
            SetStyle(ControlStyles.AllPaintingInWmPaint, true);
            SetStyle(ControlStyles.ResizeRedraw, true);
            // UserPaint with AllPaintingInWmPaint and Opaque means no background erase happens, so
            // OnPaint must cover every pixel itself: the strip, the page area and the tabs.
            SetStyle(ControlStyles.UserPaint, true);
            SetStyle(ControlStyles.Opaque, true);
            SetStyle(ControlStyles.DoubleBuffer, true);

            //
            // TRANSLATION
            //
            MenuItemClose.Text = "&Luk";
            MenuItemCloseAllButThis.Text = "Luk &Alle Undtagen Denne";
            MenuItemCloseAll.Text = "L&uk Alle";
        }


        /// <summary>
        /// Same colour as the selected tab fill, so pages recoloured in TabControl_ControlAdded
        /// blend into the selected tab.
        /// </summary>
        protected virtual System.Drawing.Color SelectedTabBackGroundColor
        {
            get
            {
                return Color.FromArgb(242, 248, 253);
            }
        }
        /// <summary>
        /// Each factory returns a new GDI object per call; callers own it and wrap it in using, so
        /// overrides must also return fresh objects.
        /// </summary>
        protected virtual SolidBrush GetTabButtonBackgroundBrushSelected()
        {
            return new SolidBrush(Color.FromArgb(242, 248, 253));
        }
        protected virtual Pen GetTabButtonFramePenSelected()
        {
            return new Pen(Color.FromArgb(55, 188, 254));
        }
        protected virtual Font GetTabButtonFontSelected()
        {
            return new Font("Verdana", 9, FontStyle.Bold);
        }
        protected virtual SolidBrush GetTabButtonFontBrushSelected()
        {
            return new SolidBrush(Color.FromArgb(243, 77, 0));
        }

        protected virtual SolidBrush GetTabButtonBackgroundBrush()
        {
            return new SolidBrush(Color.FromArgb(231, 243, 255));
        }
        protected virtual Pen GetTabButtonFramePen()
        {
            return new Pen(Color.FromArgb(55, 188, 254));
        }
        protected virtual Pen GetTabButtonShadowPen()
        {
            return new Pen(Color.FromArgb(154, 221, 255));
        }
        protected virtual Font GetTabButtonFont()
        {
            return new Font("Verdana", 8, FontStyle.Regular);
        }
        protected virtual SolidBrush GetTabButtonFontBrush()
        {
            return new SolidBrush(Color.FromArgb(85, 85, 85));
        }

        protected virtual Pen GetFramePen()
        {

            return new Pen(Color.FromArgb(55, 188, 254));
        }
        /// <summary>
        /// Draws one tab in the rectangle WinForms reports for it and returns X plus that tab's
        /// width; X itself is only a running total, the position comes from GetTabRect.
        /// </summary>
        protected virtual int DrawTabButton(System.Drawing.Graphics g, System.Windows.Forms.TabPage tp, int X, bool Selected)
        {
            Rectangle MyBounds;
            SizeF TextSize = new SizeF();
            if (Selected)
            {
                using (Font TabFontSelected = GetTabButtonFontSelected())
                {
                    // Measured without '&' because SF hides the prefix; for "&Data" the width of
                    // "Data" is used, so centring matches what is drawn.
                    TextSize = g.MeasureString(tp.Text.Replace("&", ""), TabFontSelected);
                }
            }
            else
            {
                using (Font TabFont = GetTabButtonFont())
                {
                    TextSize = g.MeasureString(tp.Text.Replace("&", ""), TabFont);
                }
            }
            MyBounds = GetTabRect(TabPages.IndexOf(tp));
            // A first tab that starts a few pixels in is stretched to the left edge, e.g. X=2,
            // Width=80 becomes X=0, Width=82.
            if (MyBounds.X < 10)
            {
                MyBounds.Width += MyBounds.X;
                MyBounds.X = 0;
                MyBounds.Width = MyBounds.Width;
            }
            // Tabs whose right edge is at or left of 2 are skipped, but their width is still added
            // to the returned total.
            if ((MyBounds.X + MyBounds.Width) > 2)
            {
                if (TabPages[0] != tp)
                {
                    // Every tab but the first moves one pixel left so its left frame line overlaps
                    // the neighbour's right one instead of doubling it.
                    MyBounds.X -= 1;
                }
                int SpaceBetweenTabs = 0;
                // Centring offset, e.g. a tab 80 wide with text 50 wide gives 15 pixels on each
                // side.
                float StringSpacingX = (MyBounds.Width - TextSize.Width - SpaceBetweenTabs) / 2;
                // DRAW TAB BUTTON
                if (Selected)
                {
                    // The selected tab uses the full tab height; unselected tabs below pass a
                    // height 2 less, which GetPath turns into a 2-pixel drop so the selected tab
                    // stands taller.
                    int TabHeight = MyBounds.Height;
                    using (Brush TabBackgroundSelectedBrush = GetTabButtonBackgroundBrushSelected())
                    {
                        // The fill path is built with ForFrame false so, for the selected tab, it
                        // extends one pixel lower and covers the page frame's top line under the
                        // tab.
                        g.FillPath(TabBackgroundSelectedBrush, GetPath(MyBounds, false, Selected, TabHeight, 6, SpaceBetweenTabs));
                    }
                    using (Pen TabFrameSelectedPen = GetTabButtonFramePenSelected())
                    {
                        g.DrawPath(TabFrameSelectedPen, GetPath(MyBounds, true, Selected, TabHeight, 6, SpaceBetweenTabs));
                    }
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                    using (Brush TabFontSelectedBrush = GetTabButtonFontBrushSelected())
                    {
                        using (Font TabFontSelected = GetTabButtonFontSelected())
                        {
                            // Text is drawn at a fixed y of 7 regardless of the tab height.
                            g.DrawString(tp.Text, TabFontSelected, TabFontSelectedBrush, MyBounds.X + System.Convert.ToInt32(StringSpacingX), 7, SF);
                        }
                    }
                }
                else
                {
                    int TabHeight = MyBounds.Height - 2;
                    using (Brush TabBackgroundBrush = GetTabButtonBackgroundBrush())
                    {
                        g.FillPath(TabBackgroundBrush, GetPath(MyBounds, false, Selected, TabHeight, 6, SpaceBetweenTabs));
                    }
                    using (Pen TabFramePen = GetTabButtonFramePen())
                    {
                        g.DrawPath(TabFramePen, GetPath(MyBounds, true, Selected, TabHeight, 6, SpaceBetweenTabs));
                    }
                    using (Pen TabShadowPen = GetTabButtonShadowPen())
                    {
                        // A lighter line across y=5 inside the top of each unselected tab.
                        g.DrawLine(TabShadowPen, (MyBounds.X + 2), 5, (MyBounds.X + MyBounds.Width - 2), 5);
                    }
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                    using (Brush TabFontBrush = GetTabButtonFontBrush())
                    {
                        using (Font TabFont = GetTabButtonFont())
                        {
                            g.DrawString(tp.Text, TabFont, TabFontBrush, MyBounds.X + System.Convert.ToInt32(StringSpacingX), 7, SF);
                        }
                    }
                }
            }
            // Returns the running total of drawn widths; OnPaint feeds it back in as X for the
            // next tab.
            return X += MyBounds.Width;
        }

        /// <summary>
        /// Builds the tab outline from the bottom-left corner, up the left edge, around two rounded
        /// top corners of RoundFactor size and down the right edge; Height below R.Height lowers
        /// the top while the bottom stays put.
        /// </summary>
        protected System.Drawing.Drawing2D.GraphicsPath GetPath(System.Drawing.Rectangle R, bool ForFrame, bool Selected, int Height, int RoundFactor, int SpaceBetweenTabs)
        {
            System.Drawing.Drawing2D.GraphicsPath p = new System.Drawing.Drawing2D.GraphicsPath();
            // Vertical drop, e.g. R.Height 20 and Height 18 give 2; R.Y moves down 2, and the
            // edges end at R.Y + R.Height - TmpSpacer, which is the unshifted bottom.
            System.Single TmpSpacer = R.Height - Height;
            R.Y += System.Convert.ToInt32(TmpSpacer);
            // One pixel narrower so the right edge is drawn inside the rectangle rather than on
            // the next tab's first pixel.
            R.Width -= 1;
            //corners
            Rectangle TmpRect = new Rectangle(R.X, R.Y, RoundFactor, RoundFactor);
            if (Selected && !ForFrame)
            {
                // Only the selected fill grows one pixel downward, so it paints over the frame
                // line under the selected tab.
                R.Height += 1;
            }
            p.AddLine(R.X, R.Y + R.Height - TmpSpacer, R.X, R.Y + (TmpRect.Height / 2));
            p.AddArc(TmpRect, 180, 90);
            p.AddLine(R.X + TmpRect.Width, R.Y, R.X + R.Width - TmpRect.Width, R.Y);
            TmpRect.X += R.Width - TmpRect.Width;
            p.AddArc(TmpRect, 270, 90);
            // The right edge ends at the same bottom y as the left edge starts, keeping the
            // outline symmetric.
            p.AddLine(TmpRect.X + TmpRect.Width, TmpRect.Y + (TmpRect.Height / 2), TmpRect.X + TmpRect.Width, R.Y + R.Height - TmpSpacer);
            // Unselected tabs are closed, adding a bottom line; the selected tab is left open at
            // the bottom so it merges into the page area.
            if (!Selected)
            {
                p.CloseFigure();
            }
            return p;
        }

        /// <summary>
        /// Alt plus a letter selects the first page whose text marks that letter with '&amp;',
        /// before the base class sees the key.
        /// </summary>
        protected override bool ProcessMnemonic(char charCode)
        {
            foreach (TabPage p in TabPages)
            {
                if (Control.IsMnemonic(charCode, p.Text))
                {
                    SelectedTab = p;
                    return true;
                }
            }
            return base.ProcessMnemonic(charCode);
        }
        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
        {
            // PAINT CONTROL
            try
            {
                System.Drawing.Graphics G = e.Graphics;
                //get the real parent ignoring transparent controls
                System.Windows.Forms.Control RealParent = Parent;
                // Walks up past transparent parents until one whose type name contains "form" (in
                // any case), so the strip shows the colour or image actually visible behind the
                // control.
                while (RealParent.BackColor.Equals(System.Drawing.Color.Transparent) && !((RealParent.GetType().Name.ToLower().IndexOf("form") > -1)))
                {
                    RealParent = RealParent.Parent;
                }

                if (RealParent.BackgroundImage == null)
                {
                    using (System.Drawing.SolidBrush BackgroundBrush = new System.Drawing.SolidBrush(RealParent.BackColor))
                    {
                        // Only the top 23 pixels (the tab strip) take the parent background; the
                        // rest is the page area below.
                        G.FillRectangle(BackgroundBrush, new System.Drawing.Rectangle(0, 0, Width, 23));
                    }
                }
                else
                {

                    // A parent background image is tiled from the strip's own origin.
                    using (System.Drawing.TextureBrush BackgroundBrush = new System.Drawing.TextureBrush(RealParent.BackgroundImage))
                    {

                        G.FillRectangle(BackgroundBrush, new System.Drawing.Rectangle(0, 0, Width, 23));
                    }

                }

                // Page area below the strip, filled with the selected page's colour so no
                // unpainted gap shows in this Opaque control.
                Rectangle TabControlArea = new Rectangle(0, 23, Width, Height - 23);
                if (SelectedTab != null)
                {
                    using (System.Drawing.SolidBrush TabBackgroundBrush = new System.Drawing.SolidBrush(SelectedTab.BackColor))
                    {

                        G.FillRectangle(TabBackgroundBrush, TabControlArea);
                    }
                }
                // DrawRectangle draws one pixel past width and height, so both are reduced to keep
                // the frame's right and bottom lines inside the control.
                TabControlArea.Width -= 1;
                TabControlArea.Height -= 1;
                using (System.Drawing.Pen TabControlPen = GetFramePen())
                {
                    G.DrawRectangle(TabControlPen, TabControlArea);
                }
                int X = 0;

                // Tabs are drawn in collection order so each later tab's left edge overlaps the
                // previous one's right edge.
                foreach (TabPage TabItem in TabPages)
                {
                    if (TabItem == SelectedTab)
                    {
                        X = DrawTabButton(G, TabItem, X, true);
                    }
                    else
                    {
                        X = DrawTabButton(G, TabItem, X, false);
                    }
                }
                SetBounds(Left, Top, Width, Height);
            }
            catch (Exception ex)
            {
                ;
            }
        }
        protected override void WndProc(ref Message m)
        {
            try
            {
                // For message 0x4E only the 23-pixel tab strip is invalidated and repainted; every
                // message still reaches the base procedure afterwards.
                if (m.Msg == 0x4E)
                {
                    Invalidate(new Rectangle(0, 0, Width, 23));
                }
            }
            catch (Exception error)
            {
                log.Warn("hmmm, error in tabcontrol's wndproc", error);
            }
            base.WndProc(ref m);

        }

        private void InitializeComponent()
        {
            ContextMenuMain = new ContextMenu();

            this.ControlAdded += new ControlEventHandler(TabControl_ControlAdded);
            this.MouseDown += new MouseEventHandler(TabControl_MouseDown);
            this.MouseUp += new MouseEventHandler(TabControl_MouseUp);

        }

        /// <summary>
        /// Only pages of exactly type TabPage are recoloured, not subclasses, and not while running
        /// inside the designer process.
        /// </summary>
        private void TabControl_ControlAdded(object sender, System.Windows.Forms.ControlEventArgs e)
        {
            // CHANGE COLOR OF THE TAB TO MATCH THE TAB BACKGROUND

            if (!DesignMode)
            {
                if (e.Control.GetType() == typeof(TabPage))
                {
                    TabPage TP = (TabPage)e.Control;
                    TP.BackColor = SelectedTabBackGroundColor;
                }
            }

        }
        public bool DesignMode
        {
            get
            {
                // True when the hosting process is named "devenv", as used by
                // TabControl_ControlAdded.
                return Process.GetCurrentProcess().ProcessName == "devenv";
            }
        }

        protected override void OnCreateControl()
        {
            // NO MULTY LINED TABS
            this.Multiline = false;
        }

        /// <summary>
        /// Mono resizes the pages to the scaled control, which moves their anchored controls, and
        /// then scales those controls once more; with the pages' layout held the scale is applied once.
        /// </summary>
        protected override void ScaleCore(float dx, float dy)
        {
            // Page layout is held during the base scaling and resumed, which performs any deferred
            // layout, once the scale is done.
            foreach (TabPage page in TabPages) page.SuspendLayout();
            base.ScaleCore(dx, dy);
            foreach (TabPage page in TabPages) page.ResumeLayout();
        }

        /// <summary>
        /// Raised once per page by RemoveTabs, after that page has been taken out of TabPages.
        /// </summary>
        public event TabRemovedEventHandler TabRemoved;

        public delegate void TabRemovedEventHandler(TabPage Page);


        /// <summary>
        /// Gets or sets whether tabs should be closable or not
        /// </summary>
        public bool AllowCloseTabs
        {
            get { return _AllowCloseTabs; }
            // Setting true inserts each item at index 0 in reverse order so the menu reads Close,
            // Close All But This, Close All; MenuItemClose's presence guards against adding or
            // removing the set twice.
            set
            {
                _AllowCloseTabs = value;
                if (value == true)
                {
                    if (ContextMenuMain.MenuItems.Contains(MenuItemClose) == false)
                    {
                        ContextMenuMain.MenuItems.Add(0, MenuItemCloseAll);
                        ContextMenuMain.MenuItems.Add(0, MenuItemCloseAllButThis);
                        ContextMenuMain.MenuItems.Add(0, MenuItemClose);
                    }
                }
                else
                {
                    if (ContextMenuMain.MenuItems.Contains(MenuItemClose) == true)
                    {
                        ContextMenuMain.MenuItems.Remove(MenuItemCloseAll);
                        ContextMenuMain.MenuItems.Remove(MenuItemCloseAllButThis);
                        ContextMenuMain.MenuItems.Remove(MenuItemClose);
                    }
                }
            }
        }

        /// <summary>
        /// Gets or sets whether tabs can be reordered
        /// </summary>
        public bool AllowTabReordering
        {
            get { return _AllowTabReordering; }
            set { _AllowTabReordering = value; }
        }

        /// <summary>
        /// While dragging a page over another tab, the two pages swap places and the dragged page
        /// is selected, so the tab follows the cursor across the strip.
        /// </summary>
        protected override void OnDragOver(DragEventArgs e)
        {
            base.OnDragOver(e);

            if (AllowTabReordering == false)
                return;

            // make a point of the drag
            Point p = new Point(e.X, e.Y);
            // Drag coordinates arrive in screen space; GetTabRect works in client space.
            p = this.PointToClient(p);

            // get the tabpage underneath the point
            TabPage hover = GetTabPageByTab(p);

            if (hover != null)
            {
                // is the data we are dragging compatible with this tabcontrol?
                if (e.Data.GetDataPresent(TabPageType))
                {
                    // it is, so indicate a move action for the mouse cursor
                    e.Effect = DragDropEffects.Move;

                    //get the control being dragged
                    TabPage dragPage = (TabPage)e.Data.GetData(TabPageType);

                    // get the index of the tabpage being dragged
                    int indexOfDraggedPage = FindIndex(dragPage);
                    // A page of the right type that does not belong to this control cannot be
                    // reordered here, so the drop is refused.
                    if (indexOfDraggedPage < 0)
                    {
                        e.Effect = DragDropEffects.None;
                        return;
                    }

                    // get the index of the control we are hovering over
                    int indexOfHover = FindIndex(hover);

                    //temp store the dragged page
                    TabPage temp = TabPages[indexOfDraggedPage];

                    //temp store the page being hovered over
                    TabPage hoverPage = TabPages[indexOfHover];

                    //swap out the control at the dest index with the one being dragged
                    TabPages[indexOfHover] = temp;

                    // reinsert the hovered page at the old index
                    TabPages[indexOfDraggedPage] = hoverPage;

                    //select the tabpage being dragged
                    SelectedTab = temp;
                }
            }
            else
            {
                // Over the page area or an empty part of the strip the drop is refused.
                e.Effect = DragDropEffects.None;
            }
        }

        /// <summary>
        /// Returns the first page whose tab rectangle contains the client point, or null when the
        /// point is not on any tab.
        /// </summary>
        private TabPage GetTabPageByTab(Point pt)
        {
            for (int i = 0; i <= TabPages.Count - 1; i++)
            {
                if (GetTabRect(i).Contains(pt))
                {
                    return TabPages[i];
                }
            }
            return null;
        }

        /// <summary>
        /// Index by reference equality, or -1 when the page is not in this control.
        /// </summary>
        private int FindIndex(TabPage page)
        {
            for (int i = 0; i <= TabPages.Count - 1; i++)
            {
                if (TabPages[i] == page)
                {
                    return i;
                }
            }


            return -1; // COUDNT FIND INDEX!!
        }

        /// <summary>
        /// Removes the list of tab pages specified
        /// </summary>
        /// <param name="TabPages">List of pages to remove</param>
        public virtual void RemoveTabs(ArrayList TabPages)
        {
            // With closing disabled the call does nothing and no TabRemoved events are raised.
            if (AllowCloseTabs)
            {
                // The parameter hides the TabPages property, so the control's own collection is
                // reached through this.TabPages.
                this.SuspendLayout();
                foreach (TabPage t in TabPages)
                {
                    // remove the tab page.
                    this.TabPages.Remove(t);

                    // raise the event for anyone listening
                    if (TabRemoved != null)
                        TabRemoved(t);
                }
                this.ResumeLayout();
            }
        }

        /// <summary>
        /// Every branch builds a separate list because RemoveTabs changes TabPages while walking
        /// its argument.
        /// </summary>
        private void HandleMenuItemClicks(object sender, System.EventArgs e)
        {
            // handles item clicking from the context menu
            if ((MenuItem)sender == MenuItemClose)
            {
                ArrayList list = new ArrayList();
                list.Add(SelectedTab);
                RemoveTabs(list);

            }
            else if ((MenuItem)sender == MenuItemCloseAll)
            {
                // A copy of the pages, so removing from the control does not alter the list being
                // walked.
                RemoveTabs(new ArrayList(TabPages));
            }
            else if ((MenuItem)sender == MenuItemCloseAllButThis)
            {
                ArrayList list = new ArrayList();
                foreach (TabPage p in TabPages)
                {
                    list.Add(p);
                }
                // Everything except the selected page; with no page selected nothing is taken out
                // of the list.
                list.Remove(SelectedTab);
                RemoveTabs(list);
            }
        }

        private void TabControl_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            // Middle click closes the tab under the cursor, still subject to AllowCloseTabs.
            if (e.Button == System.Windows.Forms.MouseButtons.Middle)
            {
                Point p = new Point(e.X, e.Y);
                TabPage tab = GetTabPageByTab(p);
                if (tab != null)
                    RemoveTabs(new ArrayList { tab });
            }
            else if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                Point p = new Point(e.X, e.Y);
                // Right click selects the tab under the cursor so the context menu acts on it.
                SelectedTab = GetTabPageByTab(p);
            }
            else if (e.Button == System.Windows.Forms.MouseButtons.Left)
            {
                // Left click starts dragging whichever page is selected at this moment.
                TabPage dragTab = SelectedTab;
                if (dragTab != null)
                {
                    // to do the drag drop, we need allowdrop to be true.  If we didnt want to reorder tabs with drag drop, this would not be needed.
                    if (AllowTabReordering)
                    {
                        // AllowDrop must be on for OnDragOver to run; DoDragDrop blocks until the
                        // drag ends, and passes the page so its type is the data format OnDragOver
                        // checks against TabPageType.
                        AllowDrop = true;
                        DoDragDrop(dragTab, DragDropEffects.All);
                    }
                }
            }
        }
        private void TabControl_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
        {
            if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                // The menu is offered only when some page is selected, since each close item works
                // from SelectedTab.
                if (SelectedTab != null)
                {
                    // The menu is attached only while it is shown and detached right after.
                    ContextMenu = ContextMenuMain;
                    ContextMenuMain.Show(this, new Point(e.X, e.Y));
                    ContextMenu = null;
                }
            }
        }

        //
        // With the code below it's possible to specicfy wether
        // it's possible to switch between tabpages via keyboard, shortcukt or system wide (default)
        //
        private bool switchPageViaKeyboard = true;
        public bool SwitchPageViaKeyboard
        {
            get
            {
                return switchPageViaKeyboard;
            }
            set
            {
                switchPageViaKeyboard = value;
            }
        }

        /// <summary>
        /// With keyboard switching off, Ctrl+PageDown, Ctrl+PageUp and Ctrl+Tab are swallowed
        /// before the base class can change page; Ctrl+Shift+Tab has Shift in Modifiers as well, so
        /// it is not matched and still reaches the base.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs ke)
        {
            if (!SwitchPageViaKeyboard)
            {
                if (ke.Modifiers == Keys.Control)
                {
                    if (
                      (ke.KeyCode == Keys.Next) ||
                      (ke.KeyCode == Keys.Prior) ||
                      (ke.KeyCode == Keys.Tab)
                      )
                    {
                        return;
                    }
                }
            }
            base.OnKeyDown(ke);
        }

        // The page in front, kept for OnControlRemoved: under Mono a removed page has already left
        // TabPages there, so it can no longer be told whether it was the selected one.
        private TabPage frontPage;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            // Recorded before base raises SelectedIndexChanged, so handlers and OnControlRemoved
            // see the new front page.
            frontPage = SelectedTab;
            base.OnSelectedIndexChanged(e);
        }

        protected override void OnControlRemoved(ControlEventArgs e)
        {
            base.OnControlRemoved(e);

            // When the selected page is removed, select the page before it. If it was the first
            // page, no new selection is made here. Under Mono the page has already left TabPages
            // here while SelectedIndex still holds its old index (and the next page's tab shows
            // selected with its page hidden), so the page before is the one at that index less one.
            // Mono itself selects the page before a removed last page, and leaves the page that is
            // now first hidden after a removed first page, so that page is shown here.
            if (e.Control is TabPage && e.Control == frontPage && !TabPages.Contains((TabPage)e.Control))
            {
                // Example with pages A, B, C and B selected: after B goes, Count is 2 and
                // SelectedIndex still 1, so index 0 (A) is selected; if C was selected,
                // SelectedIndex 2 is not below Count 2 and nothing is done here.
                if (SelectedIndex > 0 && SelectedIndex < TabPages.Count)
                {
                    SelectedIndex = SelectedIndex - 1;
                    Focus();
                }
                else if (SelectedIndex == 0 && TabPages.Count > 0)
                {
                    // The new first page is shown and the change is raised by hand, which also
                    // updates frontPage through the override above.
                    SelectedTab.Show();
                    OnSelectedIndexChanged(EventArgs.Empty);
                }
            }
            else if (typeof(TabPage).IsAssignableFrom(e.Control.GetType()))
            {
                // This branch covers removal reported while the page is still in TabPages: if it
                // is the selected page and not the first, the page before it is selected.
                if (SelectedIndex < TabPages.Count && ((TabPage)e.Control) == SelectedTab)
                {
                    TabPage TabToSelectRightAfterRemove = null;
                    if (TabPages.IndexOf(((TabPage)e.Control)) > 0)
                    {
                        TabToSelectRightAfterRemove = TabPages[TabPages.IndexOf(((TabPage)e.Control)) - 1];
                    }
                    if (TabToSelectRightAfterRemove != null
                      && TabPages.Contains(TabToSelectRightAfterRemove))
                    {
                        SelectedTab = TabToSelectRightAfterRemove;
                        Focus();
                    }
                }
            }
        }
    }// End TabControl

    #endregion

    #region TEXTBOX
    /// <summary>
    /// Text box with a painted two-line frame, a cached font and a per-keypress validation event.
    /// </summary>
    [ToolboxItem(true), DesignTimeVisible(true)]
    public class TextBox : System.Windows.Forms.TextBox
    {
        public void ScrollToBottom()
        {
            // Sends WM_VSCROLL with SB_BOTTOM, scrolling the view to the last line without moving
            // the caret.
            SendMessage(this.Handle, WM_VSCROLL, SB_BOTTOM, 0);
        }

        [DllImport("user32.dll", EntryPoint = "SendMessage")]
        private static extern IntPtr SendMessage(IntPtr window, int message, int wparam, int lparam);

        private const int WM_VSCROLL = 0x0115;
        private const int SB_BOTTOM = 7;

        private Font internalBaseFont;

        public TextBox()
        {

            // The font is created once and cached in internalBaseFont, which Dispose releases.
            Font = CreateFontInternal();
            ForeColor = Color.FromArgb(0, 0, 0);
        }

        protected virtual Font CreateFont()
        {

            return new Font("Verdana", 8, FontStyle.Regular);
        }
        private Font CreateFontInternal()
        {

            // The first call creates the font through the overridable CreateFont; later calls
            // return the same instance.
            return internalBaseFont ?? (internalBaseFont = CreateFont());
        }

        protected virtual Pen CreateFramePen()
        {
            return new Pen(Color.FromArgb(55, 188, 254));
        }

        protected virtual Pen CreateBackgroundPen()
        {

            return new Pen(Color.FromArgb(255, 255, 255));
        }

        protected override void WndProc(ref Message m)
        {
            // For message 0x85 the base paints first, then the frame is drawn on top in window
            // coordinates, so it covers the border area.
            if (m.Msg == 0X85)
            {
                base.WndProc(ref m);

                // Get the device context of this textbox. Where user32 lacks GetWindowDC (Mono)
                // the frame is left as the base painted it.
                IntPtr dc;
                try { dc = PlatformInvokeUSER32.GetWindowDC(m.HWnd.ToInt32()); }
                catch (EntryPointNotFoundException) { return; }

                // The Graphics is disposed before ReleaseDC runs, so the device context is no
                // longer in use when released.
                using (Graphics g = Graphics.FromHdc(dc))
                {
                    using (Pen BackgroundPen = CreateBackgroundPen())
                    {
                        using (Pen FramePen = CreateFramePen())
                        {
                            // Paint a border/frame around the textbox
                            g.DrawRectangle(FramePen, new Rectangle(0, 0, Width - 1, Height - 1));
                            // Paint a second border inside the frame - White
                            g.DrawRectangle(BackgroundPen, new Rectangle(1, 1, Width - 3, Height - 3));
                        }
                    }
                }

                PlatformInvokeUSER32.ReleaseDC(m.HWnd, dc);
                // A zero result marks the message as handled.
                m.Result = IntPtr.Zero;
            }
            else
            {
                base.WndProc(ref m);
            }
        }

        [DefaultValue(typeof(Color), "&H555555")]
        public override Color ForeColor
        {
            get
            {
                return base.ForeColor;
            }
            set
            {
                base.ForeColor = value;
            }
        }

        protected override void Dispose(bool disposing)
        {
            try
            {
                if (internalBaseFont != null)
                {
                    internalBaseFont.Dispose();
                }
            }
            catch (Exception ex)
            {
                ;
            }
            base.Dispose(disposing);
        }

        public event EventHandler<ValidateInputEventArgs> ValidateInput;	// event to validate textboxinput

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);

            // Backspace (char 8) is never sent for validation, so deleting always works even when
            // a handler would reject it.
            if (e.KeyChar.Equals((char)8))
            { // Backspace was pressed
            }
            else if (ValidateInput != null)
            {
                // Text is the content before this key is applied; a handler must combine it with
                // the key to judge the result.
                var args = new ValidateInputEventArgs(Text, e.KeyChar);
                OnValidateInput(args);

                if (!args.IsValid)
                {
                    // Marking the key handled stops the character from being inserted.
                    e.Handled = true;
                }
            }
        }

        protected virtual void OnValidateInput(ValidateInputEventArgs e)
        {
            ValidateInput?.Invoke(this, e);
        }
    } // End TextBox
    #endregion

    /// <summary>
    /// Date field: the text box fills the control and sits in front of a date picker used only for
    /// its dropdown calendar.
    /// </summary>
    [ToolboxItem(true), DesignTimeVisible(true)]
    public class TextBoxDatePicker : System.Windows.Forms.UserControl
    {
        private DateTimePicker DTP;
        protected TextBox TB;

        /// <summary>
        /// The setter writes the date as two-digit day, month and year; text typed into TB is not
        /// parsed back into this value.
        /// </summary>
        public DateTime? DateValue
        {
            get
            {
                return _DateValue;
            }
            set
            {
                _DateValue = value;
                if (value.HasValue)
                {
                    TB.Text = value.Value.ToString("dd-MM-yy");
                }
                else
                {
                    TB.Text = "";
                }
            }
        }
        private DateTime? _DateValue = null;
        /// <summary>
        /// Set by any picker value change and read on CloseUp, so the text is overwritten only when
        /// the value actually changed.
        /// </summary>
        private bool userselectednewdate = false;

        public TextBoxDatePicker()
        {
            Text = "";
            DTP = new DateTimePicker();
            this.Controls.Add(DTP);
            this.Controls.Add(TB);
            SetupMode();
            TB = new TextBox();
            this.Controls.Add(TB);
            // In front and docked to fill, the text box covers the picker, whose dropdown is
            // opened from the Enter handler.
            TB.BringToFront();
            TB.Dock = DockStyle.Fill;
            TB.KeyDown += new System.Windows.Forms.KeyEventHandler(TextBoxDatePicker_KeyDown);
            DTP.ValueChanged += new System.EventHandler(DTP_ValueChanged);
            DTP.CloseUp += new System.EventHandler(DTP_CloseUp);
            TB.TextChanged += new System.EventHandler(TB_TextChanged);
            Load += new System.EventHandler(TextBoxDatePicker_Load);
        }

        private void DTP_ValueChanged(object sender, System.EventArgs e)
        {
            userselectednewdate = true;

        }

        /// <summary>
        /// After the calendar closes, a changed date is copied into the text in the same format as
        /// DateValue, and focus goes back to the text box.
        /// </summary>
        private void DTP_CloseUp(object sender, System.EventArgs e)
        {

            if (userselectednewdate == true)
            {
                TB.Text = DTP.Value.ToString("dd-MM-yy");
                userselectednewdate = false;
            }
            TB.Select();
            TB.Focus();
        }

        private void TB_TextChanged(object sender, System.EventArgs e)
        {
        }

        private void TextBoxDatePicker_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            // Enter moves focus to the picker, loads the typed date into it when the text parses,
            // and opens its dropdown.
            if (e.KeyCode == System.Windows.Forms.Keys.Enter)
            {
                DTP.Focus();
                try
                {
                    // Parsed with the current culture; unparseable text leaves the picker's value
                    // unchanged.
                    DateTime ndate = DateTime.Parse(TB.Text);
                    DTP.Value = ndate;
                }
                catch (Exception ex)
                {
                }
                // Setting DTP.Value just above raises ValueChanged and sets the flag; clearing it
                // stops CloseUp from rewriting the typed text unless the user picks another date.
                userselectednewdate = false;
                // F4 is sent to the focused picker, which opens its calendar.
                SendKeys.Send("{F4}");
            }
        }

        public virtual void SetupMode()
        {
            TB = new TextBox();
        }



        private void TextBoxDatePicker_Load(object sender, System.EventArgs e)
        {
            // Width fits the date pattern "00-00-00" in the current font plus 10 pixels, applied
            // to the control and both children.
            int w = System.Convert.ToInt32(CreateGraphics().MeasureString("00-00-00", Font).Width + 10);
            Width = w;
            TB.Width = w;
            DTP.Width = w;
        }

        protected override void Dispose(bool disposing)
        {
            // Both children are disposed before the base, even when disposing is false.
            DTP.Dispose();
            TB.Dispose();
            base.Dispose(disposing);
        }
    }
}
