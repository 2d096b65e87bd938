using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.Controls
{
    public class AutoSizingTextBox : TextBox
    {
        private RichTextBox rtb = new RichTextBox();

        #region Windows Form Designer generated code
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public AutoSizingTextBox()
        {
            //This call is required by the Windows Form Designer.
            InitializeComponent();
            // Add any initialization after the InitializeComponent() call

            rtb.Parent = this;
            // The hidden RichTextBox is placed far outside the visible area so it can measure the
            // text without being seen. Its ContentsResized event reports the height the text
            // needs.
            rtb.Left = -99999999;
            rtb.Top = -99999999;
            rtb.Size = this.Size;
            rtb.ScrollBars = RichTextBoxScrollBars.None;
            rtb.ContentsResized += new ContentsResizedEventHandler(rtb_ContentsResized);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            // Copying the text into the hidden box raises ContentsResized, and that handler sets
            // this box's Height.
            rtb.Text = Text;
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            rtb.Width = Width;
        }

        private void rtb_ContentsResized(object sender, ContentsResizedEventArgs e)
        {
            // The measured content height plus 7 becomes the box height. For example, content 30
            // pixels high gives a Height of 37.
            Height = e.NewRectangle.Height + 7; // 7 is found to be approximate amount of margin
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Avoid issues when this thread got aborted.
            try
            {
                rtb.Dispose();
            }
            catch { }

            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.SuspendLayout();
            this.ResumeLayout(false);

        }
        #endregion
        #endregion
    }
}
