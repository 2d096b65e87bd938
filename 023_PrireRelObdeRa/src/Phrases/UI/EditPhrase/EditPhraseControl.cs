/*
 * A user control with a multiline box for a phrase's text and a short box for its sort number.
 * Callers fill it through SetValues or SetDefaultValues, which also decide whether Save may be
 * pressed. After that, every edit in either box repeats that check through textBox_TextChanged.
 * Save reads both boxes again and raises Save, and Cancel raises Cancel; storing the phrase is
 * left to the subscriber.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Phrases.UI.EditPhrase
{
    /// <summary>
    /// The phrase editor: the phrase's text and its sort order. Save is offered while the text is
    /// not blank and the sort order is a whole number, and hands both on in SaveEventArgs.
    /// </summary>
    public class EditPhraseControl : System.Windows.Forms.UserControl
    {
        internal System.Windows.Forms.Label labelTitle;
        private PrireRel.ObdeRa.Controls.Label labelText;
        private PrireRel.ObdeRa.Controls.Label labelSort;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxText;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSort;
        internal PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public event EventHandler Cancel;
        public event EventHandler<SaveEventArgs> Save;

        public EditPhraseControl()
        {
            InitializeComponent();
        }

        public void SetValues(string text, int sort)
        {
            textBoxText.Text = text;
            textBoxSort.Text = sort.ToString();
            // Assigning Text raises TextChanged only when the value differs, so this explicit call
            // keeps the button state right even when the same values are set again.
            UpdateSaveEnabled();
        }

        /// <summary>
        /// A new phrase starts with no text and sort order 0.
        /// </summary>
        public void SetDefaultValues()
        {
            SetValues("", 0);
        }

        public void SetDefaultFocus()
        {
            textBoxText.Focus();
        }

        private void UpdateSaveEnabled()
        {
            int sort;
            // The text only has to contain something other than white space: "  " disables Save.
            // The sort must parse as an int: "12", "-3" and " 7 " pass, while "", "1.5" and
            // "99999999999" fail.
            buttonSave.Enabled = textBoxText.Text.Trim().Length > 0 && int.TryParse(textBoxSort.Text, out sort);
        }

        private void textBox_TextChanged(object sender, EventArgs e)
        {
            UpdateSaveEnabled();
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            // int.Parse cannot fail here while the button can only be enabled after the same text
            // passed int.TryParse with the same defaults. The text is passed untrimmed, including
            // line breaks.
            Save?.Invoke(this, new SaveEventArgs(textBoxText.Text, int.Parse(textBoxSort.Text)));
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Cancel?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        private void InitializeComponent()
        {
            this.labelTitle = new System.Windows.Forms.Label();
            this.labelText = new PrireRel.ObdeRa.Controls.Label();
            this.labelSort = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxText = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSort = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(440, 16);
            this.labelTitle.Text = "Frase";
            // 
            // labelText
            // 
            this.labelText.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelText.Location = new System.Drawing.Point(8, 27);
            this.labelText.Name = "labelText";
            this.labelText.Size = new System.Drawing.Size(72, 16);
            this.labelText.Text = "Tekst";
            // 
            // textBoxText
            // 
            this.textBoxText.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            this.textBoxText.Location = new System.Drawing.Point(88, 24);
            this.textBoxText.Multiline = true;
            this.textBoxText.Name = "textBoxText";
            this.textBoxText.ScrollBars = ScrollBars.Vertical;
            this.textBoxText.Size = new System.Drawing.Size(344, 200);
            this.textBoxText.TabIndex = 0;
            this.textBoxText.TextChanged += new System.EventHandler(this.textBox_TextChanged);
            // 
            // labelSort
            // 
            this.labelSort.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.labelSort.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSort.Location = new System.Drawing.Point(8, 235);
            this.labelSort.Name = "labelSort";
            this.labelSort.Size = new System.Drawing.Size(72, 16);
            this.labelSort.Text = "Sortering";
            // 
            // textBoxSort
            // 
            this.textBoxSort.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            this.textBoxSort.Location = new System.Drawing.Point(88, 232);
            this.textBoxSort.Name = "textBoxSort";
            this.textBoxSort.Size = new System.Drawing.Size(56, 20);
            this.textBoxSort.TabIndex = 1;
            this.textBoxSort.TextChanged += new System.EventHandler(this.textBox_TextChanged);
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonSave.Location = new System.Drawing.Point(296, 264);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(64, 20);
            this.buttonSave.TabIndex = 2;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.Location = new System.Drawing.Point(368, 264);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 3;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // EditPhraseControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.textBoxText);
            this.Controls.Add(this.labelText);
            this.Controls.Add(this.textBoxSort);
            this.Controls.Add(this.labelSort);
            this.Controls.Add(this.buttonSave);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.labelTitle);
            this.Name = "EditPhraseControl";
            this.Size = new System.Drawing.Size(440, 292);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
