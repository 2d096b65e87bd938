/*
 * Shows a modal dialog for editing the yellow note of either a child or a parent record. Each
 * typed constructor first runs the parameterless one to build the controls, then keeps the record
 * it was given and loads that record's note into the text box. Clicking save writes the text back
 * to whichever record is held, passes it to the matching data manager's Update, and closes the
 * dialog with OK. A label counts down the characters left under the text box's 255-character
 * limit.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Child.UI
{
    /// <summary>
    ///     Dialog for editing the yellow note of a child or a parent.
    /// </summary>
    public class FormYellowNote :
                                 Form
    {
        #region Public Methods

        public FormYellowNote()
        {
            InitializeComponent();
            // Sets the countdown from MaxLength instead of relying on the literal text written by
            // InitializeComponent.
            labelCharacterCountdown.Text = textBoxYellowNote.MaxLength.ToString();
        }

        public FormYellowNote(ChildDetailsObject child) : this()
        {
            this.childDetailsObject = child;
            // Assigning Text fires TextChanged, so the countdown already reflects the length of
            // the loaded note.
            this.textBoxYellowNote.Text = childDetailsObject.YellowNote;
        }

        public FormYellowNote(ParentObject parent) : this()
        {
            this.parentObject = parent;
            this.textBoxYellowNote.Text = parentObject.YellowNote;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }

            base.Dispose(disposing);
        }
        #endregion Public Methods
        #region Private Methods

        private void InitializeComponent()
        {
            this.panelButtons = new Panel();
            this.labelCharacterCountdown = new PrireRel.ObdeRa.Controls.Label();
            this.buttonCreateClassSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateClassCancel = new PrireRel.ObdeRa.Controls.Button();
            this.textBoxYellowNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.labelCharacterCountdown);
            this.panelButtons.Controls.Add(this.buttonCreateClassSave);
            this.panelButtons.Controls.Add(this.buttonCreateClassCancel);
            this.panelButtons.Dock = DockStyle.Bottom;
            this.panelButtons.Location = new Point(0, 189);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new Size(360, 40);
            this.panelButtons.TabIndex = 3;
            // 
            // labelCharacterCountdown
            // 
            this.labelCharacterCountdown.BackColor = Color.Transparent;
            this.labelCharacterCountdown.Font = new Font("Verdana", 7F);
            this.labelCharacterCountdown.ForeColor = Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCharacterCountdown.Location = new Point(3, 16);
            this.labelCharacterCountdown.Name = "labelCharacterCountdown";
            this.labelCharacterCountdown.Size = new Size(100, 23);
            this.labelCharacterCountdown.TabIndex = 3;
            this.labelCharacterCountdown.Text = "255";
            // 
            // buttonCreateClassSave
            // 
            this.buttonCreateClassSave.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Right)));
            this.buttonCreateClassSave.BackColor = Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateClassSave.DialogResult = DialogResult.None;
            this.buttonCreateClassSave.ImeMode = ImeMode.NoControl;
            this.buttonCreateClassSave.Location = new Point(183, 12);
            this.buttonCreateClassSave.Name = "buttonCreateClassSave";
            this.buttonCreateClassSave.Size = new Size(80, 20);
            this.buttonCreateClassSave.TabIndex = 0;
            this.buttonCreateClassSave.Text = "&Gem";
            this.buttonCreateClassSave.UseVisualStyleBackColor = false;
            this.buttonCreateClassSave.Click += new EventHandler(this.Save_Changes);
            // 
            // buttonCreateClassCancel
            // 
            this.buttonCreateClassCancel.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Right)));
            this.buttonCreateClassCancel.BackColor = Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateClassCancel.DialogResult = DialogResult.Cancel;
            this.buttonCreateClassCancel.ImeMode = ImeMode.NoControl;
            this.buttonCreateClassCancel.Location = new Point(273, 12);
            this.buttonCreateClassCancel.Name = "buttonCreateClassCancel";
            this.buttonCreateClassCancel.Size = new Size(80, 20);
            this.buttonCreateClassCancel.TabIndex = 1;
            this.buttonCreateClassCancel.Text = "&Annuller";
            this.buttonCreateClassCancel.UseVisualStyleBackColor = false;
            // 
            // textBoxYellowNote
            // 
            this.textBoxYellowNote.AcceptsReturn = true;
            this.textBoxYellowNote.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom)
                        | AnchorStyles.Left)
                        | AnchorStyles.Right)));
            this.textBoxYellowNote.BackColor = Color.Yellow;
            this.textBoxYellowNote.BorderStyle = BorderStyle.FixedSingle;
            this.textBoxYellowNote.Font = new Font("Verdana", 7F);
            this.textBoxYellowNote.ForeColor = Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxYellowNote.Location = new Point(6, 7);
            this.textBoxYellowNote.MaxLength = 255;
            this.textBoxYellowNote.Multiline = true;
            this.textBoxYellowNote.Name = "textBoxYellowNote";
            this.textBoxYellowNote.Size = new Size(348, 178);
            this.textBoxYellowNote.TabIndex = 2;
            this.textBoxYellowNote.TextChanged += new EventHandler(this.textBoxYellowNote_TextChanged);
            // 
            // FormYellowNote
            // 
            this.AcceptButton = this.buttonCreateClassSave;
            this.AutoScaleBaseSize = new Size(5, 13);
            this.BackColor = Color.White;
            this.CancelButton = this.buttonCreateClassCancel;
            this.ClientSize = new Size(360, 229);
            this.Controls.Add(this.textBoxYellowNote);
            this.Controls.Add(this.panelButtons);
            this.FormBorderStyle = FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "FormYellowNote";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Gul seddel";
            this.panelButtons.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private void Save_Changes(object sender, EventArgs e)
        {
            if (this.IsValid())
            {
                // The child record is checked first. With the parameterless constructor both
                // fields are null, so nothing is saved but the dialog still returns OK.
                if (null != childDetailsObject)
                {
                    childDetailsObject.YellowNote = textBoxYellowNote.Text;
                    DataManagerFactory.ChildDetailsDataManager.Update(childDetailsObject);
                }
                else if (null != parentObject)
                {
                    parentObject.YellowNote = textBoxYellowNote.Text;
                    DataManagerFactory.parentDataManager.Update(parentObject);
                }

                // The save button's own DialogResult is None, so the dialog closes only through
                // this assignment.
                this.DialogResult = DialogResult.OK;
            }
            else
            {
                MessageBox.Show("Du har ikke udfyldt alle felterne");
                this.DialogResult = DialogResult.None;
            }
        }

        private bool IsValid()
        {
            return true;
        }

        private void textBoxYellowNote_TextChanged(object sender, EventArgs e)
        {
            // For example, a 40-character note shows 255 - 40 = 215.
            this.labelCharacterCountdown.Text = (this.textBoxYellowNote.MaxLength - this.textBoxYellowNote.Text.Length).ToString();
        }
        #endregion Private Methods

        #region Fields

        private PrireRel.ObdeRa.Controls.TextBox textBoxYellowNote;
        private PrireRel.ObdeRa.Controls.Label labelCharacterCountdown;
        internal Panel panelButtons;
        public PrireRel.ObdeRa.Controls.Button buttonCreateClassSave;
        public PrireRel.ObdeRa.Controls.Button buttonCreateClassCancel;
        /// <summary>
        ///     Required designer variable.
        /// </summary>
        private Container components;

        private ChildDetailsObject childDetailsObject;
        private ParentObject parentObject;
        #endregion Fields
    }
}
