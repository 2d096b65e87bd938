/*
 * Wraps a multiline text box and a small button into a control whose Text property reads and
 * writes the inner box. Clicking the button switches the control between a collapsed height of 20
 * and an expanded height of 200, and the text box, anchored on all sides, stretches with it. Each
 * edit of the inner text switches a vertical scrollbar on or off by line count, then is raised
 * again to outside listeners as OneLineTextBoxTextChanged.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;

namespace PrireRel.Controls
{
    public class OneLineTextBox : UserControl
    {
        private System.Windows.Forms.TextBox textBoxOneLine;
        private System.Windows.Forms.Button buttonShowAllText;
        private struct POINTAPI
        {
            public int x;
            public int y;
        }
        
        public OneLineTextBox()
        {
            // This call is required by the Windows.Forms Designer.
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

        /// <summary>
        /// Setting a different value here fires the inner TextChanged handler, so
        /// OneLineTextBoxTextChanged is raised for programmatic changes too.
        /// </summary>
        public override string Text {
            get {
                return textBoxOneLine.Text;
            }
            set {
                textBoxOneLine.Text = value;
            }
        }
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.textBoxOneLine = new System.Windows.Forms.TextBox();
            this.buttonShowAllText = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // textBoxOneLine
            // 
            this.textBoxOneLine.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxOneLine.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxOneLine.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxOneLine.Location = new System.Drawing.Point(0, 0);
            this.textBoxOneLine.Multiline = true;
            this.textBoxOneLine.Name = "textBoxOneLine";

            this.textBoxOneLine.Size = new System.Drawing.Size(450, 20);
            this.textBoxOneLine.TabIndex = 0;
            this.textBoxOneLine.TextChanged += new System.EventHandler(this.textBoxOneLine_TextChanged);
            // 
            // buttonShowAllText
            // 
            this.buttonShowAllText.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonShowAllText.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonShowAllText.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonShowAllText.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.buttonShowAllText.Location = new System.Drawing.Point(450, 0);
            this.buttonShowAllText.Name = "buttonShowAllText";
            this.buttonShowAllText.Size = new System.Drawing.Size(30, 20);
            this.buttonShowAllText.TabIndex = 3;
            this.buttonShowAllText.Text = ". . .";
            this.buttonShowAllText.UseVisualStyleBackColor = false;
            this.buttonShowAllText.Click += new System.EventHandler(this.buttonShowAllText_Click);

            // 
            // OneLineTextBox
            // 
            this.Controls.Add(this.buttonShowAllText);
            this.Controls.Add(this.textBoxOneLine);
            this.Name = "OneLineTextBox";
            this.Size = new System.Drawing.Size(483, 20);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

        private void buttonShowAllText_Click(object sender, EventArgs e)
        {
            // Any height above 20 collapses, and 20 or less expands: 200 becomes 20, then 20
            // becomes 200.
            if (this.Height > 20)
                this.Height = 20;
            else
                this.Height = 200;
        }

        public event EventHandler OneLineTextBoxTextChanged;
        protected virtual void OnOneLineTextBoxTextChanged(EventArgs e) 
        {
            // The null check skips raising when nobody has subscribed.
            if (OneLineTextBoxTextChanged != null)
                OneLineTextBoxTextChanged(this, e);
        }
        private void textBoxOneLine_TextChanged(object sender, EventArgs e)
        {
            System.Windows.Forms.TextBox textBox = (System.Windows.Forms.TextBox)sender;
            // Lines splits only on line breaks, so "a\r\nb" gives two entries and a scrollbar,
            // while one long wrapped line still counts as one.
            if (textBox.Lines.Length > 1)
                textBox.ScrollBars = ScrollBars.Vertical;
            else
                textBox.ScrollBars = ScrollBars.None;

            OnOneLineTextBoxTextChanged(EventArgs.Empty);
        }
    }
}
