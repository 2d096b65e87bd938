/*
 * Lays out the attachment form: a description box, a value box with a browse button beside it, and
 * OK and Cancel buttons. MedComManageAttachmentUIP decides which of these show and what the value
 * label reads.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// One attachment of a MedCom message (F80012): its description and, for a link or a file, the
    /// address or the chosen file.
    /// </summary>
    public class MedComManageAttachmentControl : UserControl
    {
        internal PrireRel.ObdeRa.Controls.Label labelDescription;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDescription;
        internal PrireRel.ObdeRa.Controls.Label labelValue;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxValue;
        internal PrireRel.ObdeRa.Controls.Button buttonBrowse;
        /// <summary>
        /// OK has DialogResult None, so a click only raises Click and leaves completion to the
        /// handler that MedComManageAttachmentUIP wires.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Button buttonOK;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;

        public MedComManageAttachmentControl()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelValue = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxValue = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonBrowse = new PrireRel.ObdeRa.Controls.Button();
            this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // labelDescription
            // 
            this.labelDescription.Location = new System.Drawing.Point(12, 15);
            this.labelDescription.Name = "labelDescription";
            this.labelDescription.Size = new System.Drawing.Size(80, 16);
            this.labelDescription.Text = "Beskrivelse";
            // 
            // textBoxDescription
            // 
            this.textBoxDescription.Location = new System.Drawing.Point(98, 12);
            this.textBoxDescription.Name = "textBoxDescription";
            this.textBoxDescription.Size = new System.Drawing.Size(300, 20);
            this.textBoxDescription.TabIndex = 0;
            // 
            // labelValue
            // 
            this.labelValue.Location = new System.Drawing.Point(12, 43);
            this.labelValue.Name = "labelValue";
            this.labelValue.Size = new System.Drawing.Size(80, 16);
            this.labelValue.Text = "Url";
            // 
            // textBoxValue
            // 
            this.textBoxValue.Location = new System.Drawing.Point(98, 40);
            this.textBoxValue.Name = "textBoxValue";
            this.textBoxValue.Size = new System.Drawing.Size(300, 20);
            this.textBoxValue.TabIndex = 1;
            // 
            // buttonBrowse
            // 
            this.buttonBrowse.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonBrowse.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonBrowse.Location = new System.Drawing.Point(406, 40);
            this.buttonBrowse.Name = "buttonBrowse";
            this.buttonBrowse.Size = new System.Drawing.Size(90, 20);
            this.buttonBrowse.TabIndex = 2;
            this.buttonBrowse.Text = "&Vælg fil";
            this.buttonBrowse.UseVisualStyleBackColor = true;
            // 
            // buttonOK
            // 
            this.buttonOK.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonOK.Location = new System.Drawing.Point(330, 77);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(80, 20);
            this.buttonOK.TabIndex = 3;
            this.buttonOK.Text = "&OK";
            this.buttonOK.UseVisualStyleBackColor = true;
            // 
            // buttonCancel
            // 
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(416, 77);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = true;
            // 
            // MedComManageAttachmentControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.labelDescription);
            this.Controls.Add(this.textBoxDescription);
            this.Controls.Add(this.labelValue);
            this.Controls.Add(this.textBoxValue);
            this.Controls.Add(this.buttonBrowse);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.buttonCancel);
            this.Name = "MedComManageAttachmentControl";
            this.Size = new System.Drawing.Size(514, 110);
            this.ResumeLayout(false);
        }
    }
}
