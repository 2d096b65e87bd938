/*
 * Lays out the form for writing a message at fixed positions, with no event handlers of its own.
 * The owning code fills the three recipient lists and wires the add, remove, send and cancel
 * buttons. It reads the chosen kind, subject, text and attachments through the internal fields.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.NemSMS.UI
{
    /// <summary>
    /// Writing a service message (NemSMS) or a digital post letter: its kind, up to three
    /// recipients, subject, text and attached files, and the buttons that send it or cancel.
    /// </summary>
    public class SendMessageControl : UserControl
    {
        private System.ComponentModel.Container components = null;
        private PrireRel.ObdeRa.Controls.Label labelType;
        /// <summary>
        /// Both radio buttons sit directly on this control, so Windows Forms keeps at most one
        /// checked, and neither starts checked.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonSMS;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonDigitalPost;
        private PrireRel.ObdeRa.Controls.Label labelRecipient;
        /// <summary>
        /// DropDownList style means a recipient can only be picked from the items the owner
        /// supplies, never typed in.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxRecipient1;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxRecipient2;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxRecipient3;
        private PrireRel.ObdeRa.Controls.Label labelSubject;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSubject;
        private PrireRel.ObdeRa.Controls.Label labelText;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxText;
        private PrireRel.ObdeRa.Controls.Label labelAttachments;
        internal System.Windows.Forms.ListBox listBoxAttachments;
        internal PrireRel.ObdeRa.Controls.Button buttonAddAttachment;
        internal PrireRel.ObdeRa.Controls.Button buttonRemoveAttachment;
        internal PrireRel.ObdeRa.Controls.Button buttonSend;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;

        public SendMessageControl()
        {
            InitializeComponent();
        }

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
        /// Tab order runs from the kind through the recipients, subject, text and attachments to
        /// Send and then Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            this.labelType = new PrireRel.ObdeRa.Controls.Label();
            this.radioButtonSMS = new PrireRel.ObdeRa.Controls.RadioButton();
            this.radioButtonDigitalPost = new PrireRel.ObdeRa.Controls.RadioButton();
            this.labelRecipient = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxRecipient1 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxRecipient2 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxRecipient3 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelSubject = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSubject = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelText = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxText = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAttachments = new PrireRel.ObdeRa.Controls.Label();
            this.listBoxAttachments = new System.Windows.Forms.ListBox();
            this.buttonAddAttachment = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemoveAttachment = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSend = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // labelType
            // 
            this.labelType.Location = new System.Drawing.Point(8, 12);
            this.labelType.Name = "labelType";
            this.labelType.Size = new System.Drawing.Size(80, 16);
            this.labelType.Text = "Type";
            // 
            // radioButtonSMS
            // 
            this.radioButtonSMS.Location = new System.Drawing.Point(96, 8);
            this.radioButtonSMS.Name = "radioButtonSMS";
            this.radioButtonSMS.Size = new System.Drawing.Size(100, 20);
            this.radioButtonSMS.TabIndex = 0;
            this.radioButtonSMS.Text = "NemSMS";
            // 
            // radioButtonDigitalPost
            // 
            this.radioButtonDigitalPost.Location = new System.Drawing.Point(204, 8);
            this.radioButtonDigitalPost.Name = "radioButtonDigitalPost";
            this.radioButtonDigitalPost.Size = new System.Drawing.Size(100, 20);
            this.radioButtonDigitalPost.TabIndex = 1;
            this.radioButtonDigitalPost.Text = "Digital Post";
            // 
            // labelRecipient
            // 
            this.labelRecipient.Location = new System.Drawing.Point(8, 40);
            this.labelRecipient.Name = "labelRecipient";
            this.labelRecipient.Size = new System.Drawing.Size(80, 16);
            this.labelRecipient.Text = "Modtager";
            // 
            // comboBoxRecipient1
            // 
            this.comboBoxRecipient1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxRecipient1.Location = new System.Drawing.Point(96, 36);
            this.comboBoxRecipient1.Name = "comboBoxRecipient1";
            this.comboBoxRecipient1.Size = new System.Drawing.Size(380, 20);
            this.comboBoxRecipient1.TabIndex = 2;
            // 
            // comboBoxRecipient2
            // 
            this.comboBoxRecipient2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxRecipient2.Location = new System.Drawing.Point(96, 60);
            this.comboBoxRecipient2.Name = "comboBoxRecipient2";
            this.comboBoxRecipient2.Size = new System.Drawing.Size(380, 20);
            this.comboBoxRecipient2.TabIndex = 3;
            // 
            // comboBoxRecipient3
            // 
            this.comboBoxRecipient3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxRecipient3.Location = new System.Drawing.Point(96, 84);
            this.comboBoxRecipient3.Name = "comboBoxRecipient3";
            this.comboBoxRecipient3.Size = new System.Drawing.Size(380, 20);
            this.comboBoxRecipient3.TabIndex = 4;
            // 
            // labelSubject
            // 
            this.labelSubject.Location = new System.Drawing.Point(8, 116);
            this.labelSubject.Name = "labelSubject";
            this.labelSubject.Size = new System.Drawing.Size(80, 16);
            this.labelSubject.Text = "Emne";
            // 
            // textBoxSubject
            // 
            this.textBoxSubject.Location = new System.Drawing.Point(96, 112);
            this.textBoxSubject.Name = "textBoxSubject";
            this.textBoxSubject.Size = new System.Drawing.Size(480, 20);
            this.textBoxSubject.TabIndex = 5;
            // 
            // labelText
            // 
            this.labelText.Location = new System.Drawing.Point(8, 144);
            this.labelText.Name = "labelText";
            this.labelText.Size = new System.Drawing.Size(80, 16);
            this.labelText.Text = "Tekst";
            // 
            // textBoxText
            // 
            this.textBoxText.Location = new System.Drawing.Point(96, 140);
            this.textBoxText.Multiline = true;
            this.textBoxText.Name = "textBoxText";
            this.textBoxText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBoxText.Size = new System.Drawing.Size(480, 140);
            this.textBoxText.TabIndex = 6;
            // 
            // labelAttachments
            // 
            this.labelAttachments.Location = new System.Drawing.Point(8, 292);
            this.labelAttachments.Name = "labelAttachments";
            this.labelAttachments.Size = new System.Drawing.Size(88, 30);
            this.labelAttachments.Text = "Vedhæftede filer";
            // 
            // listBoxAttachments
            // 
            this.listBoxAttachments.Location = new System.Drawing.Point(96, 288);
            this.listBoxAttachments.Name = "listBoxAttachments";
            this.listBoxAttachments.Size = new System.Drawing.Size(400, 64);
            this.listBoxAttachments.TabIndex = 7;
            // 
            // buttonAddAttachment
            // 
            this.buttonAddAttachment.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonAddAttachment.Location = new System.Drawing.Point(504, 288);
            this.buttonAddAttachment.Name = "buttonAddAttachment";
            this.buttonAddAttachment.Size = new System.Drawing.Size(72, 20);
            this.buttonAddAttachment.TabIndex = 8;
            this.buttonAddAttachment.Text = "&Tilføj";
            this.buttonAddAttachment.UseVisualStyleBackColor = false;
            // 
            // buttonRemoveAttachment
            // 
            this.buttonRemoveAttachment.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonRemoveAttachment.Location = new System.Drawing.Point(504, 314);
            this.buttonRemoveAttachment.Name = "buttonRemoveAttachment";
            this.buttonRemoveAttachment.Size = new System.Drawing.Size(72, 20);
            this.buttonRemoveAttachment.TabIndex = 9;
            this.buttonRemoveAttachment.Text = "&Fjern";
            this.buttonRemoveAttachment.UseVisualStyleBackColor = false;
            // 
            // buttonSend
            // 
            this.buttonSend.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSend.Location = new System.Drawing.Point(424, 368);
            this.buttonSend.Name = "buttonSend";
            this.buttonSend.Size = new System.Drawing.Size(72, 20);
            this.buttonSend.TabIndex = 10;
            this.buttonSend.Text = "&Send";
            this.buttonSend.UseVisualStyleBackColor = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonCancel.Location = new System.Drawing.Point(504, 368);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(72, 20);
            this.buttonCancel.TabIndex = 11;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // SendMessageControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.labelType);
            this.Controls.Add(this.radioButtonSMS);
            this.Controls.Add(this.radioButtonDigitalPost);
            this.Controls.Add(this.labelRecipient);
            this.Controls.Add(this.comboBoxRecipient1);
            this.Controls.Add(this.comboBoxRecipient2);
            this.Controls.Add(this.comboBoxRecipient3);
            this.Controls.Add(this.labelSubject);
            this.Controls.Add(this.textBoxSubject);
            this.Controls.Add(this.labelText);
            this.Controls.Add(this.textBoxText);
            this.Controls.Add(this.labelAttachments);
            this.Controls.Add(this.listBoxAttachments);
            this.Controls.Add(this.buttonAddAttachment);
            this.Controls.Add(this.buttonRemoveAttachment);
            this.Controls.Add(this.buttonSend);
            this.Controls.Add(this.buttonCancel);
            this.Name = "SendMessageControl";
            this.Size = new System.Drawing.Size(588, 400);
            this.ResumeLayout(false);
        }
    }
}
