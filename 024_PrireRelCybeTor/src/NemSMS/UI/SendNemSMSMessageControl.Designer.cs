namespace PrireRel.CybeTor.NemSMS.UI
{
    partial class SendNemSMSMessageControl
    {
        private System.ComponentModel.IContainer components = null;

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
            this.radioButtonEmailToCompany = new PrireRel.Controls.RadioButton();
            this.buttonAddAttachment = new PrireRel.Controls.Button();
            this.labelExtraRecipient = new PrireRel.Controls.Label();
            this.label2 = new PrireRel.Controls.Label();
            this.textBoxSubject = new PrireRel.Controls.TextBox();
            this.listBoxAttachment = new System.Windows.Forms.ListBox();
            this.comboBoxExtraRecipient = new PrireRel.Controls.ComboBox();
            this.richTextBoxContent = new PrireRel.Controls.RichTextBox();
            this.panel2 = new WELDAZO.Controls.Panel();
            this.panel1 = new WELDAZO.Controls.Panel();
            this.label1 = new PrireRel.Controls.Label();
            this.comboBox3rdExtraRecipient = new PrireRel.Controls.ComboBox();
            this.buttonRenoveAttachment = new PrireRel.Controls.Button();
            this.label3 = new PrireRel.Controls.Label();
            this.label2ndExtraRecipient = new PrireRel.Controls.Label();
            this.comboBox2ndExtraRecipient = new PrireRel.Controls.ComboBox();
            this.labelRecipient = new PrireRel.Controls.Label();
            this.label4 = new PrireRel.Controls.Label();
            this.radioButtonEmail = new PrireRel.Controls.RadioButton();
            this.radioButtonSMS = new PrireRel.Controls.RadioButton();
            this.comboBoxRecipient = new PrireRel.Controls.ComboBox();
            this.groupBoxMain = new PrireRel.Controls.GroupBox();
            this.controlClinicSelector = new PrireRel.CybeTor.Controls.ClinicSelector();
            this.labelPreviewMessageType = new PrireRel.Controls.Label();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.groupBoxMain.SuspendLayout();
            this.SuspendLayout();
            // 
            // radioButtonEmailToCompany
            // 
            this.radioButtonEmailToCompany.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonEmailToCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonEmailToCompany.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonEmailToCompany.Location = new System.Drawing.Point(437, 33);
            this.radioButtonEmailToCompany.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.radioButtonEmailToCompany.Name = "radioButtonEmailToCompany";
            this.radioButtonEmailToCompany.Size = new System.Drawing.Size(180, 21);
            this.radioButtonEmailToCompany.TabIndex = 4;
            this.radioButtonEmailToCompany.Text = "Digital Post (firma)";
            this.radioButtonEmailToCompany.UseVisualStyleBackColor = false;
            // 
            // buttonAddAttachment
            // 
            this.buttonAddAttachment.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonAddAttachment.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this.buttonAddAttachment.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAddAttachment.Location = new System.Drawing.Point(577, 233);
            this.buttonAddAttachment.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.buttonAddAttachment.Name = "buttonAddAttachment";
            this.buttonAddAttachment.Size = new System.Drawing.Size(36, 20);
            this.buttonAddAttachment.TabIndex = 16;
            this.buttonAddAttachment.Text = "+";
            this.buttonAddAttachment.UseVisualStyleBackColor = true;
            // 
            // labelExtraRecipient
            // 
            this.labelExtraRecipient.BackColor = System.Drawing.Color.Transparent;
            this.labelExtraRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelExtraRecipient.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelExtraRecipient.Location = new System.Drawing.Point(9, 106);
            this.labelExtraRecipient.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.labelExtraRecipient.Name = "labelExtraRecipient";
            this.labelExtraRecipient.Size = new System.Drawing.Size(144, 26);
            this.labelExtraRecipient.TabIndex = 8;
            this.labelExtraRecipient.Text = "Ekstra modtager";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label2.Location = new System.Drawing.Point(9, 204);
            this.label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(47, 17);
            this.label2.TabIndex = 12;
            this.label2.Text = "Emne";
            // 
            // textBoxSubject
            // 
            this.textBoxSubject.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.textBoxSubject.Font = new System.Drawing.Font("Verdana", 8F);
            this.textBoxSubject.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxSubject.Location = new System.Drawing.Point(168, 201);
            this.textBoxSubject.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.textBoxSubject.MaxLength = 50;
            this.textBoxSubject.Name = "textBoxSubject";
            this.textBoxSubject.Size = new System.Drawing.Size(445, 24);
            this.textBoxSubject.TabIndex = 13;
            // 
            // listBoxAttachment
            // 
            this.listBoxAttachment.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.listBoxAttachment.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listBoxAttachment.Font = new System.Drawing.Font("Verdana", 8F);
            this.listBoxAttachment.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.listBoxAttachment.ItemHeight = 16;
            this.listBoxAttachment.Location = new System.Drawing.Point(1, 1);
            this.listBoxAttachment.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.listBoxAttachment.Name = "listBoxAttachment";
            this.listBoxAttachment.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple;
            this.listBoxAttachment.Size = new System.Drawing.Size(399, 48);
            this.listBoxAttachment.TabIndex = 15;
            // 
            // comboBoxExtraRecipient
            // 
            this.comboBoxExtraRecipient.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.comboBoxExtraRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxExtraRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxExtraRecipient.FormattingEnabled = true;
            this.comboBoxExtraRecipient.Location = new System.Drawing.Point(168, 102);
            this.comboBoxExtraRecipient.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.comboBoxExtraRecipient.MaxDropDownItems = 25;
            this.comboBoxExtraRecipient.Name = "comboBoxExtraRecipient";
            this.comboBoxExtraRecipient.Size = new System.Drawing.Size(445, 24);
            this.comboBoxExtraRecipient.TabIndex = 9;
            // 
            // richTextBoxContent
            // 
            this.richTextBoxContent.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBoxContent.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBoxContent.Font = new System.Drawing.Font("Verdana", 8F);
            this.richTextBoxContent.Location = new System.Drawing.Point(1, 1);
            this.richTextBoxContent.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.richTextBoxContent.Name = "richTextBoxContent";
            this.richTextBoxContent.Size = new System.Drawing.Size(601, 323);
            this.richTextBoxContent.TabIndex = 18;
            this.richTextBoxContent.Text = "";
            // 
            // panel2
            // 
            this.panel2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.listBoxAttachment);
            this.panel2.Location = new System.Drawing.Point(168, 233);
            this.panel2.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panel2.Name = "panel2";
            this.panel2.Padding = new System.Windows.Forms.Padding(1);
            this.panel2.Size = new System.Drawing.Size(401, 50);
            this.panel2.TabIndex = 15;
            // 
            // panel1
            // 
            this.panel1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(55, 188, 254);
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.richTextBoxContent);
            this.panel1.Location = new System.Drawing.Point(12, 294);
            this.panel1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panel1.Name = "panel1";
            this.panel1.Padding = new System.Windows.Forms.Padding(1);
            this.panel1.Size = new System.Drawing.Size(603, 325);
            this.panel1.TabIndex = 18;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label1.Location = new System.Drawing.Point(9, 172);
            this.label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(144, 26);
            this.label1.TabIndex = 303;
            this.label1.Text = "Ekstra modtager";
            // 
            // comboBox3rdExtraRecipient
            // 
            this.comboBox3rdExtraRecipient.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.comboBox3rdExtraRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox3rdExtraRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBox3rdExtraRecipient.FormattingEnabled = true;
            this.comboBox3rdExtraRecipient.Location = new System.Drawing.Point(168, 169);
            this.comboBox3rdExtraRecipient.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.comboBox3rdExtraRecipient.MaxDropDownItems = 25;
            this.comboBox3rdExtraRecipient.Name = "comboBox3rdExtraRecipient";
            this.comboBox3rdExtraRecipient.Size = new System.Drawing.Size(445, 24);
            this.comboBox3rdExtraRecipient.TabIndex = 12;
            // 
            // buttonRenoveAttachment
            // 
            this.buttonRenoveAttachment.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonRenoveAttachment.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this.buttonRenoveAttachment.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRenoveAttachment.Location = new System.Drawing.Point(577, 261);
            this.buttonRenoveAttachment.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.buttonRenoveAttachment.Name = "buttonRenoveAttachment";
            this.buttonRenoveAttachment.Size = new System.Drawing.Size(36, 20);
            this.buttonRenoveAttachment.TabIndex = 17;
            this.buttonRenoveAttachment.Text = "-";
            this.buttonRenoveAttachment.UseVisualStyleBackColor = true;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 8F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label3.Location = new System.Drawing.Point(9, 236);
            this.label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(109, 17);
            this.label3.TabIndex = 14;
            this.label3.Text = "Vedhæft fil(er)";
            // 
            // label2ndExtraRecipient
            // 
            this.label2ndExtraRecipient.BackColor = System.Drawing.Color.Transparent;
            this.label2ndExtraRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.label2ndExtraRecipient.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label2ndExtraRecipient.Location = new System.Drawing.Point(9, 139);
            this.label2ndExtraRecipient.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label2ndExtraRecipient.Name = "label2ndExtraRecipient";
            this.label2ndExtraRecipient.Size = new System.Drawing.Size(144, 26);
            this.label2ndExtraRecipient.TabIndex = 10;
            this.label2ndExtraRecipient.Text = "Ekstra modtager";
            // 
            // comboBox2ndExtraRecipient
            // 
            this.comboBox2ndExtraRecipient.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.comboBox2ndExtraRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox2ndExtraRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBox2ndExtraRecipient.FormattingEnabled = true;
            this.comboBox2ndExtraRecipient.Location = new System.Drawing.Point(168, 135);
            this.comboBox2ndExtraRecipient.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.comboBox2ndExtraRecipient.MaxDropDownItems = 25;
            this.comboBox2ndExtraRecipient.Name = "comboBox2ndExtraRecipient";
            this.comboBox2ndExtraRecipient.Size = new System.Drawing.Size(445, 24);
            this.comboBox2ndExtraRecipient.TabIndex = 11;
            // 
            // labelRecipient
            // 
            this.labelRecipient.AutoSize = true;
            this.labelRecipient.BackColor = System.Drawing.Color.Transparent;
            this.labelRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelRecipient.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelRecipient.Location = new System.Drawing.Point(9, 73);
            this.labelRecipient.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.labelRecipient.Name = "labelRecipient";
            this.labelRecipient.Size = new System.Drawing.Size(74, 17);
            this.labelRecipient.TabIndex = 5;
            this.labelRecipient.Text = "Modtager";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8F);
            this.label4.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label4.Location = new System.Drawing.Point(9, 36);
            this.label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(96, 17);
            this.label4.TabIndex = 1;
            this.label4.Text = "Beskedtype:";
            // 
            // radioButtonEmail
            // 
            this.radioButtonEmail.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonEmail.Checked = true;
            this.radioButtonEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonEmail.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonEmail.Location = new System.Drawing.Point(241, 33);
            this.radioButtonEmail.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.radioButtonEmail.Name = "radioButtonEmail";
            this.radioButtonEmail.Size = new System.Drawing.Size(188, 21);
            this.radioButtonEmail.TabIndex = 3;
            this.radioButtonEmail.TabStop = true;
            this.radioButtonEmail.Text = "Digital Post (privat)";
            this.radioButtonEmail.UseVisualStyleBackColor = false;
            // 
            // radioButtonSMS
            // 
            this.radioButtonSMS.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonSMS.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonSMS.Location = new System.Drawing.Point(168, 33);
            this.radioButtonSMS.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.radioButtonSMS.Name = "radioButtonSMS";
            this.radioButtonSMS.Size = new System.Drawing.Size(65, 21);
            this.radioButtonSMS.TabIndex = 2;
            this.radioButtonSMS.Text = "SMS";
            this.radioButtonSMS.UseVisualStyleBackColor = false;
            // 
            // comboBoxRecipient
            // 
            this.comboBoxRecipient.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.comboBoxRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxRecipient.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxRecipient.FormattingEnabled = true;
            this.comboBoxRecipient.Location = new System.Drawing.Point(168, 69);
            this.comboBoxRecipient.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.comboBoxRecipient.MaxDropDownItems = 25;
            this.comboBoxRecipient.Name = "comboBoxRecipient";
            this.comboBoxRecipient.Size = new System.Drawing.Size(295, 24);
            this.comboBoxRecipient.TabIndex = 6;
            // 
            // groupBoxMain
            // 
            this.groupBoxMain.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.groupBoxMain.Controls.Add(this.label4);
            this.groupBoxMain.Controls.Add(this.panel2);
            this.groupBoxMain.Controls.Add(this.controlClinicSelector);
            this.groupBoxMain.Controls.Add(this.panel1);
            this.groupBoxMain.Controls.Add(this.comboBoxRecipient);
            this.groupBoxMain.Controls.Add(this.label1);
            this.groupBoxMain.Controls.Add(this.comboBoxExtraRecipient);
            this.groupBoxMain.Controls.Add(this.comboBox3rdExtraRecipient);
            this.groupBoxMain.Controls.Add(this.textBoxSubject);
            this.groupBoxMain.Controls.Add(this.buttonRenoveAttachment);
            this.groupBoxMain.Controls.Add(this.radioButtonSMS);
            this.groupBoxMain.Controls.Add(this.label3);
            this.groupBoxMain.Controls.Add(this.buttonAddAttachment);
            this.groupBoxMain.Controls.Add(this.label2);
            this.groupBoxMain.Controls.Add(this.radioButtonEmail);
            this.groupBoxMain.Controls.Add(this.label2ndExtraRecipient);
            this.groupBoxMain.Controls.Add(this.labelPreviewMessageType);
            this.groupBoxMain.Controls.Add(this.labelExtraRecipient);
            this.groupBoxMain.Controls.Add(this.comboBox2ndExtraRecipient);
            this.groupBoxMain.Controls.Add(this.radioButtonEmailToCompany);
            this.groupBoxMain.Controls.Add(this.labelRecipient);
            this.groupBoxMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxMain.Location = new System.Drawing.Point(0, 0);
            this.groupBoxMain.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.groupBoxMain.Name = "groupBoxMain";
            this.groupBoxMain.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.groupBoxMain.Size = new System.Drawing.Size(624, 630);
            this.groupBoxMain.TabIndex = 306;
            this.groupBoxMain.TabStop = false;
            this.groupBoxMain.Text = "Digital besked";
            // 
            // controlClinicSelector
            // 
            this.controlClinicSelector.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
            this.controlClinicSelector.Clinic = null;
            this.controlClinicSelector.ClinicId = null;
            this.controlClinicSelector.Location = new System.Drawing.Point(168, 68);
            this.controlClinicSelector.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.controlClinicSelector.Name = "controlClinicSelector";
            this.controlClinicSelector.Size = new System.Drawing.Size(448, 27);
            this.controlClinicSelector.TabIndex = 7;
            this.controlClinicSelector.Visible = false;
            // 
            // labelPreviewMessageType
            // 
            this.labelPreviewMessageType.AutoSize = true;
            this.labelPreviewMessageType.BackColor = System.Drawing.Color.Transparent;
            this.labelPreviewMessageType.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelPreviewMessageType.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelPreviewMessageType.Location = new System.Drawing.Point(166, 36);
            this.labelPreviewMessageType.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.labelPreviewMessageType.Name = "labelPreviewMessageType";
            this.labelPreviewMessageType.Size = new System.Drawing.Size(0, 17);
            this.labelPreviewMessageType.TabIndex = 304;
            // 
            // SendNemSMSMessageControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxMain);
            this.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.Name = "SendNemSMSMessageControl";
            this.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.Size = new System.Drawing.Size(624, 630);
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.groupBoxMain.ResumeLayout(false);
            this.groupBoxMain.PerformLayout();
            this.ResumeLayout(false);
        }

        #endregion

        internal PrireRel.Controls.RadioButton radioButtonEmailToCompany;
        internal PrireRel.Controls.Button buttonAddAttachment;
        internal PrireRel.Controls.Label labelExtraRecipient;
        private PrireRel.Controls.Label label2;
        internal PrireRel.Controls.TextBox textBoxSubject;
        internal System.Windows.Forms.ListBox listBoxAttachment;
        internal PrireRel.Controls.ComboBox comboBoxExtraRecipient;
        internal PrireRel.Controls.RichTextBox richTextBoxContent;
        internal PrireRel.Controls.RadioButton radioButtonEmail;
        internal PrireRel.Controls.RadioButton radioButtonSMS;
        private PrireRel.Controls.Label label4;
        private PrireRel.Controls.Label label3;
        private PrireRel.Controls.Label labelRecipient;
        internal PrireRel.CybeTor.Controls.ClinicSelector controlClinicSelector;
        internal PrireRel.Controls.ComboBox comboBoxRecipient;
        internal PrireRel.Controls.Label label2ndExtraRecipient;
        internal PrireRel.Controls.ComboBox comboBox2ndExtraRecipient;
        internal PrireRel.Controls.Button buttonRenoveAttachment;
        internal PrireRel.Controls.Label label1;
        internal PrireRel.Controls.ComboBox comboBox3rdExtraRecipient;
        private WELDAZO.Controls.Panel panel1;
        private WELDAZO.Controls.Panel panel2;
        private PrireRel.Controls.GroupBox groupBoxMain;
        internal PrireRel.Controls.Label labelPreviewMessageType;
    }
}
