/*
 * A user control with a bold/italic/underline toolbar above the rich text box that EpicriseUIP
 * fills, saves and prints. Each toolbar click is mapped by button position to ChangeFontStyle,
 * which adds the style when the toggle is pushed and removes it when it is not. Selections longer
 * than one character are restyled one character at a time in a hidden scratch box, so each
 * character keeps its own font and other styles.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.Epicrise
{
	/// <summary>
	/// Summary description for ctrlEpicriseUI.
	/// </summary>
    public class ctrlEpicriseUI : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Internal so EpicriseUIP can set its text, select ranges, read its RTF and paste into it.
        /// </summary>
        internal  System.Windows.Forms.RichTextBox richTextBoxEpicrisisText;
        private PrireRel.Controls.Panel panelBottom;
        private ToolBar toolBar;
        private ToolBarButton toolBarButtonBold;
        private ToolBarButton toolBarButtonItalic;
        private ToolBarButton toolBarButtonUnderline;
        private ImageList imageList;
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Never shown on screen. ChangeFontStyle uses it to restyle a copy of the selected RTF.
        /// </summary>
        private System.Windows.Forms.RichTextBox rtbTemp = new System.Windows.Forms.RichTextBox();
        
        public ctrlEpicriseUI() { 
            InitializeComponent();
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
        ///     Required method for Designer support - do not modify 
        ///     the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ctrlEpicriseUI));
            this.richTextBoxEpicrisisText = new System.Windows.Forms.RichTextBox();
            this.panelBottom = new PrireRel.Controls.Panel();
            this.toolBar = new System.Windows.Forms.ToolBar();
            this.toolBarButtonBold = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonItalic = new System.Windows.Forms.ToolBarButton();
            this.toolBarButtonUnderline = new System.Windows.Forms.ToolBarButton();
            this.imageList = new System.Windows.Forms.ImageList(this.components);
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // richTextBoxEpicrisisText
            // 
            this.richTextBoxEpicrisisText.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBoxEpicrisisText.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBoxEpicrisisText.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.richTextBoxEpicrisisText.Location = new System.Drawing.Point(1, 1);
            this.richTextBoxEpicrisisText.Name = "richTextBoxEpicrisisText";
            this.richTextBoxEpicrisisText.Size = new System.Drawing.Size(498, 372);
            this.richTextBoxEpicrisisText.TabIndex = 1;
            this.richTextBoxEpicrisisText.Text = "";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(54)))), ((int)(((byte)(204)))), ((int)(((byte)(254)))));
            this.panelBottom.Controls.Add(this.richTextBoxEpicrisisText);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelBottom.DockPadding.All = 1;
            this.panelBottom.Location = new System.Drawing.Point(0, 26);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(500, 374);
            this.panelBottom.TabIndex = 2;
            // 
            // toolBar
            // 
            this.toolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat;
            this.toolBar.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {
            this.toolBarButtonBold,
            this.toolBarButtonItalic,
            this.toolBarButtonUnderline});
            this.toolBar.ButtonSize = new System.Drawing.Size(16, 16);
            this.toolBar.Divider = false;
            this.toolBar.DropDownArrows = true;
            this.toolBar.ImageList = this.imageList;
            this.toolBar.Location = new System.Drawing.Point(0, 0);
            this.toolBar.Name = "toolBar";
            this.toolBar.ShowToolTips = true;
            this.toolBar.Size = new System.Drawing.Size(500, 26);
            this.toolBar.TabIndex = 3;
            this.toolBar.ButtonClick += new System.Windows.Forms.ToolBarButtonClickEventHandler(this.toolBar_ButtonClick);
            // 
            // toolBarButtonBold
            // 
            this.toolBarButtonBold.ImageIndex = 0;
            this.toolBarButtonBold.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // toolBarButtonItalic
            // 
            this.toolBarButtonItalic.ImageIndex = 1;
            this.toolBarButtonItalic.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // toolBarButtonUnderline
            // 
            this.toolBarButtonUnderline.ImageIndex = 2;
            this.toolBarButtonUnderline.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
            // 
            // imageList
            // 
            this.imageList.ImageSize = new System.Drawing.Size(16, 16);
            this.imageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList.ImageStream")));
            this.imageList.TransparentColor = System.Drawing.Color.Transparent;
            // 
            // ctrlEpicriseUI
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.toolBar);
            this.Name = "ctrlEpicriseUI";
            this.Size = new System.Drawing.Size(500, 400);
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Accepts exactly one of Bold, Italic, Strikeout or Underline. A combined value such as
        /// Bold|Italic throws.
        /// </summary>
        private void ChangeFontStyle(FontStyle style, bool add)
        {
            if (style != FontStyle.Bold && 
                style != FontStyle.Italic && 
                style != FontStyle.Strikeout &&
                style != FontStyle.Underline)
            {
                throw new InvalidProgramException("Invalid style parameter to ChangeFontStyle");
            }

            int selstart = richTextBoxEpicrisisText.SelectionStart;
            int sellength = richTextBoxEpicrisisText.SelectionLength;
            int selstart2 = 0;
                  
            // With nothing or a single character selected, the style is changed on the selection
            // font, which also sets how the next typed text looks.
            if (sellength <= 1 && richTextBoxEpicrisisText.SelectionFont != null)
            {
                if ( add)
                    richTextBoxEpicrisisText.SelectionFont = new Font( richTextBoxEpicrisisText.SelectionFont, richTextBoxEpicrisisText.SelectionFont.Style | style );
                else
                    richTextBoxEpicrisisText.SelectionFont = new Font( richTextBoxEpicrisisText.SelectionFont, richTextBoxEpicrisisText.SelectionFont.Style & ~style );
            }
            else
            {
                // A longer selection can mix fonts, so SelectionFont may not describe all of it.
                // Each character of the copy is changed on its own. Example: bold "a" and italic
                // "b" with Underline added become bold-underlined "a" and italic-underlined "b".
                rtbTemp.Rtf = richTextBoxEpicrisisText.SelectedRtf;
                for( int i=0; i<sellength; i++)
                {
                    rtbTemp.Select( selstart2 + i, 1);
                    if ( add )
                        rtbTemp.SelectionFont = new Font( rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style | style );
                    else
                        rtbTemp.SelectionFont = new Font( rtbTemp.SelectionFont, rtbTemp.SelectionFont.Style & ~style );
                }
                rtbTemp.Select(selstart2, sellength);
                // Writes the restyled RTF back over the selection, then selects the same range
                // again.
                richTextBoxEpicrisisText.SelectedRtf = rtbTemp.SelectedRtf;
                richTextBoxEpicrisisText.Select( selstart, sellength);
            }
        }
        private void toolBar_ButtonClick(object sender, System.Windows.Forms.ToolBarButtonClickEventArgs e)
        {
            bool pushed = e.Button.Pushed;
            // The switch relies on the button order given to AddRange: 0 is bold, 1 is italic, 2
            // is underline.
            int btnIndex = toolBar.Buttons.IndexOf( e.Button);
            switch( btnIndex)
            {
                case 0: ChangeFontStyle(FontStyle.Bold, pushed); break;
                case 1: ChangeFontStyle(FontStyle.Italic, pushed); break;
                case 2: ChangeFontStyle(FontStyle.Underline, pushed); break;
            }     
        }
    }
}
