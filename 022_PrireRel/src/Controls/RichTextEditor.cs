/*
 * Joins a toolbar of bold, italic, underline and left, centre and right alignment buttons to the
 * PrireRel rich text box. A button click, or Ctrl+F, Ctrl+U or Ctrl+K through PerformClick,
 * applies a format to the selection and then calls RefreshState. RefreshState also runs on every
 * selection change and sets each button's checked state from the selection's font and alignment.
 * Text, Rtf and ReadOnly pass straight through to the inner box, and ReadOnly also enables or
 * disables the buttons. Theme colours and fonts come from virtual properties that
 * EnsurePrireRelLayout applies over the values InitializeComponent set, and text changes in the
 * box are raised again as this control's own event.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;

using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.Controls
{
    /// <summary>
    /// RichTextEditor that provides 3 paragraph formatting functions
    /// and 3 character formatting functions
    /// 
    /// The checked state of the buttons follows the selection of text in the
    /// RichTextBox
    /// </summary>
    /// <remarks>
    /// Can be located on a form or in a form in a wizard, usercontrol or a panel or other container
    /// </remarks>
    /// 
    public class RichTextEditor : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Typed as the PrireRel RichTextBox because the toolbar uses its Toggle methods.
        /// </summary>
        private RichTextBox richTextBoxMain;
        /// <summary>
        /// Holds its items in the order Bold, Italic, Underline, a separator, Left, Centre, Right,
        /// and the loops below walk that list.
        /// </summary>
        private ToolStrip toolStripMain;
        private ToolStripButton toolStripButtonTextLeftAlign;
        private ToolStripButton toolStripButtonTextCenter;
        private ToolStripButton toolStripButtonTextRightAlign;
        private ToolStripButton toolStripButtonTextBold;
        private ToolStripButton toolStripButtonTextUnderline;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripButton toolStripButtonTextItalic;
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// InitializeComponent creates richTextBoxMain and toolStripMain, so every property below
        /// depends on it having run first.
        /// </summary>
        public RichTextEditor()
        {
            InitializeComponent();
        }

        #region Public properties
        /// <summary>
        /// Return the text in the richtext control
        /// </summary>
        public override string Text
        {
            // Reads and writes the inner box's text, not the UserControl's own Text, so the
            // toolbar is never part of it.
            get { return richTextBoxMain.Text; }
            set { richTextBoxMain.Text = value; }
        }

        /// <summary>
        /// Set true to disallow data entry and toolbar activity
        /// </summary>
        public bool ReadOnly
        {
            get { return richTextBoxMain.ReadOnly; }
            set
            {
                richTextBoxMain.ReadOnly = value;
                // The separator is not a ToolStripButton, so the type check skips it and only the
                // six buttons change. Their Enabled value comes from ReadOnly as read back after
                // the assignment.
                foreach (ToolStripItem TSI in toolStripMain.Items)
                {
                    if (typeof(ToolStripButton).IsAssignableFrom(TSI.GetType()))
                    {
                        ToolStripButton TSB = (ToolStripButton)TSI;
                        TSB.Enabled = !richTextBoxMain.ReadOnly;
                    }
                }

            }
        }

        /// <summary>
        /// Exposes the Rtf of the richtext box
        /// </summary>
        public string Rtf
        {
            get { return richTextBoxMain.Rtf; }
            set { richTextBoxMain.Rtf = value; }
        }

        #endregion

        #region Layout
        /// <summary>
        /// Applies the theme before the base layout starts, and applies it again in OnCreateControl
        /// once the control is created.
        /// </summary>
        protected override void InitLayout()
        {
            EnsurePrireRelLayout();
            base.InitLayout();
        }
        protected override void OnCreateControl()
        {
            EnsurePrireRelLayout();
            base.OnCreateControl();
        }
        private void EnsurePrireRelLayout()
        {
            // With BorderStyle None, the 1-pixel padding lets the control's BackColor show around
            // the toolbar and the docked box, so the frame colour draws as a thin border.
            this.Padding = new System.Windows.Forms.Padding(1);
            this.BackColor = PrireRelFrameColor;
            this.toolStripMain.BackColor = PrireRelSurfaceColor;
            // Each read of PrireRelFont builds a new Font, so every call here creates separate
            // Font objects for the control, the box, the strip and each item.
            this.Font = PrireRelFont;
            this.richTextBoxMain.Font = PrireRelFont;
            this.toolStripMain.Font = PrireRelFont;
            foreach (ToolStripItem item in this.toolStripMain.Items)
            {
                item.Font = PrireRelFont;
            }
            this.BorderStyle = BorderStyle.None;
        }

        // cant be selected from the designer at this point.
        protected virtual Color PrireRelFrameColor
        {
             // A subclass can override these three values to restyle the editor;
             // EnsurePrireRelLayout is the only place that reads them.
             get {return Color.FromArgb(55,188,254); }
        }
        protected virtual Color PrireRelSurfaceColor
        {
            get { return Color.FromArgb(231, 243, 255); }
        }
        protected virtual Font PrireRelFont
        {
            get { return new Font("Verdana", 8.25F); }
        }

        #endregion

        /// <summary>
        /// Ctrl+F toggles bold, Ctrl+U underline and Ctrl+K italic. PerformClick runs the same
        /// Click handler as a mouse click, so RefreshState follows too. e.Handled is never set, so
        /// the key still reaches the box's own handling.
        /// </summary>
        private void richTextBoxMain_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Control)
            {
                switch (e.KeyCode)
                {
                    case Keys.F:
                        this.toolStripButtonTextBold.PerformClick();
                        break;
                    case Keys.U:
                        this.toolStripButtonTextUnderline.PerformClick();
                        break;
                    case Keys.K:
                        this.toolStripButtonTextItalic.PerformClick();
                        break;
                }
            }
        }

        private void toolStripButtonTextBold_Click(object sender, EventArgs e)
        {
            // Calling RefreshState right after the toggle keeps the button's checked state in step
            // with the font it just changed.
            richTextBoxMain.ToggleBold();
            RefreshState();
        }

        private void toolStripButtonTextItalic_Click(object sender, EventArgs e)
        {
            richTextBoxMain.ToggleItalic();
            RefreshState();
        }

        private void toolStripButtonTextUnderline_Click(object sender, EventArgs e)
        {
            richTextBoxMain.ToggleUnderline();
            RefreshState();

        }

        private void toolStripButtonTextLeftAlign_Click(object sender, EventArgs e)
        {
            // Alignment applies to the paragraphs in the selection; RefreshState then checks the
            // matching button.
            richTextBoxMain.SelectionAlignment = HorizontalAlignment.Left;
            RefreshState();
        }

        private void toolStripButtonTextCenter_Click(object sender, EventArgs e)
        {
            richTextBoxMain.SelectionAlignment = HorizontalAlignment.Center;

            RefreshState();
        }

        private void toolStripButtonTextRightAlign_Click(object sender, EventArgs e)
        {
            richTextBoxMain.SelectionAlignment = HorizontalAlignment.Right;
            RefreshState();
        }

        /// <summary>
        /// First unchecks every button, then checks each one that matches the selection. A null
        /// SelectionFont, which means mixed fonts in the selection, leaves bold, italic and
        /// underline all unchecked. Only the alignment button equal to SelectionAlignment is
        /// checked.
        /// </summary>
        private void RefreshState()
        {
            foreach (ToolStripItem TSI in toolStripMain.Items)
            {
                if (typeof(ToolStripButton).IsAssignableFrom(TSI.GetType()))
                {
                    ToolStripButton TSB = (ToolStripButton)TSI;
                    TSB.Checked = false;
                }
            }

            if (richTextBoxMain.SelectionFont == null)
            {
                toolStripButtonTextBold.Checked = false;
                toolStripButtonTextItalic.Checked = false;
                toolStripButtonTextUnderline.Checked = false;
            }
            else
            {
                toolStripButtonTextBold.Checked = richTextBoxMain.SelectionFont.Bold;
                toolStripButtonTextItalic.Checked = richTextBoxMain.SelectionFont.Italic;
                toolStripButtonTextUnderline.Checked = richTextBoxMain.SelectionFont.Underline;
            }
            toolStripButtonTextCenter.Checked = (richTextBoxMain.SelectionAlignment == HorizontalAlignment.Center);
            toolStripButtonTextLeftAlign.Checked = (richTextBoxMain.SelectionAlignment == HorizontalAlignment.Left);
            toolStripButtonTextRightAlign.Checked = (richTextBoxMain.SelectionAlignment == HorizontalAlignment.Right);
        }

        private void richTextBoxMain_SelectionChanged(object sender, EventArgs e)
        {
            RefreshState();
        }

        /// <summary>
        /// OnTextChanged raises the inherited TextChanged for handlers attached through a Control
        /// reference. The event declared below is then raised for handlers attached through a
        /// RichTextEditor reference, so both kinds hear about each edit in the box.
        /// </summary>
        private void richTextBoxMain_TextChanged(object sender, EventArgs e)
        {
            this.OnTextChanged(e);

            if (this.TextChanged != null)
            {
                this.TextChanged(this, new EventArgs());
            }
        }

        /// <summary>
        /// Hides the inherited Control.TextChanged; which event a subscriber joins depends on the
        /// static type of the reference it uses.
        /// </summary>
        public event EventHandler TextChanged;

        protected override void Dispose(bool disposing)
        {
            // components is disposed only on an explicit dispose and only when it is non-null.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// BackColor, BorderStyle, the toolbar colour and the fonts set here are replaced by
        /// EnsurePrireRelLayout.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RichTextEditor));
            this.toolStripMain = new System.Windows.Forms.ToolStrip();
            this.toolStripButtonTextBold = new System.Windows.Forms.ToolStripButton();
            this.toolStripButtonTextItalic = new System.Windows.Forms.ToolStripButton();
            this.toolStripButtonTextUnderline = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripButtonTextLeftAlign = new System.Windows.Forms.ToolStripButton();
            this.toolStripButtonTextCenter = new System.Windows.Forms.ToolStripButton();
            this.toolStripButtonTextRightAlign = new System.Windows.Forms.ToolStripButton();
            this.richTextBoxMain = new PrireRel.Controls.RichTextBox();
            this.toolStripMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // toolStripMain
            // 
            this.toolStripMain.BackColor = System.Drawing.Color.White;
            this.toolStripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStripMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripButtonTextBold,
            this.toolStripButtonTextItalic,
            this.toolStripButtonTextUnderline,
            this.toolStripSeparator1,
            this.toolStripButtonTextLeftAlign,
            this.toolStripButtonTextCenter,
            this.toolStripButtonTextRightAlign});
            this.toolStripMain.Location = new System.Drawing.Point(1, 1);
            this.toolStripMain.Name = "toolStripMain";
            this.toolStripMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System;
            this.toolStripMain.Size = new System.Drawing.Size(371, 25);
            this.toolStripMain.TabIndex = 2;
            this.toolStripMain.Text = "toolStrip1";
            // 
            // toolStripButtonTextBold
            // 
            this.toolStripButtonTextBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextBold.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextBold.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextBold.Image")));
            this.toolStripButtonTextBold.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextBold.Name = "toolStripButtonTextBold";
            this.toolStripButtonTextBold.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextBold.Text = "Fed";
            this.toolStripButtonTextBold.Click += new System.EventHandler(this.toolStripButtonTextBold_Click);
            // 
            // toolStripButtonTextItalic
            // 
            this.toolStripButtonTextItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextItalic.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextItalic.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextItalic.Image")));
            this.toolStripButtonTextItalic.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextItalic.Name = "toolStripButtonTextItalic";
            this.toolStripButtonTextItalic.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextItalic.Text = "Kursiv";
            this.toolStripButtonTextItalic.Click += new System.EventHandler(this.toolStripButtonTextItalic_Click);
            // 
            // toolStripButtonTextUnderline
            // 
            this.toolStripButtonTextUnderline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextUnderline.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextUnderline.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextUnderline.Image")));
            this.toolStripButtonTextUnderline.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextUnderline.Name = "toolStripButtonTextUnderline";
            this.toolStripButtonTextUnderline.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextUnderline.Text = "Understregning";
            this.toolStripButtonTextUnderline.Click += new System.EventHandler(this.toolStripButtonTextUnderline_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripButtonTextLeftAlign
            // 
            this.toolStripButtonTextLeftAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextLeftAlign.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextLeftAlign.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextLeftAlign.Image")));
            this.toolStripButtonTextLeftAlign.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextLeftAlign.Name = "toolStripButtonTextLeftAlign";
            this.toolStripButtonTextLeftAlign.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextLeftAlign.Text = "Venstrejuster";
            this.toolStripButtonTextLeftAlign.Click += new System.EventHandler(this.toolStripButtonTextLeftAlign_Click);
            // 
            // toolStripButtonTextCenter
            // 
            this.toolStripButtonTextCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextCenter.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextCenter.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextCenter.Image")));
            this.toolStripButtonTextCenter.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextCenter.Name = "toolStripButtonTextCenter";
            this.toolStripButtonTextCenter.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextCenter.Text = "Centreret";
            this.toolStripButtonTextCenter.Click += new System.EventHandler(this.toolStripButtonTextCenter_Click);
            // 
            // toolStripButtonTextRightAlign
            // 
            this.toolStripButtonTextRightAlign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButtonTextRightAlign.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.toolStripButtonTextRightAlign.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButtonTextRightAlign.Image")));
            this.toolStripButtonTextRightAlign.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButtonTextRightAlign.Name = "toolStripButtonTextRightAlign";
            this.toolStripButtonTextRightAlign.Size = new System.Drawing.Size(23, 22);
            this.toolStripButtonTextRightAlign.Text = "Højrejuster";
            this.toolStripButtonTextRightAlign.Click += new System.EventHandler(this.toolStripButtonTextRightAlign_Click);
            // 
            // richTextBoxMain
            // 
            this.richTextBoxMain.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBoxMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBoxMain.Font = new System.Drawing.Font("Verdana", 8.25F);
            this.richTextBoxMain.Location = new System.Drawing.Point(1, 26);
            this.richTextBoxMain.Name = "richTextBoxMain";
            this.richTextBoxMain.Size = new System.Drawing.Size(371, 192);
            this.richTextBoxMain.TabIndex = 1;
            this.richTextBoxMain.Text = "";
            this.richTextBoxMain.KeyDown += new System.Windows.Forms.KeyEventHandler(this.richTextBoxMain_KeyDown);
            this.richTextBoxMain.SelectionChanged += new System.EventHandler(this.richTextBoxMain_SelectionChanged);
            this.richTextBoxMain.TextChanged += new System.EventHandler(this.richTextBoxMain_TextChanged);
            // 
            // RichTextEditor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Control;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.richTextBoxMain);
            this.Controls.Add(this.toolStripMain);
            this.Name = "RichTextEditor";
            this.Padding = new System.Windows.Forms.Padding(1);
            this.Size = new System.Drawing.Size(373, 219);
            this.toolStripMain.ResumeLayout(false);
            this.toolStripMain.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
