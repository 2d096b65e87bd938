using System;
using System.Drawing;
using System.Windows.Forms;
using System.Collections.Generic;

using System.Transactions;
using System.Security.Principal;

using Microsoft.Win32;


using PrireRel.ObdeRa.Framework;




using System.Security.Cryptography;





using System.Net.Http;
using System.Net.Http.Headers;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : System.Windows.Forms.UserControl
    {
        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponentPart5()
        {
            this.groupBoxAdministrationSecondaryAddress.Controls.Add(this.labelSecondaryCity);
            this.groupBoxAdministrationSecondaryAddress.Controls.Add(this.label26);
            this.groupBoxAdministrationSecondaryAddress.Controls.Add(this.textBoxSecondaryAddress);
            this.groupBoxAdministrationSecondaryAddress.Controls.Add(this.label24);
            this.groupBoxAdministrationSecondaryAddress.Location = new System.Drawing.Point(371, 194);
            this.groupBoxAdministrationSecondaryAddress.Name = "groupBoxAdministrationSecondaryAddress";
            this.groupBoxAdministrationSecondaryAddress.Size = new System.Drawing.Size(484, 77);
            this.groupBoxAdministrationSecondaryAddress.TabIndex = 10;
            this.groupBoxAdministrationSecondaryAddress.TabStop = false;
            this.groupBoxAdministrationSecondaryAddress.Text = "Sekundær adresse";
            // 
            // textBoxSecondaryZipCode
            // 
            this.textBoxSecondaryZipCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSecondaryZipCode.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxSecondaryZipCode, true);
            this.guiValidator1.SetIsZIP(this.textBoxSecondaryZipCode, true);
            this.textBoxSecondaryZipCode.Location = new System.Drawing.Point(75, 46);
            this.textBoxSecondaryZipCode.MaxLength = 4;
            this.textBoxSecondaryZipCode.Name = "textBoxSecondaryZipCode";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSecondaryZipCode, true);
            this.textBoxSecondaryZipCode.Size = new System.Drawing.Size(40, 22);
            this.textBoxSecondaryZipCode.TabIndex = 3;
            // 
            // labelSecondaryCity
            // 
            this.labelSecondaryCity.BackColor = System.Drawing.Color.Transparent;
            this.labelSecondaryCity.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSecondaryCity.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSecondaryCity.Location = new System.Drawing.Point(120, 47);
            this.labelSecondaryCity.Name = "labelSecondaryCity";
            this.labelSecondaryCity.Size = new System.Drawing.Size(195, 16);
            this.labelSecondaryCity.TabIndex = 4;
            // 
            // label26
            // 
            this.label26.BackColor = System.Drawing.Color.Transparent;
            this.label26.Font = new System.Drawing.Font("Verdana", 7F);
            this.label26.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label26.Location = new System.Drawing.Point(16, 46);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(48, 10);
            this.label26.TabIndex = 2;
            this.label26.Text = "Postnr.";
            // 
            // textBoxSecondaryAddress
            // 
            this.textBoxSecondaryAddress.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSecondaryAddress.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSecondaryAddress.Location = new System.Drawing.Point(75, 24);
            this.textBoxSecondaryAddress.MaxLength = 100;
            this.textBoxSecondaryAddress.Name = "textBoxSecondaryAddress";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSecondaryAddress, true);
            this.textBoxSecondaryAddress.Size = new System.Drawing.Size(240, 22);
            this.textBoxSecondaryAddress.TabIndex = 1;
            // 
            // label24
            // 
            this.label24.BackColor = System.Drawing.Color.Transparent;
            this.label24.Font = new System.Drawing.Font("Verdana", 7F);
            this.label24.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label24.Location = new System.Drawing.Point(16, 24);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(72, 10);
            this.label24.TabIndex = 0;
            this.label24.Text = "Adresse";
            // 
            // groupBoxAdministrationDKAL
            // 
            this.groupBoxAdministrationDKAL.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxAdministrationDKAL.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxAdministrationDKAL.Controls.Add(this.checkBoxLockRecipients);
            this.groupBoxAdministrationDKAL.Controls.Add(this.label11);
            this.groupBoxAdministrationDKAL.Controls.Add(this.labelSecondaryDKALRecipient);
            this.groupBoxAdministrationDKAL.Controls.Add(this.labelPrimaryDKALRecipient);
            this.groupBoxAdministrationDKAL.Controls.Add(this.comboBoxSecondaryDKALRecipient);
            this.groupBoxAdministrationDKAL.Controls.Add(this.checkBoxIsDKALSMSSubscriber);
            this.groupBoxAdministrationDKAL.Controls.Add(this.checkBoxIsDKALMailSubscriber);
            this.groupBoxAdministrationDKAL.Controls.Add(this.labelNotificationRecipient);
            this.groupBoxAdministrationDKAL.Controls.Add(this.labelSubscriptionStatus);
            this.groupBoxAdministrationDKAL.Controls.Add(this.comboBoxPrimaryDKALRecipient);
            this.groupBoxAdministrationDKAL.Controls.Add(this.comboBoxNotificationRecipient);
            this.groupBoxAdministrationDKAL.Location = new System.Drawing.Point(0, 103);
            this.groupBoxAdministrationDKAL.Name = "groupBoxAdministrationDKAL";
            this.groupBoxAdministrationDKAL.Size = new System.Drawing.Size(372, 168);
            this.groupBoxAdministrationDKAL.TabIndex = 4;
            this.groupBoxAdministrationDKAL.TabStop = false;
            this.groupBoxAdministrationDKAL.Text = "Digital Post/NemSMS";
            // 
            // checkBoxLockRecipients
            // 
            this.checkBoxLockRecipients.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLockRecipients.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxLockRecipients.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLockRecipients.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLockRecipients.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxLockRecipients.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLockRecipients.Location = new System.Drawing.Point(261, 46);
            this.checkBoxLockRecipients.Name = "checkBoxLockRecipients";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLockRecipients, true);
            this.checkBoxLockRecipients.Size = new System.Drawing.Size(108, 24);
            this.checkBoxLockRecipients.TabIndex = 10;
            this.checkBoxLockRecipients.Text = "Manuel styring";
            this.checkBoxLockRecipients.UseVisualStyleBackColor = false;
            this.checkBoxLockRecipients.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
                        // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 7F);
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(16, 56);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(351, 18);
            this.label11.TabIndex = 9;
            this.label11.Text = "Automatiske aktivitetsbeskeder";
            // 
            // labelSecondaryDKALRecipient
            // 
            this.labelSecondaryDKALRecipient.BackColor = System.Drawing.Color.Transparent;
            this.labelSecondaryDKALRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSecondaryDKALRecipient.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSecondaryDKALRecipient.Location = new System.Drawing.Point(16, 129);
            this.labelSecondaryDKALRecipient.Name = "labelSecondaryDKALRecipient";
            this.labelSecondaryDKALRecipient.Size = new System.Drawing.Size(150, 16);
            this.labelSecondaryDKALRecipient.TabIndex = 7;
            this.labelSecondaryDKALRecipient.Text = "Anden ekstra modtager";
            // 
            // labelPrimaryDKALRecipient
            // 
            this.labelPrimaryDKALRecipient.BackColor = System.Drawing.Color.Transparent;
            this.labelPrimaryDKALRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPrimaryDKALRecipient.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPrimaryDKALRecipient.Location = new System.Drawing.Point(16, 104);
            this.labelPrimaryDKALRecipient.Name = "labelPrimaryDKALRecipient";
            this.labelPrimaryDKALRecipient.Size = new System.Drawing.Size(150, 17);
            this.labelPrimaryDKALRecipient.TabIndex = 5;
            this.labelPrimaryDKALRecipient.Text = "Første ekstra modtager";
            // 
            // comboBoxSecondaryDKALRecipient
            // 
            this.comboBoxSecondaryDKALRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSecondaryDKALRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSecondaryDKALRecipient.FormattingEnabled = true;
            this.comboBoxSecondaryDKALRecipient.ItemHeight = 14;
            this.comboBoxSecondaryDKALRecipient.Items.AddRange(new object[] {
            "Odd",
            "Even",
            "Any"});
            this.comboBoxSecondaryDKALRecipient.Location = new System.Drawing.Point(172, 126);
            this.comboBoxSecondaryDKALRecipient.MaxDropDownItems = 25;
            this.comboBoxSecondaryDKALRecipient.Name = "comboBoxSecondaryDKALRecipient";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSecondaryDKALRecipient, true);
            this.comboBoxSecondaryDKALRecipient.Size = new System.Drawing.Size(197, 19);
            this.comboBoxSecondaryDKALRecipient.TabIndex = 8;
            // 
            // checkBoxIsDKALSMSSubscriber
            // 
            this.checkBoxIsDKALSMSSubscriber.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxIsDKALSMSSubscriber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxIsDKALSMSSubscriber.Enabled = false;
            this.checkBoxIsDKALSMSSubscriber.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxIsDKALSMSSubscriber.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxIsDKALSMSSubscriber.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxIsDKALSMSSubscriber.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxIsDKALSMSSubscriber.Location = new System.Drawing.Point(172, 19);
            this.checkBoxIsDKALSMSSubscriber.Name = "checkBoxIsDKALSMSSubscriber";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxIsDKALSMSSubscriber, true);
            this.checkBoxIsDKALSMSSubscriber.Size = new System.Drawing.Size(85, 24);
            this.checkBoxIsDKALSMSSubscriber.TabIndex = 1;
            this.checkBoxIsDKALSMSSubscriber.Text = "NemSMS";
            this.checkBoxIsDKALSMSSubscriber.UseVisualStyleBackColor = false;
            this.checkBoxIsDKALSMSSubscriber.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxIsDKALMailSubscriber
            // 
            this.checkBoxIsDKALMailSubscriber.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxIsDKALMailSubscriber.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxIsDKALMailSubscriber.Enabled = false;
            this.checkBoxIsDKALMailSubscriber.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxIsDKALMailSubscriber.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxIsDKALMailSubscriber.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxIsDKALMailSubscriber.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxIsDKALMailSubscriber.Location = new System.Drawing.Point(284, 19);
            this.checkBoxIsDKALMailSubscriber.Name = "checkBoxIsDKALMailSubscriber";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxIsDKALMailSubscriber, true);
            this.checkBoxIsDKALMailSubscriber.Size = new System.Drawing.Size(85, 24);
            this.checkBoxIsDKALMailSubscriber.TabIndex = 2;
            this.checkBoxIsDKALMailSubscriber.Text = "Digital Post";
            this.checkBoxIsDKALMailSubscriber.UseVisualStyleBackColor = false;
            this.checkBoxIsDKALMailSubscriber.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelNotificationRecipient
            // 
            this.labelNotificationRecipient.BackColor = System.Drawing.Color.Transparent;
            this.labelNotificationRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelNotificationRecipient.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelNotificationRecipient.Location = new System.Drawing.Point(16, 79);
            this.labelNotificationRecipient.Name = "labelNotificationRecipient";
            this.labelNotificationRecipient.Size = new System.Drawing.Size(150, 18);
            this.labelNotificationRecipient.TabIndex = 3;
            this.labelNotificationRecipient.Text = "Primær modtager";
            // 
            // labelSubscriptionStatus
            // 
            this.labelSubscriptionStatus.BackColor = System.Drawing.Color.Transparent;
            this.labelSubscriptionStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSubscriptionStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSubscriptionStatus.Location = new System.Drawing.Point(16, 25);
            this.labelSubscriptionStatus.Name = "labelSubscriptionStatus";
            this.labelSubscriptionStatus.Size = new System.Drawing.Size(107, 16);
            this.labelSubscriptionStatus.TabIndex = 0;
            this.labelSubscriptionStatus.Text = "Tilmeldingsstatus";
            // 
            // comboBoxPrimaryDKALRecipient
            // 
            this.comboBoxPrimaryDKALRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPrimaryDKALRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxPrimaryDKALRecipient.FormattingEnabled = true;
            this.comboBoxPrimaryDKALRecipient.ItemHeight = 14;
            this.comboBoxPrimaryDKALRecipient.Items.AddRange(new object[] {
            "8-12",
            "13-16"});
            this.comboBoxPrimaryDKALRecipient.Location = new System.Drawing.Point(172, 101);
            this.comboBoxPrimaryDKALRecipient.MaxDropDownItems = 25;
            this.comboBoxPrimaryDKALRecipient.Name = "comboBoxPrimaryDKALRecipient";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxPrimaryDKALRecipient, true);
            this.comboBoxPrimaryDKALRecipient.Size = new System.Drawing.Size(197, 19);
            this.comboBoxPrimaryDKALRecipient.TabIndex = 6;
            // 
            // comboBoxNotificationRecipient
            // 
            this.comboBoxNotificationRecipient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxNotificationRecipient.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxNotificationRecipient.FormattingEnabled = true;
            this.comboBoxNotificationRecipient.ItemHeight = 14;
            this.comboBoxNotificationRecipient.Items.AddRange(new object[] {
            "Odd",
            "Even",
            "Any"});
            this.comboBoxNotificationRecipient.Location = new System.Drawing.Point(172, 76);
            this.comboBoxNotificationRecipient.MaxDropDownItems = 25;
            this.comboBoxNotificationRecipient.Name = "comboBoxNotificationRecipient";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxNotificationRecipient, true);
            this.comboBoxNotificationRecipient.Size = new System.Drawing.Size(197, 19);
            this.comboBoxNotificationRecipient.TabIndex = 4;
            // 
            // groupBoxAdministrationPreferredTime
            // 
            this.groupBoxAdministrationPreferredTime.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxSunday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxMonday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxFriday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxWednesday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxSaturday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxThursday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.comboBoxPreferredTime);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.comboBoxPreferredTimeWeek);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.checkBoxTuesday);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.label50);
            this.groupBoxAdministrationPreferredTime.Controls.Add(this.label51);
            this.groupBoxAdministrationPreferredTime.Location = new System.Drawing.Point(0, 1);
            this.groupBoxAdministrationPreferredTime.Name = "groupBoxAdministrationPreferredTime";
            this.groupBoxAdministrationPreferredTime.Size = new System.Drawing.Size(372, 120);
            this.groupBoxAdministrationPreferredTime.TabIndex = 3;
            this.groupBoxAdministrationPreferredTime.TabStop = false;
            this.groupBoxAdministrationPreferredTime.Text = "Foretrukken tid";
            // 
            // checkBoxSunday
            // 
            this.checkBoxSunday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSunday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxSunday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSunday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSunday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSunday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSunday.Location = new System.Drawing.Point(231, 56);
            this.checkBoxSunday.Name = "checkBoxSunday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSunday, true);
            this.checkBoxSunday.Size = new System.Drawing.Size(65, 24);
            this.checkBoxSunday.TabIndex = 10;
            this.checkBoxSunday.Text = "Søndag";
            this.checkBoxSunday.UseVisualStyleBackColor = false;
            this.checkBoxSunday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSunday.Visible = false;
            // 
            // checkBoxMonday
            // 
            this.checkBoxMonday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMonday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMonday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMonday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMonday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMonday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMonday.Location = new System.Drawing.Point(18, 56);
            this.checkBoxMonday.Name = "checkBoxMonday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMonday, true);
            this.checkBoxMonday.Size = new System.Drawing.Size(65, 24);
            this.checkBoxMonday.TabIndex = 4;
            this.checkBoxMonday.Text = "Mandag";
            this.checkBoxMonday.UseVisualStyleBackColor = false;
            this.checkBoxMonday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxFriday
            // 
            this.checkBoxFriday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFriday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxFriday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFriday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFriday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFriday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFriday.Location = new System.Drawing.Point(160, 56);
            this.checkBoxFriday.Name = "checkBoxFriday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFriday, true);
            this.checkBoxFriday.Size = new System.Drawing.Size(65, 24);
            this.checkBoxFriday.TabIndex = 8;
            this.checkBoxFriday.Text = "Fredag";
            this.checkBoxFriday.UseVisualStyleBackColor = false;
            this.checkBoxFriday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxWednesday
            // 
            this.checkBoxWednesday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxWednesday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxWednesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxWednesday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxWednesday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxWednesday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxWednesday.Location = new System.Drawing.Point(89, 56);
            this.checkBoxWednesday.Name = "checkBoxWednesday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxWednesday, true);
            this.checkBoxWednesday.Size = new System.Drawing.Size(65, 25);
            this.checkBoxWednesday.TabIndex = 6;
            this.checkBoxWednesday.Text = "Onsdag";
            this.checkBoxWednesday.UseVisualStyleBackColor = false;
            this.checkBoxWednesday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxSaturday
            // 
            this.checkBoxSaturday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSaturday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxSaturday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSaturday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSaturday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSaturday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSaturday.Location = new System.Drawing.Point(160, 76);
            this.checkBoxSaturday.Name = "checkBoxSaturday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSaturday, true);
            this.checkBoxSaturday.Size = new System.Drawing.Size(65, 24);
            this.checkBoxSaturday.TabIndex = 9;
            this.checkBoxSaturday.Text = "Lørdag";
            this.checkBoxSaturday.UseVisualStyleBackColor = false;
            this.checkBoxSaturday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSaturday.Visible = false;
            // 
            // checkBoxThursday
            // 
            this.checkBoxThursday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxThursday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxThursday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxThursday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxThursday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxThursday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxThursday.Location = new System.Drawing.Point(88, 76);
            this.checkBoxThursday.Name = "checkBoxThursday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxThursday, true);
            this.checkBoxThursday.Size = new System.Drawing.Size(66, 24);
            this.checkBoxThursday.TabIndex = 7;
            this.checkBoxThursday.Text = "Torsdag";
            this.checkBoxThursday.UseVisualStyleBackColor = false;
            this.checkBoxThursday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // comboBoxPreferredTime
            // 
            this.comboBoxPreferredTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPreferredTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxPreferredTime.ItemHeight = 14;
            this.comboBoxPreferredTime.Items.AddRange(new object[] {
            "8-12",
            "13-16"});
            this.comboBoxPreferredTime.Location = new System.Drawing.Point(261, 29);
            this.comboBoxPreferredTime.MaxDropDownItems = 25;
            this.comboBoxPreferredTime.Name = "comboBoxPreferredTime";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxPreferredTime, true);
            this.comboBoxPreferredTime.Size = new System.Drawing.Size(80, 19);
            this.comboBoxPreferredTime.TabIndex = 3;
            // 
            // comboBoxPreferredTimeWeek
            // 
            this.comboBoxPreferredTimeWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPreferredTimeWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxPreferredTimeWeek.ItemHeight = 14;
            this.comboBoxPreferredTimeWeek.Items.AddRange(new object[] {
            "Odd",
            "Even",
            "Any"});
            this.comboBoxPreferredTimeWeek.Location = new System.Drawing.Point(74, 28);
            this.comboBoxPreferredTimeWeek.MaxDropDownItems = 25;
            this.comboBoxPreferredTimeWeek.Name = "comboBoxPreferredTimeWeek";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxPreferredTimeWeek, true);
            this.comboBoxPreferredTimeWeek.Size = new System.Drawing.Size(80, 19);
            this.comboBoxPreferredTimeWeek.TabIndex = 1;
            // 
            // checkBoxTuesday
            // 
            this.checkBoxTuesday.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxTuesday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxTuesday.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxTuesday.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxTuesday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxTuesday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxTuesday.Location = new System.Drawing.Point(18, 77);
            this.checkBoxTuesday.Name = "checkBoxTuesday";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxTuesday, true);
            this.checkBoxTuesday.Size = new System.Drawing.Size(65, 24);
            this.checkBoxTuesday.TabIndex = 5;
            this.checkBoxTuesday.Text = "Tirsdag";
            this.checkBoxTuesday.UseVisualStyleBackColor = false;
            this.checkBoxTuesday.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label50
            // 
            this.label50.BackColor = System.Drawing.Color.Transparent;
            this.label50.Font = new System.Drawing.Font("Verdana", 7F);
            this.label50.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label50.Location = new System.Drawing.Point(186, 32);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(80, 16);
            this.label50.TabIndex = 2;
            this.label50.Text = "Interval";
            // 
            // label51
            // 
            this.label51.BackColor = System.Drawing.Color.Transparent;
            this.label51.Font = new System.Drawing.Font("Verdana", 7F);
            this.label51.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label51.Location = new System.Drawing.Point(16, 32);
            this.label51.Name = "label51";
            this.label51.Size = new System.Drawing.Size(64, 16);
            this.label51.TabIndex = 0;
            this.label51.Text = "Uge";
            // 
            // groupBoxAdministrationStatus
            // 
            this.groupBoxAdministrationStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxAdministrationStatus.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxProtectedAddress);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxIsPhoneNumberProtected);
            this.groupBoxAdministrationStatus.Controls.Add(this.CheckBoxYesNoAllowJournal);
            this.groupBoxAdministrationStatus.Controls.Add(this.label52);
            this.groupBoxAdministrationStatus.Controls.Add(this.label53);
            this.groupBoxAdministrationStatus.Controls.Add(this.label54);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxIsManualEditingAllowed);
            this.groupBoxAdministrationStatus.Controls.Add(this.comboBoxForwardMunicipal);
            this.groupBoxAdministrationStatus.Controls.Add(this.CheckBoxYesNoPermissionToForward);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxPassive);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxArchived);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxNotArchived);
            this.groupBoxAdministrationStatus.Controls.Add(this.checkBoxActive);
            this.groupBoxAdministrationStatus.Location = new System.Drawing.Point(371, 1);
            this.groupBoxAdministrationStatus.Name = "groupBoxAdministrationStatus";
            this.groupBoxAdministrationStatus.Size = new System.Drawing.Size(484, 216);
            this.groupBoxAdministrationStatus.TabIndex = 5;
            this.groupBoxAdministrationStatus.TabStop = false;
            this.groupBoxAdministrationStatus.Text = "Status";
            // 
            // checkBoxProtectedAddress
            // 
            this.checkBoxProtectedAddress.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxProtectedAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxProtectedAddress.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxProtectedAddress.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxProtectedAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxProtectedAddress.Location = new System.Drawing.Point(8, 90);
            this.checkBoxProtectedAddress.Name = "checkBoxProtectedAddress";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxProtectedAddress, true);
            this.checkBoxProtectedAddress.Size = new System.Drawing.Size(155, 24);
            this.checkBoxProtectedAddress.TabIndex = 4;
            this.checkBoxProtectedAddress.Text = "Hemmelig adresse";
            this.checkBoxProtectedAddress.UseVisualStyleBackColor = false;
            this.checkBoxProtectedAddress.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxIsPhoneNumberProtected
            // 
            this.checkBoxIsPhoneNumberProtected.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxIsPhoneNumberProtected.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxIsPhoneNumberProtected.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxIsPhoneNumberProtected.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxIsPhoneNumberProtected.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxIsPhoneNumberProtected.Location = new System.Drawing.Point(8, 73);
            this.checkBoxIsPhoneNumberProtected.Name = "checkBoxIsPhoneNumberProtected";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxIsPhoneNumberProtected, true);
            this.checkBoxIsPhoneNumberProtected.Size = new System.Drawing.Size(155, 24);
            this.checkBoxIsPhoneNumberProtected.TabIndex = 3;
            this.checkBoxIsPhoneNumberProtected.Text = "Hemmeligt telefonnummer";
            this.checkBoxIsPhoneNumberProtected.UseVisualStyleBackColor = false;
            this.checkBoxIsPhoneNumberProtected.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoAllowJournal
            // 
            this.CheckBoxYesNoAllowJournal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoAllowJournal.Location = new System.Drawing.Point(288, 170);
            this.CheckBoxYesNoAllowJournal.Name = "CheckBoxYesNoAllowJournal";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoAllowJournal, true);
            this.CheckBoxYesNoAllowJournal.NullableBoolean = null;
            this.CheckBoxYesNoAllowJournal.NullableValue = null;
            this.CheckBoxYesNoAllowJournal.Size = new System.Drawing.Size(84, 22);
            this.CheckBoxYesNoAllowJournal.TabIndex = 11;
            this.CheckBoxYesNoAllowJournal.UseMorFarLabels = false;
            this.CheckBoxYesNoAllowJournal.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label52
            // 
            this.label52.BackColor = System.Drawing.Color.Transparent;
            this.label52.Font = new System.Drawing.Font("Verdana", 7F);
            this.label52.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label52.Location = new System.Drawing.Point(8, 174);
            this.label52.Name = "label52";
            this.label52.Size = new System.Drawing.Size(288, 16);
            this.label52.TabIndex = 10;
            this.label52.Text = "Tilladelse til at indhente journal fra tidligere kommune";
            // 
            // label53
            // 
            this.label53.BackColor = System.Drawing.Color.Transparent;
            this.label53.Font = new System.Drawing.Font("Verdana", 7F);
            this.label53.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label53.Location = new System.Drawing.Point(8, 117);
            this.label53.Name = "label53";
            this.label53.Size = new System.Drawing.Size(288, 16);
            this.label53.TabIndex = 6;
            this.label53.Text = "Tilladelse til at videresende journalen til anden kommune";
            // 
            // label54
            // 
            this.label54.BackColor = System.Drawing.Color.Transparent;
            this.label54.Font = new System.Drawing.Font("Verdana", 7F);
            this.label54.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label54.Location = new System.Drawing.Point(8, 147);
            this.label54.Name = "label54";
            this.label54.Size = new System.Drawing.Size(107, 16);
            this.label54.TabIndex = 8;
            this.label54.Text = "Kommune";
            // 
            // checkBoxIsManualEditingAllowed
            // 
            this.checkBoxIsManualEditingAllowed.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxIsManualEditingAllowed.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxIsManualEditingAllowed.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxIsManualEditingAllowed.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxIsManualEditingAllowed.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxIsManualEditingAllowed.Location = new System.Drawing.Point(8, 56);
            this.checkBoxIsManualEditingAllowed.Name = "checkBoxIsManualEditingAllowed";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxIsManualEditingAllowed, true);
            this.checkBoxIsManualEditingAllowed.Size = new System.Drawing.Size(224, 24);
            this.checkBoxIsManualEditingAllowed.TabIndex = 2;
            this.checkBoxIsManualEditingAllowed.Text = "Tillad manuel redigering af stamkort";
            this.checkBoxIsManualEditingAllowed.UseVisualStyleBackColor = false;
            this.checkBoxIsManualEditingAllowed.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // comboBoxForwardMunicipal
            // 
            this.comboBoxForwardMunicipal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxForwardMunicipal.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxForwardMunicipal.ItemHeight = 14;
            this.comboBoxForwardMunicipal.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
            this.comboBoxForwardMunicipal.Location = new System.Drawing.Point(184, 143);
            this.comboBoxForwardMunicipal.MaxDropDownItems = 25;
            this.comboBoxForwardMunicipal.Name = "comboBoxForwardMunicipal";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxForwardMunicipal, true);
            this.comboBoxForwardMunicipal.Size = new System.Drawing.Size(183, 19);
            this.comboBoxForwardMunicipal.TabIndex = 9;
            // CheckBoxYesNoPermissionToForward
            this.CheckBoxYesNoPermissionToForward.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoPermissionToForward.Location = new System.Drawing.Point(288, 112);
            this.CheckBoxYesNoPermissionToForward.Name = "CheckBoxYesNoPermissionToForward";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoPermissionToForward, true);
            this.CheckBoxYesNoPermissionToForward.NullableBoolean = null;
            this.CheckBoxYesNoPermissionToForward.NullableValue = null;
            this.CheckBoxYesNoPermissionToForward.Size = new System.Drawing.Size(84, 24);
            this.CheckBoxYesNoPermissionToForward.TabIndex = 7;
            this.CheckBoxYesNoPermissionToForward.UseMorFarLabels = false;
            this.CheckBoxYesNoPermissionToForward.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPassive
            // 
            this.checkBoxPassive.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPassive.Enabled = false;
            this.checkBoxPassive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPassive.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPassive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxPassive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPassive.Location = new System.Drawing.Point(128, 36);
            this.checkBoxPassive.Name = "checkBoxPassive";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPassive, true);
            this.checkBoxPassive.Size = new System.Drawing.Size(59, 24);
            this.checkBoxPassive.TabIndex = 1;
            this.checkBoxPassive.Text = "Passiv";
            this.checkBoxPassive.UseVisualStyleBackColor = false;
            this.checkBoxPassive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPassive.CheckedChanged += new System.EventHandler(this.checkBoxPassive_CheckedChanged);
            // 
            // checkBoxArchived
            // 
            this.checkBoxArchived.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxArchived.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxArchived.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxArchived.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxArchived.Location = new System.Drawing.Point(8, 16);
            this.checkBoxArchived.Name = "checkBoxArchived";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxArchived, true);
            this.checkBoxArchived.Size = new System.Drawing.Size(65, 24);
            this.checkBoxArchived.TabIndex = 0;
            this.checkBoxArchived.Text = "Arkiveret";
            this.checkBoxArchived.UseVisualStyleBackColor = false;
            this.checkBoxArchived.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxArchived.CheckedChanged += new System.EventHandler(this.checkBoxArchived_CheckedChanged);
            // 
            // checkBoxNotArchived
            // 
            this.checkBoxNotArchived.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNotArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNotArchived.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNotArchived.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxNotArchived.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNotArchived.Location = new System.Drawing.Point(80, 16);
            this.checkBoxNotArchived.Name = "checkBoxNotArchived";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNotArchived, true);
            this.checkBoxNotArchived.Size = new System.Drawing.Size(88, 24);
            this.checkBoxNotArchived.TabIndex = 0;
            this.checkBoxNotArchived.Text = "Ikke Arkiveret";
            this.checkBoxNotArchived.UseVisualStyleBackColor = false;
            this.checkBoxNotArchived.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNotArchived.CheckedChanged += new System.EventHandler(this.checkBoxNotArchived_CheckedChanged);
            // 
            // checkBoxActive
            // 
            this.checkBoxActive.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxActive.Enabled = false;
            this.checkBoxActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxActive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxActive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxActive.Location = new System.Drawing.Point(80, 36);
            this.checkBoxActive.Name = "checkBoxActive";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxActive, true);
            this.checkBoxActive.Size = new System.Drawing.Size(59, 24);
            this.checkBoxActive.TabIndex = 1;
            this.checkBoxActive.Text = "Aktiv";
            this.checkBoxActive.UseVisualStyleBackColor = false;
            this.checkBoxActive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxActive.CheckedChanged += new System.EventHandler(this.checkBoxActive_CheckedChanged);
            // 
            // tabPageDocuments
            // 
            this.tabPageDocuments.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageDocuments.Location = new System.Drawing.Point(4, 25);
            this.tabPageDocuments.Name = "tabPageDocuments";
            this.tabPageDocuments.Size = new System.Drawing.Size(856, 272);
            this.tabPageDocuments.TabIndex = 10;
            this.tabPageDocuments.Text = "Dokumenter";
            this.tabPageDocuments.UseVisualStyleBackColor = true;
            // 
            // tabPageMedComMessages
            // 
            this.tabPageMedComMessages.Location = new System.Drawing.Point(4, 25);
            this.tabPageMedComMessages.Name = "tabPageMedComMessages";
            this.tabPageMedComMessages.Size = new System.Drawing.Size(856, 272);
            this.tabPageMedComMessages.TabIndex = 11;
            this.tabPageMedComMessages.Text = "MedCom";
            this.tabPageMedComMessages.UseVisualStyleBackColor = true;
            //
            // tabPageMessages
            // 
            this.tabPageMessages.Location = new System.Drawing.Point(4, 25);
            this.tabPageMessages.Name = "tabPageMessages";
            this.tabPageMessages.Size = new System.Drawing.Size(856, 272);
            this.tabPageMessages.TabIndex = 12;
            this.tabPageMessages.Text = "Beskeder";
            this.tabPageMessages.UseVisualStyleBackColor = true;
            // 
            // tabPageHistory
            // 
            this.tabPageHistory.Location = new System.Drawing.Point(4, 25);
            this.tabPageHistory.Name = "tabPageHistory";
            this.tabPageHistory.Size = new System.Drawing.Size(856, 272);
            this.tabPageHistory.TabIndex = 8;
            this.tabPageHistory.Text = "Historik";
            this.tabPageHistory.UseVisualStyleBackColor = true;
            // 
            // tabPageEvents
            // 
            this.tabPageEvents.Location = new System.Drawing.Point(4, 25);
            this.tabPageEvents.Name = "tabPageEvents";
            this.tabPageEvents.Size = new System.Drawing.Size(856, 272);
            this.tabPageEvents.TabIndex = 9;
            this.tabPageEvents.Text = "Hændelser";
            this.tabPageEvents.UseVisualStyleBackColor = true;
            // 
            // panelTop
            // 
            this.panelTop.Controls.Add(this.groupBoxRelations);
            this.panelTop.Controls.Add(this.groupBox1);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 16);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(864, 200);
            this.panelTop.TabIndex = 14;
            // 
            // groupBoxRelations
            // 
            this.groupBoxRelations.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxRelations.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxRelations.Controls.Add(this.panelRelations);
            this.groupBoxRelations.Location = new System.Drawing.Point(393, 0);
            this.groupBoxRelations.Name = "groupBoxRelations";
            this.groupBoxRelations.Size = new System.Drawing.Size(471, 200);
            this.groupBoxRelations.TabIndex = 10;
            this.groupBoxRelations.TabStop = false;
            this.groupBoxRelations.Text = "Personlige relationer";
            // 
            // panelRelations
            // 
            this.panelRelations.BackColor = System.Drawing.Color.White;
            this.panelRelations.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelRelations.Location = new System.Drawing.Point(4, 21);
            this.panelRelations.Name = "panelRelations";
            this.panelRelations.Padding = new System.Windows.Forms.Padding(5, 5, 5, 0);
            this.panelRelations.Size = new System.Drawing.Size(463, 173);
            this.panelRelations.TabIndex = 0;
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.comboBoxStatusSecondary);
            this.groupBox1.Controls.Add(this.buttonYellowNote);
            this.groupBox1.Controls.Add(this.textBoxAge);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.textBox1);
            this.groupBox1.Controls.Add(this.textBoxEmail);
            this.groupBox1.Controls.Add(this.label73);
            this.groupBox1.Controls.Add(this.label5);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.textBoxAddress);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.textBoxTelephone);
            this.groupBox1.Controls.Add(this.textBoxLastName);
            this.groupBox1.Controls.Add(this.textBoxFirstName);
            this.groupBox1.Controls.Add(this.textBoxCPRNo);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.comboBoxStatusPrimary);
            this.groupBox1.Controls.Add(this.textBoxZip);
            this.groupBox1.Controls.Add(this.labelCity);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(394, 200);
            this.groupBox1.TabIndex = 9;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Information";
        }
        #endregion
    }
}
