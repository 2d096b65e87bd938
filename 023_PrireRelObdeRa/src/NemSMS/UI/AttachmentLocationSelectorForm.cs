/*
 * A fixed-size modal dialog offering two mutually exclusive placements for an attachment, with the
 * document-store option checked at start. The radio buttons are public fields, so code outside the
 * form can read which one is checked after the dialog closes. The OK and Cancel buttons set the
 * dialog result through their DialogResult properties, and Enter and Esc trigger them through
 * AcceptButton and CancelButton.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    /// <summary>
    /// Lets the user choose where an attachment is placed.
    /// </summary>
    public class AttachmentLocationSelectorForm : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        private PrireRel.ObdeRa.Controls.Button buttonOk;
        /// <summary>
        /// Shares its parent with radioButtonDocumentstore, so checking one unchecks the other.
        /// </summary>
        public System.Windows.Forms.RadioButton radioButtonOther;
        public System.Windows.Forms.RadioButton radioButtonDocumentstore;


        public AttachmentLocationSelectorForm()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Child components are released only on explicit disposal, before the base form
            // disposes itself and its controls.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.radioButtonOther = new System.Windows.Forms.RadioButton();
            this.radioButtonDocumentstore = new System.Windows.Forms.RadioButton();
            this.buttonOk = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // radioButtonOther
            // 
            this.radioButtonOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.radioButtonOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radioButtonOther.Location = new System.Drawing.Point(171, 12);
            this.radioButtonOther.Name = "radioButtonOther";
            this.radioButtonOther.Size = new System.Drawing.Size(133, 24);
            this.radioButtonOther.TabIndex = 2;
            this.radioButtonOther.Text = "Anden &placering";
            // 
            // radioButtonDocumentstore
            // 
            this.radioButtonDocumentstore.Checked = true;
            this.radioButtonDocumentstore.Font = new System.Drawing.Font("Verdana", 7F);
            this.radioButtonDocumentstore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radioButtonDocumentstore.Location = new System.Drawing.Point(12, 12);
            this.radioButtonDocumentstore.Name = "radioButtonDocumentstore";
            this.radioButtonDocumentstore.Size = new System.Drawing.Size(147, 24);
            this.radioButtonDocumentstore.TabIndex = 1;
            this.radioButtonDocumentstore.TabStop = true;
            this.radioButtonDocumentstore.Text = "&Dokumentskab";
            // 
            // buttonOk
            // 
            this.buttonOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonOk.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonOk.Location = new System.Drawing.Point(94, 52);
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.Size = new System.Drawing.Size(96, 20);
            this.buttonOk.TabIndex = 3;
            this.buttonOk.Text = "&OK";
            this.buttonOk.UseVisualStyleBackColor = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(196, 52);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(96, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // AttachmentLocationSelectorForm
            // 
            this.AcceptButton = this.buttonOk;
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(304, 84);
            this.Controls.Add(this.radioButtonOther);
            this.Controls.Add(this.radioButtonDocumentstore);
            this.Controls.Add(this.buttonOk);
            this.Controls.Add(this.buttonCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AttachmentLocationSelectorForm";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Tilføj vedhæftning";
            this.ResumeLayout(false);

        }
        #endregion
    }
}
