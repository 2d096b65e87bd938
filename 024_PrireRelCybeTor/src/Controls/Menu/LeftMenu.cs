/*
 * A fixed-width vertical menu: a painted title strip with four stacked panels below it, one for
 * each ItemType section, each holding TSMenuItem buttons. AddMenuItem builds or accepts an item
 * and puts it in the panel that matches its MenuType, either appended or pushed to the top. It
 * then calls AdjustSize, which restacks the panels under the title and sets the control's height
 * to their total. Items added with a name send their clicks through button_Click to ButtonClick,
 * and SetItemStateByName later finds them by that name.
 */
using System;

namespace PrireRel.CybeTor.Controls.Menu
{
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Drawing;

    /// <summary>
    /// Summary description for LeftMenu.
    /// </summary>
    public class LeftMenu : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Drawn centred in the title strip by panelTitle_Paint; setting it does not invalidate, so
        /// a change shows on the next repaint.
        /// </summary>
        private string m_title;
        
        private Panel panelTop;
        private Panel panelMiddle;
        private Panel panelBottom;
        private Panel panelTitle;
        private Panel panelFourth;

        public string Title
        {
            get { return m_title; }
            set { m_title = value; }
        }

        /// <summary>
        /// Raised by button_Click for items added with the name-taking AddMenuItem overload; sender
        /// is the clicked TSMenuItem.
        /// </summary>
        public event EventHandler ButtonClick;

        public LeftMenu()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            this.Width = 128;
            // Set title panel values
            this.panelTitle.Top = 0;
            this.panelTitle.Left = 0;
            this.panelTitle.Width = this.Width;
            this.panelTitle.Height = 21;

            // Set menu panels values
            this.panelTop.Width = this.Width;
            this.panelMiddle.Width = this.Width;
            this.panelBottom.Width = this.Width;
            this.panelFourth.Width = this.Width;

            // Chained assignment sets Height to 0 and then Left to 0, so each section starts empty
            // at the left edge and grows only as items are added.
            this.panelTop.Left = this.panelTop.Height = 0;
            this.panelMiddle.Left = this.panelMiddle.Height = 0;
            this.panelBottom.Left = this.panelBottom.Height = 0;
            this.panelFourth.Left = this.panelFourth.Height = 0;

            this.TabStop = false;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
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

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.panelTop = new System.Windows.Forms.Panel();
            this.panelMiddle = new System.Windows.Forms.Panel();
            this.panelBottom = new System.Windows.Forms.Panel();
            this.panelTitle = new System.Windows.Forms.Panel();
            this.panelFourth = new System.Windows.Forms.Panel();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.Transparent;
            this.panelTop.Location = new System.Drawing.Point(0, 72);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(212, 50);
            this.panelTop.TabIndex = 0;
            // 
            // panelMiddle
            // 
            this.panelMiddle.BackColor = System.Drawing.Color.Transparent;
            this.panelMiddle.Location = new System.Drawing.Point(0, 128);
            this.panelMiddle.Name = "panelMiddle";
            this.panelMiddle.Size = new System.Drawing.Size(212, 144);
            this.panelMiddle.TabIndex = 1;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.Transparent;
            this.panelBottom.Location = new System.Drawing.Point(4, 288);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(212, 116);
            this.panelBottom.TabIndex = 2;
            // 
            // panelTitle
            // 
            this.panelTitle.BackColor = System.Drawing.Color.Transparent;
            this.panelTitle.Location = new System.Drawing.Point(4, 20);
            this.panelTitle.Name = "panelTitle";
            this.panelTitle.Size = new System.Drawing.Size(104, 32);
            this.panelTitle.TabIndex = 3;
            this.panelTitle.Paint += new System.Windows.Forms.PaintEventHandler(this.panelTitle_Paint);
            // 
            // panelFourth
            // 
            this.panelFourth.BackColor = System.Drawing.Color.Transparent;
            this.panelFourth.Location = new System.Drawing.Point(12, 420);
            this.panelFourth.Name = "panelFourth";
            this.panelFourth.Size = new System.Drawing.Size(204, 72);
            this.panelFourth.TabIndex = 4;
            // 
            // LeftMenu
            // 
            this.Controls.Add(this.panelFourth);
            this.Controls.Add(this.panelTitle);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelMiddle);
            this.Controls.Add(this.panelTop);
            this.Name = "LeftMenu";
            this.Size = new System.Drawing.Size(113, 480);
            this.Resize += new System.EventHandler(this.LeftMenu_Resize);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.LeftMenu_Paint);
            this.ResumeLayout(false);

        }
        #endregion

        public TSMenuItem AddMenuItem(string caption, ItemType type, PrireRel.CybeTor.Framework.enumCommandState state, System.EventHandler handler)
        {
            TSMenuItem mi = new TSMenuItem(caption, handler, state, type);
            return this.AddMenuItem(mi);
        }

        public TSMenuItem AddMenuItem(string caption, ItemType type, PrireRel.CybeTor.Framework.enumCommandState state, string name)
        {
            // Every named item's click goes to button_Click, so the owner handles them all through
            // the single ButtonClick event; the name lets SetItemStateByName find the item later.
            TSMenuItem mi = AddMenuItem(caption, type, state, new EventHandler(button_Click));
            mi.Name = name;
            return mi;
        }

        public TSMenuItem AddMenuItem(TSMenuItem mi)
        {
            return AddMenuItem(mi, false);
        }
        public TSMenuItem AddMenuItem(TSMenuItem mi, bool onTop)
        {
            // An item whose MenuType matches none of the four cases is placed in no panel, yet the
            // size is still adjusted and the item returned.
            switch (mi.MenuType)
            {
                case ItemType.TopMenu:
                    this.AddMenuItem(mi, this.panelTop, onTop);
                    break;
                case ItemType.MidMenu:
                    this.AddMenuItem(mi, this.panelMiddle, onTop);
                    break;
                case ItemType.BottomMenu:
                    this.AddMenuItem(mi, this.panelBottom, onTop);
                    break;
                case ItemType.FourthMenuType:
                    this.AddMenuItem(mi, this.panelFourth, onTop);
                    break;
            }
            this.AdjustSize();
            return mi;
        }

        public void AdjustSize()
        {
            // Each panel's top is the previous panel's bottom, so an empty zero-height section
            // takes no space. Example: a title of height 21 and a top section of 57 put the middle
            // section at 21+57=78.
            this.panelTop.Top = this.panelTitle.Bottom;
            this.panelMiddle.Top = this.panelTop.Bottom;
            this.panelBottom.Top = this.panelMiddle.Bottom;
            this.panelFourth.Top = this.panelBottom.Bottom;

            // A changed Height raises Resize, which re-enters this method through LeftMenu_Resize;
            // that pass recomputes the same positions and total.
            this.Height = this.panelTitle.Height + this.panelTop.Height + this.panelMiddle.Height + this.panelBottom.Height + this.panelFourth.Height;
        }

        public void SetItemStateByName(string name, PrireRel.CybeTor.Framework.enumCommandState state)
        {
            TSMenuItem mi = this.GetItemByName(name);
            // Names are compared with ==, so matching is case-sensitive; an unknown name throws
            // instead of being ignored.
            if (mi == null)
                throw new ArgumentException("Name does not exist", "name");
            mi.State = state;
        }

        //Private Methods

        private void panelTitle_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            // Rounded top corners: two 8x8 circles fill the corners, one rectangle covers
            // everything below y=4, and a second covers the top 4 pixels between the circles.
            System.Drawing.Brush b = new SolidBrush(Color.FromArgb(9, 49, 93));
            e.Graphics.FillEllipse(b, 0, 0, 8, 8);
            e.Graphics.FillEllipse(b, this.panelTitle.Width - 8, 0, 8, 8);
            e.Graphics.FillRectangle(b, 0, 4, this.panelTitle.Width, this.panelTitle.Height - 4);
            e.Graphics.FillRectangle(b, 4, 0, this.panelTitle.Width - 8, 4);
            b.Dispose();
            System.Drawing.Font f = new Font("Verdana", 10, FontStyle.Bold);
            b = new SolidBrush(Color.White);

            // Centres the text: in a 128-pixel strip, text 60 pixels wide starts at x=34.
            SizeF sz = e.Graphics.MeasureString(Title, f);
            e.Graphics.DrawString(m_title, f, b, (this.panelTitle.Width - sz.Width) / 2, 4);
            b.Dispose();
        }

        private void LeftMenu_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            System.Drawing.Brush b = new SolidBrush(CLR_BCK_MENU);
            // Fills the menu background from the bottom of the title strip down, inset 2 pixels on
            // the left.
            e.Graphics.FillRectangle(b, 2, this.panelTitle.Bottom, this.Width - 3, this.Height - 3);
            b.Dispose();
        }

        private static Color CLR_BCK_MENU = Color.FromArgb(141, 173, 208);

        private void button_Click(object sender, System.EventArgs e)
        {
            if (this.ButtonClick != null)
                this.ButtonClick(sender, e);
        }
        
        private TSMenuItem GetItemByName(string name, Panel p)
        {
            // Every child is cast to TSMenuItem, so the panels must hold only menu items or the
            // cast throws.
            for (int i = 0; i < p.Controls.Count; i++)
            {
                TSMenuItem mi = (TSMenuItem)p.Controls[i];
                if (mi.Name == name)
                    return mi;
            }
            return null;
        }

        private TSMenuItem GetItemByName(string name)
        {
            // Sections are searched top to bottom and the first match is returned, so with
            // duplicate names the item in the higher section wins.
            TSMenuItem mi = null;
            mi = this.GetItemByName(name, this.panelTop);
            if (mi == null)
                mi = this.GetItemByName(name, this.panelMiddle);
            if (mi == null)
                mi = this.GetItemByName(name, this.panelBottom);
            if (mi == null)
                mi = this.GetItemByName(name, this.panelFourth);
            return mi;
        }

        private void LeftMenu_Resize(object sender, System.EventArgs e)
        {
            AdjustSize();
        }

        private void AddMenuItem(TSMenuItem mi, Panel pnl, bool onTop)
        {
            // Items sit one pixel in from the panel edge and one pixel apart. Both branches rely
            // on each panel's child order matching its top-to-bottom order.
            Point pos = new Point(1, 1);
            int pnlHeight = 0;
            if (onTop)
            {
                mi.Location = pos;
                TSMenuItem last = mi;

                // Moves each existing item down below the one before it, starting after the new
                // item. Example: inserting an 18-pixel item above two 18-pixel items puts it at
                // y=1 and the others at 20 and 39, for a panel height of 3*19=57.
                for (int i = 0; i < pnl.Controls.Count; i++)
                {
                    pnlHeight += last.Height + 1;
                    pnl.Controls[i].Top = last.Top + last.Height + 1;
                    last = (TSMenuItem)pnl.Controls[i];
                }
                pnlHeight += last.Height + 1;
            }
            else
            {
                // Appending puts the new item under all existing ones. Example: with two 18-pixel
                // items, y=1+19+19=39 and the panel height becomes 39+18=57.
                for (int i = 0; i < pnl.Controls.Count; i++)
                {
                    TSMenuItem last = (TSMenuItem)pnl.Controls[i];
                    pos.Y += last.Height + 1;
                }
                mi.Location = pos;
                pnlHeight = mi.Top + mi.Height;
            }
            pnl.Height = pnlHeight;
            mi.TabStop = false;
            pnl.Controls.Add(mi);
            if (onTop)
            {
                // Index 0 keeps the child order equal to the vertical order for the next insert or
                // name search.
                pnl.Controls.SetChildIndex(mi, 0);
            }
        }
    }
}
