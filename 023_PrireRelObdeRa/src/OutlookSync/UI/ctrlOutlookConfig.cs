/*
 * A settings page that loads the shared Outlook sync configuration into its controls, lets the
 * user edit it, and writes it back. The constructor copies each stored value from oc into a
 * control and fills the type, status, local-area and district lists from the data managers. It
 * then restores the saved list selections and, when sync is off, disables the inputs.
 * populateMemory later writes the controls back into the same oc instance, replaces unreadable
 * month counts with defaults, swaps reversed dates and reloads OutlookSyncBackgroundJob.
 * CheckedChanged handlers keep each start-mode and end-mode checkbox pair mutually exclusive and
 * keep the dependent inputs enabled or disabled to match.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Controls;

using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Activity.DL.OutlookSync;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Config.UI;
using Statics = PrireRel.Framework.Statics;
using GUIWatcher = PrireRel.ObdeRa.Controls.GUIWatcher;


namespace PrireRel.ObdeRa.OutlookSync.UI
{
	/// <summary>
	/// Configuration page for the Outlook synchronisation.
	/// </summary>
	public class ctrlOutlookConfig : System.Windows.Forms.UserControl, IConfigControl
	{
        #region private fields

        /// <summary>
        /// OutlookConfig
        /// </summary>
        OutlookConfig oc = (OutlookConfig)ConfigFactory.configuration(OutlookConfig.ConfigID);
        
        /// <summary>
        /// ActivityTypeDataManager
        /// </summary>
        ActivityTypeDataManager atdm = (ActivityTypeDataManager)DataManagerFactory.activityTypeDataManager;

        #endregion private fields

        #region protected Members

        /// <summary>
        /// textBoxSyncMonthsBack
        /// </summary>
        private Controls.TextBox textBoxSyncMonthsBack;
        
        /// <summary>
        /// checkBoxSyncShowName
        /// </summary>
        private Controls.CheckBox checkBoxSyncShowName;
        
        /// <summary>
        /// checkBoxSyncShowAdr
        /// </summary>
        private Controls.CheckBox checkBoxSyncShowAdr;

        /// <summary>
        /// checkBoxSyncShowNr
        /// </summary>
        private Controls.CheckBox checkBoxSyncShowNr;
        
        /// <summary>
        /// checkBoxSyncAutoStart
        /// </summary>
        private Controls.CheckBox checkBoxSyncAutoStart;
        
        /// <summary>
        /// checkBoxSyncIgnorePrivApp
        /// </summary>
        private Controls.CheckBox checkBoxSyncIgnorePrivApp;
        
        /// <summary>
        /// dateTimePickerStartSyncDate
        /// </summary>
		private Controls.DateTimePicker dateTimePickerStartSyncDate;
        
        /// <summary>
        /// buttonSetDefault
        /// </summary>
		private Controls.Button buttonSetDefault;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		#endregion protected Members

		#region constructors

		/// <summary>
		/// Creates the control and loads the current Outlook configuration.
		/// </summary>
		public ctrlOutlookConfig()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// The CheckedChanged handlers are already attached by InitializeComponent, so each
			// assignment below that changes a paired checkbox also runs its handler.
			textBoxSyncMonthsBack.Text				= oc.pStartSyncDateMonthBack.ToString();
			checkBoxSyncShowName.Checked			= oc.pShowName;
            checkBoxSyncShowAge.Checked             = oc.pShowAge;
            checkBoxSyncShowText.Checked            = oc.pShowText;
			checkBoxSyncShowAdr.Checked             = oc.pShowAddress;
            checkBoxSyncShowSecretAdr.Checked       = oc.pShowSecretAddress;
			checkBoxSyncShowNr.Checked              = oc.pShowPhoneNr;
            checkBoxSyncShowSecretNr.Checked        = oc.pShowSecretPhoneNr;
			checkBoxSyncAutoStart.Checked			= oc.pAutoStartLiveSync;
			checkBoxSyncIgnorePrivApp.Checked		= oc.pLeavePrivateAppAlone;

            // Stored dates are strings in the fixed "dd/MM/yyyy" en-GB form that populateMemory
            // writes. ParseExact throws FormatException on any other shape, and that exception
            // leaves the constructor.
            dateTimePickerStartSyncDate.Value       = DateTime.ParseExact(oc.pStartSyncDate,
                                                                    "dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

            // If this assignment checks the box, checkBoxEnableOutlookSync_CheckedChanged runs and
            // sets the enabled state of every input. If the box ends unchecked, the block at the
            // end of the constructor does the disabling instead.
            checkBoxEnableOutlookSync.Checked       = oc.pEnableOutlookSync;
            checkBoxSyncByDate.Checked              = oc.pSyncByDate;
            checkBoxSyncByMonthsBack.Checked        = oc.pSyncByMonthsBack;
            
            this.atdm.GetDataList().Populate(comboBoxSyncAppType, "Description");
            // Status choices come from the keyword list named "bookingStatus".
            DataManagerFactory.keywordManager.Populate("bookingStatus", comboBoxSyncAppStatus);

            checkBoxSyncToMonth.Checked = oc.pSyncByMonthsForward;
            checkBoxSyncToDate.Checked  = oc.pSyncToDate;

            textBoxSyncMonthsForward.Text   = oc.pEndSyncDateMonth.ToString();
            dateTimePickerEndSyncDate.Value = DateTime.ParseExact(oc.pEndSyncDate,
                                                                    "dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

            textBoxOutlookProfile.Text = oc.pOutlookProfile;
            labelUsername.Text = oc.pUsername;

            // Local areas are listed by "Name". The district list depends on whichever area is
            // selected after this fill.
            DataManagerFactory.localAreaDataManager.GetDataList().Populate(comboBoxLocalArea, "Name", "-");

            // Districts are loaded with a "clinicId" filter equal to the selected local area's
            // value. If no area is selected, the district list is left empty here.
            if (comboBoxLocalArea.SelectedItem != null)
            {
                DataManagerFactory.districtDataManager.GetDataList((new SingleFieldFilter("clinicId", comboBoxLocalArea.SelectedValue)))
                                            .Populate(comboBoxDistrict, "Name", "-");
            }

            comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(this.comboBoxLocalArea_SelectedIndexChanged);

            // -1 means no saved choice, which is the value populateMemory stores when a list has
            // nothing selected. Saved ids are compared as strings, so 7 is matched as "7".
            if (oc.pDefaultSyncLocalArea != -1)
                comboBoxLocalArea.SelectedValue = oc.pDefaultSyncLocalArea.ToString();
            if (oc.pDefaultSyncDistrict != -1)
                comboBoxDistrict.SelectedValue = oc.pDefaultSyncDistrict.ToString();
            
            if (oc.pDefaultSyncType != -1)
                comboBoxSyncAppType.SelectedValue = oc.pDefaultSyncType.ToString();
            if (oc.pDefaultSyncStatus != -1)
                comboBoxSyncAppStatus.SelectedValue = oc.pDefaultSyncStatus.ToString();

            if (this.checkBoxEnableOutlookSync.Checked == false)
            {
				textBoxSyncMonthsBack.Enabled			= false;
				checkBoxSyncShowName.Enabled			= false;
				checkBoxSyncShowAdr.Enabled				= false;
				checkBoxSyncShowNr.Enabled				= false;
				checkBoxSyncAutoStart.Enabled			= false;
				checkBoxSyncIgnorePrivApp.Enabled		= false;

                dateTimePickerStartSyncDate.Enabled     = false;
                checkBoxSyncByDate.Enabled              = false;
                checkBoxSyncByMonthsBack.Enabled        = false;
                comboBoxSyncAppType.Enabled             = false;
                comboBoxSyncAppStatus.Enabled           = false;

                dateTimePickerEndSyncDate.Enabled       = false;
                checkBoxSyncToDate.Enabled              = false;
                checkBoxSyncToMonth.Enabled             = false;
                textBoxSyncMonthsForward.Enabled        = false;

                textBoxOutlookProfile.Enabled           = false;
                comboBoxLocalArea.Enabled               = false;
                comboBoxDistrict.Enabled                = false;
            }

		}

		#endregion constructors


		#region clean up

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Disposes the designer container, which also owns guiWatcher1 because guiWatcher1 was
			// created with it.
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#endregion clean up

		#region Component Designer generated code

		#region Preliminary Stuff

		/// <summary>
		/// The fields from here to the end of the region are created and laid out in
		/// InitializeComponent. The constructor and populateMemory read them by name.
		/// </summary>
		private Controls.CheckBox checkBoxEnableOutlookSync;
        
        private Controls.CheckBox checkBoxSyncByDate;
        
        private Controls.CheckBox checkBoxSyncByMonthsBack;
        
        private Controls.ComboBox comboBoxSyncAppType;
        
        private Controls.ComboBox comboBoxSyncAppStatus;
        
        private Controls.Label label1;
        
        private Controls.Label label2;
        
        private Controls.CheckBox checkBoxSyncToMonth;
        
        private Controls.CheckBox checkBoxSyncToDate;
        
        private Controls.DateTimePicker dateTimePickerEndSyncDate;
        
        private Controls.TextBox textBoxSyncMonthsForward;
        
        /// <summary>
        /// Created on this control's components container. Every input below is registered with
        /// SetNotifyOnChange(..., true), and the watcher is exposed through the GUIWatcher
        /// property.
        /// </summary>
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;

        #region textBoxSyncMonthsBack

        Controls.Label label3, label4;
        
        private Controls.TextBox textBoxOutlookProfile;

        #endregion textBoxSyncMonthsBack

        #region comboBoxDistrict | comboBoxLocalArea

        Controls.Label label5, label6;
        
        private Controls.ComboBox comboBoxDistrict;
        
        private Controls.ComboBox comboBoxLocalArea;       

        #endregion comboBoxDistrict | comboBoxLocalArea

        #region GroupBox

        Controls.GroupBox groupBox1, groupBox2, groupBox3;

        Controls.Label labelUsername;

        /// <summary>
        /// checkBoxSyncShowSecretNr
        /// </summary>
        Controls.CheckBox checkBoxSyncShowSecretNr;

        /// <summary>
        /// checkBoxSyncShowSecretAdr 
        /// </summary>
        Controls.CheckBox checkBoxSyncShowSecretAdr;

        Controls.CheckBox checkBoxSyncShowText; 
        Controls.CheckBox checkBoxSyncShowAge; 

        #endregion GroupBox

        #endregion Preliminary Stuff

        /// <summary>
        /// InitializeComponent
        /// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.textBoxSyncMonthsBack = new Controls.TextBox();
            this.checkBoxSyncShowName = new Controls.CheckBox();
            this.checkBoxSyncShowAdr = new Controls.CheckBox();
            this.checkBoxSyncShowNr = new Controls.CheckBox();
            this.checkBoxSyncAutoStart = new Controls.CheckBox();
            this.checkBoxSyncIgnorePrivApp = new Controls.CheckBox();
            this.dateTimePickerStartSyncDate = new Controls.DateTimePicker();
            this.checkBoxEnableOutlookSync = new Controls.CheckBox();
            this.checkBoxSyncByDate = new Controls.CheckBox();
            this.checkBoxSyncByMonthsBack = new Controls.CheckBox();
            this.comboBoxSyncAppType = new Controls.ComboBox();
            this.comboBoxSyncAppStatus = new Controls.ComboBox();
            this.buttonSetDefault = new Controls.Button();
            this.label1 = new Controls.Label();
            this.label2 = new Controls.Label();
            this.checkBoxSyncToMonth = new Controls.CheckBox();
            this.checkBoxSyncToDate = new Controls.CheckBox();
            this.dateTimePickerEndSyncDate = new Controls.DateTimePicker();
            this.textBoxSyncMonthsForward = new Controls.TextBox();

            // handles the GUI watcher
            this.guiWatcher1 = new GUIWatcher(this.components);

            this.textBoxOutlookProfile = new Controls.TextBox();

            this.label3 = new Controls.Label();
            this.label4 = new Controls.Label();
            this.comboBoxDistrict = new Controls.ComboBox();
            this.comboBoxLocalArea = new Controls.ComboBox();

            this.checkBoxSyncShowSecretAdr = new Controls.CheckBox();
            this.checkBoxSyncShowSecretNr = new Controls.CheckBox();
            this.label5 = new Controls.Label();
            this.label6 = new Controls.Label();

            this.groupBox1 = new Controls.GroupBox();
            this.labelUsername = new Controls.Label();
            this.groupBox2 = new Controls.GroupBox();
            this.groupBox3 = new Controls.GroupBox();
            this.checkBoxSyncShowAge = new Controls.CheckBox();
            this.checkBoxSyncShowText = new Controls.CheckBox();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.SuspendLayout();

            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox1.Controls.Add(this.labelUsername);

            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.textBoxOutlookProfile);
            this.groupBox1.Controls.Add(this.label4);

            this.groupBox1.Controls.Add(this.checkBoxSyncByDate);
            this.groupBox1.Controls.Add(this.dateTimePickerStartSyncDate);
            this.groupBox1.Controls.Add(this.checkBoxSyncByMonthsBack);
            this.groupBox1.Controls.Add(this.textBoxSyncMonthsBack);
            this.groupBox1.Controls.Add(this.checkBoxSyncToDate);
            this.groupBox1.Controls.Add(this.dateTimePickerEndSyncDate);
            this.groupBox1.Controls.Add(this.checkBoxSyncToMonth);
            this.groupBox1.Controls.Add(this.textBoxSyncMonthsForward);
            this.groupBox1.Controls.Add(this.checkBoxSyncAutoStart);
            this.groupBox1.Location = new System.Drawing.Point(8, 40);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(637, 160);
            this.groupBox1.TabIndex = 41;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Opsætning";

            // 
            // labelUsername
            // 
            this.labelUsername.BackColor = System.Drawing.Color.Transparent;
            this.labelUsername.Location = new System.Drawing.Point(368, 32);
            this.labelUsername.Name = "labelUsername";
            this.labelUsername.Size = new System.Drawing.Size(192, 23);
            this.labelUsername.TabIndex = 37;

            // 
            // groupBox2
            // 
            this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox2.Controls.Add(this.label6);
            this.groupBox2.Controls.Add(this.label5);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Controls.Add(this.comboBoxLocalArea);
            this.groupBox2.Controls.Add(this.comboBoxDistrict);
            this.groupBox2.Controls.Add(this.comboBoxSyncAppType);
            this.groupBox2.Controls.Add(this.comboBoxSyncAppStatus);
            this.groupBox2.Controls.Add(this.checkBoxSyncIgnorePrivApp);
            this.groupBox2.Location = new System.Drawing.Point(8, 208);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(637, 184);
            this.groupBox2.TabIndex = 42;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Renmeno Sund";

            //
            // groupBox3
            // 
            this.groupBox3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox3.Controls.Add(this.checkBoxSyncShowText);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowAge);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowSecretNr);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowSecretAdr);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowName);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowAdr);
            this.groupBox3.Controls.Add(this.checkBoxSyncShowNr);
            this.groupBox3.Location = new System.Drawing.Point(8, 400);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(637, 104);
            this.groupBox3.TabIndex = 43;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Outlook";

            // 
            // textBoxSyncMonthsBack
            // 
            this.textBoxSyncMonthsBack.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSyncMonthsBack.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxSyncMonthsBack.Location = new System.Drawing.Point(496, 96);
            this.textBoxSyncMonthsBack.Name = "textBoxSyncMonthsBack";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSyncMonthsBack, true);
            this.textBoxSyncMonthsBack.Size = new System.Drawing.Size(64, 22);
            this.textBoxSyncMonthsBack.TabIndex = 11;

            // 
            // checkBoxSyncShowName
            // 
            this.checkBoxSyncShowName.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowName.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowName.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowName.Location = new System.Drawing.Point(16, 24);
            this.checkBoxSyncShowName.Name = "checkBoxSyncShowName";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowName, true);
            this.checkBoxSyncShowName.Size = new System.Drawing.Size(160, 24);
            this.checkBoxSyncShowName.TabIndex = 5;
            this.checkBoxSyncShowName.Text = "Vis navn i Outlook";
            this.checkBoxSyncShowName.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowName.Value = Framework.choices.undetermined;

            // 
            // checkBoxSyncShowAdr
            // 
            this.checkBoxSyncShowAdr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowAdr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowAdr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowAdr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowAdr.Location = new System.Drawing.Point(16, 48);
            this.checkBoxSyncShowAdr.Name = "checkBoxSyncShowAdr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowAdr, true);
            this.checkBoxSyncShowAdr.Size = new System.Drawing.Size(160, 24);
            this.checkBoxSyncShowAdr.TabIndex = 6;
            this.checkBoxSyncShowAdr.Text = "Vis adresse i Outlook";
            this.checkBoxSyncShowAdr.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowAdr.Value = Framework.choices.undetermined;

            // 
            // checkBoxSyncShowNr
            // 
            this.checkBoxSyncShowNr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowNr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowNr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowNr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowNr.Location = new System.Drawing.Point(16, 72);
            this.checkBoxSyncShowNr.Name = "checkBoxSyncShowNr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowNr, true);
            this.checkBoxSyncShowNr.Size = new System.Drawing.Size(204, 24);
            this.checkBoxSyncShowNr.TabIndex = 7;
            this.checkBoxSyncShowNr.Text = "Vis telefonnummer i Outlook";
            this.checkBoxSyncShowNr.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowNr.Value = Framework.choices.undetermined;

            // 
            // checkBoxSyncAutoStart
            // 
            this.checkBoxSyncAutoStart.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncAutoStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncAutoStart.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncAutoStart.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncAutoStart.Location = new System.Drawing.Point(16, 64);
            this.checkBoxSyncAutoStart.Name = "checkBoxSyncAutoStart";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncAutoStart, true);
            this.checkBoxSyncAutoStart.Size = new System.Drawing.Size(264, 24);
            this.checkBoxSyncAutoStart.TabIndex = 1;
            this.checkBoxSyncAutoStart.Text = "Automatisk synkronisering";
            this.checkBoxSyncAutoStart.UseVisualStyleBackColor = false;
            this.checkBoxSyncAutoStart.Value = Framework.choices.undetermined;

            // 
            // checkBoxSyncIgnorePrivApp
            // 
            this.checkBoxSyncIgnorePrivApp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncIgnorePrivApp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncIgnorePrivApp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncIgnorePrivApp.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncIgnorePrivApp.Location = new System.Drawing.Point(16, 160);
            this.checkBoxSyncIgnorePrivApp.Name = "checkBoxSyncIgnorePrivApp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncIgnorePrivApp, true);
            this.checkBoxSyncIgnorePrivApp.Size = new System.Drawing.Size(168, 24);
            this.checkBoxSyncIgnorePrivApp.TabIndex = 4;
            this.checkBoxSyncIgnorePrivApp.Text = "Ignorer private Outlook aftaler";
            this.checkBoxSyncIgnorePrivApp.UseVisualStyleBackColor = false;
            this.checkBoxSyncIgnorePrivApp.Value = Framework.choices.undetermined;

            // 
            // dateTimePickerStartSyncDate
            // 
            this.dateTimePickerStartSyncDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerStartSyncDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerStartSyncDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerStartSyncDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerStartSyncDate.CustomFormat = "dd/MM/yyyy";
            this.dateTimePickerStartSyncDate.Location = new System.Drawing.Point(144, 96);
            this.dateTimePickerStartSyncDate.Name = "dateTimePickerStartSyncDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerStartSyncDate, true);
            this.dateTimePickerStartSyncDate.Size = new System.Drawing.Size(128, 22);
            this.dateTimePickerStartSyncDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerStartSyncDate.TabIndex = 9;

            //
            // checkBoxEnableOutlookSync
            //
            this.checkBoxEnableOutlookSync.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEnableOutlookSync.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEnableOutlookSync.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEnableOutlookSync.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxEnableOutlookSync.Location = new System.Drawing.Point(24, 8);
            this.checkBoxEnableOutlookSync.Name = "checkBoxEnableOutlookSync";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEnableOutlookSync, true);
            this.checkBoxEnableOutlookSync.Size = new System.Drawing.Size(160, 24);
            this.checkBoxEnableOutlookSync.TabIndex = 0;
            this.checkBoxEnableOutlookSync.Text = "Outlook synkronisering ";
            this.checkBoxEnableOutlookSync.UseVisualStyleBackColor = false;
            this.checkBoxEnableOutlookSync.Value = Framework.choices.undetermined;
            this.checkBoxEnableOutlookSync.CheckedChanged += new System.EventHandler(this.checkBoxEnableOutlookSync_CheckedChanged);

            //
            // checkBoxSyncByDate
            //
            this.checkBoxSyncByDate.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncByDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncByDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncByDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncByDate.Location = new System.Drawing.Point(16, 96);
            this.checkBoxSyncByDate.Name = "checkBoxSyncByDate";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncByDate, true);
            this.checkBoxSyncByDate.Size = new System.Drawing.Size(120, 24);
            this.checkBoxSyncByDate.TabIndex = 8;
            this.checkBoxSyncByDate.Text = "Synkroniser fra dato";
            this.checkBoxSyncByDate.UseVisualStyleBackColor = false;
            this.checkBoxSyncByDate.Value = Framework.choices.undetermined;
            this.checkBoxSyncByDate.CheckedChanged += new System.EventHandler(this.checkBoxSyncByDate_CheckedChanged);

            // 
            // checkBoxSyncByMonthsBack
            // 
            this.checkBoxSyncByMonthsBack.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncByMonthsBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncByMonthsBack.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncByMonthsBack.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncByMonthsBack.Location = new System.Drawing.Point(296, 96);
            this.checkBoxSyncByMonthsBack.Name = "checkBoxSyncByMonthsBack";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncByMonthsBack, true);
            this.checkBoxSyncByMonthsBack.Size = new System.Drawing.Size(192, 24);
            this.checkBoxSyncByMonthsBack.TabIndex = 10;
            this.checkBoxSyncByMonthsBack.Text = "Synkroniser antal måneder tilbage";
            this.checkBoxSyncByMonthsBack.UseVisualStyleBackColor = false;
            this.checkBoxSyncByMonthsBack.Value = Framework.choices.undetermined;
            this.checkBoxSyncByMonthsBack.CheckedChanged += new System.EventHandler(this.checkBoxSyncByMonthsBack_CheckedChanged);

            // 
            // comboBoxSyncAppType
            //
            this.comboBoxSyncAppType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSyncAppType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSyncAppType.Location = new System.Drawing.Point(272, 96);
            this.comboBoxSyncAppType.MaxDropDownItems = 25;
            this.comboBoxSyncAppType.Name = "comboBoxSyncAppType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSyncAppType, true);
            this.comboBoxSyncAppType.Size = new System.Drawing.Size(216, 19);
            this.comboBoxSyncAppType.TabIndex = 2;

            // 
            // comboBoxSyncAppStatus
            // 
            this.comboBoxSyncAppStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSyncAppStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSyncAppStatus.Location = new System.Drawing.Point(272, 128);
            this.comboBoxSyncAppStatus.MaxDropDownItems = 25;
            this.comboBoxSyncAppStatus.Name = "comboBoxSyncAppStatus";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSyncAppStatus, true);
            this.comboBoxSyncAppStatus.Size = new System.Drawing.Size(216, 19);
            this.comboBoxSyncAppStatus.TabIndex = 3;

            // 
            // buttonSetDefault
            // 
            this.buttonSetDefault.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSetDefault.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSetDefault.Location = new System.Drawing.Point(8, 512);
            this.buttonSetDefault.Name = "buttonSetDefault";
            this.buttonSetDefault.Size = new System.Drawing.Size(400, 20);
            this.buttonSetDefault.TabIndex = 22;
            this.buttonSetDefault.Text = "DEBUG Genskab standard instillinger DEBUG";
            this.buttonSetDefault.UseVisualStyleBackColor = false;
            this.buttonSetDefault.Visible = false;
            this.buttonSetDefault.Click += new System.EventHandler(this.buttonSetDefault_Click);

            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Location = new System.Drawing.Point(16, 96);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(240, 23);
            this.label1.TabIndex = 27;
            this.label1.Text = "Importer Outlook aktiviteter med aktivitetstype";

            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Location = new System.Drawing.Point(16, 128);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(248, 23);
            this.label2.TabIndex = 28;
            this.label2.Text = "Importer Outlook aktiviteter med aktivitetsstatus";

            // 
            // checkBoxSyncToMonth
            // 
            this.checkBoxSyncToMonth.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncToMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncToMonth.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncToMonth.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncToMonth.Location = new System.Drawing.Point(296, 128);
            this.checkBoxSyncToMonth.Name = "checkBoxSyncToMonth";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncToMonth, true);
            this.checkBoxSyncToMonth.Size = new System.Drawing.Size(184, 24);
            this.checkBoxSyncToMonth.TabIndex = 31;
            this.checkBoxSyncToMonth.Text = "Synkroniser antal måneder frem";
            this.checkBoxSyncToMonth.UseVisualStyleBackColor = false;
            this.checkBoxSyncToMonth.Value = Framework.choices.undetermined;
            this.checkBoxSyncToMonth.CheckedChanged += new System.EventHandler(this.checkBoxSyncToMonth_CheckedChanged);

            // 
            // checkBoxSyncToDate
            // 
            this.checkBoxSyncToDate.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncToDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncToDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncToDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncToDate.Location = new System.Drawing.Point(16, 128);
            this.checkBoxSyncToDate.Name = "checkBoxSyncToDate";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncToDate, true);
            this.checkBoxSyncToDate.Size = new System.Drawing.Size(120, 24);
            this.checkBoxSyncToDate.TabIndex = 29;
            this.checkBoxSyncToDate.Text = "Synkroniser til dato";
            this.checkBoxSyncToDate.UseVisualStyleBackColor = false;
            this.checkBoxSyncToDate.Value = Framework.choices.undetermined;
            this.checkBoxSyncToDate.CheckedChanged += new System.EventHandler(this.checkBoxSyncToDate_CheckedChanged);

            // 
            // dateTimePickerEndSyncDate
            // 
            this.dateTimePickerEndSyncDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.dateTimePickerEndSyncDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.dateTimePickerEndSyncDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.dateTimePickerEndSyncDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.dateTimePickerEndSyncDate.CustomFormat = "dd/MM/yyyy";
            this.dateTimePickerEndSyncDate.Location = new System.Drawing.Point(144, 128);
            this.dateTimePickerEndSyncDate.Name = "dateTimePickerEndSyncDate";
            this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerEndSyncDate, true);
            this.dateTimePickerEndSyncDate.Size = new System.Drawing.Size(128, 22);
            this.dateTimePickerEndSyncDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
            this.dateTimePickerEndSyncDate.TabIndex = 30;

            // 
            // textBoxSyncMonthsForward
            // 
            this.textBoxSyncMonthsForward.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSyncMonthsForward.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxSyncMonthsForward.Location = new System.Drawing.Point(496, 128);
            this.textBoxSyncMonthsForward.Name = "textBoxSyncMonthsForward";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSyncMonthsForward, true);
            this.textBoxSyncMonthsForward.Size = new System.Drawing.Size(64, 22);
            this.textBoxSyncMonthsForward.TabIndex = 32;

            // 
            // textBoxOutlookProfile
            // 
            this.textBoxOutlookProfile.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxOutlookProfile.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxOutlookProfile.Location = new System.Drawing.Point(88, 32);
            this.textBoxOutlookProfile.Name = "textBoxOutlookProfile";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxOutlookProfile, true);
            this.textBoxOutlookProfile.Size = new System.Drawing.Size(176, 22);
            this.textBoxOutlookProfile.TabIndex = 34;

            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.Location = new System.Drawing.Point(272, 64);
            this.comboBoxDistrict.MaxDropDownItems = 25;
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrict, true);
            this.comboBoxDistrict.Size = new System.Drawing.Size(216, 19);
            this.comboBoxDistrict.TabIndex = 38;
            
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.Location = new System.Drawing.Point(272, 32);
            this.comboBoxLocalArea.MaxDropDownItems = 25;
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
            this.comboBoxLocalArea.Size = new System.Drawing.Size(216, 19);
            this.comboBoxLocalArea.TabIndex = 37;

            //
            // checkBoxSyncShowSecretAdr
            //
            this.checkBoxSyncShowSecretAdr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowSecretAdr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowSecretAdr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowSecretAdr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowSecretAdr.Location = new System.Drawing.Point(208, 48);
            this.checkBoxSyncShowSecretAdr.Name = "checkBoxSyncShowSecretAdr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowSecretAdr, true);
            this.checkBoxSyncShowSecretAdr.Size = new System.Drawing.Size(218, 24);
            this.checkBoxSyncShowSecretAdr.TabIndex = 8;
            this.checkBoxSyncShowSecretAdr.Text = "Vis hemmelig adresse i Outlook";
            this.checkBoxSyncShowSecretAdr.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowSecretAdr.Value = Framework.choices.undetermined;
            
            // 
            // checkBoxSyncShowSecretNr
            // 
            this.checkBoxSyncShowSecretNr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowSecretNr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowSecretNr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowSecretNr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowSecretNr.Location = new System.Drawing.Point(208, 71);
            this.checkBoxSyncShowSecretNr.Name = "checkBoxSyncShowSecretNr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowSecretNr, true);
            this.checkBoxSyncShowSecretNr.Size = new System.Drawing.Size(272, 24);
            this.checkBoxSyncShowSecretNr.TabIndex = 9;
            this.checkBoxSyncShowSecretNr.Text = "Vis hemmeligt telefonnummer i Outlook";
            this.checkBoxSyncShowSecretNr.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowSecretNr.Value = Framework.choices.undetermined;

            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Location = new System.Drawing.Point(8, 32);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(80, 23);
            this.label3.TabIndex = 33;
            this.label3.Text = "Outlook profil:";
            
            // 
            // label4
            //
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Location = new System.Drawing.Point(296, 32);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(72, 23);
            this.label4.TabIndex = 36;
            this.label4.Text = "Brugernavn:";

            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Location = new System.Drawing.Point(16, 64);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(232, 23);
            this.label5.TabIndex = 40;
            this.label5.Text = "Importer Outlook aktiviteter på distrikt";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Location = new System.Drawing.Point(16, 32);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(224, 23);
            this.label6.TabIndex = 39;
            this.label6.Text = "Importer Outlook aktiviteter på lokalområde";
            // 
            // checkBoxSyncShowText
            // 
            this.checkBoxSyncShowText.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowText.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowText.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowText.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowText.Location = new System.Drawing.Point(400, 24);
            this.checkBoxSyncShowText.Name = "checkBoxSyncShowText";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowText, true);
            this.checkBoxSyncShowText.Size = new System.Drawing.Size(214, 24);
            this.checkBoxSyncShowText.TabIndex = 11;
            this.checkBoxSyncShowText.Text = "Vis ‘Tekst’ fra aftaler i Outlook";
            this.checkBoxSyncShowText.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowText.Value = Framework.choices.undetermined;

            // 
            // checkBoxSyncShowAge
            // 
            this.checkBoxSyncShowAge.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSyncShowAge.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSyncShowAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSyncShowAge.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSyncShowAge.Location = new System.Drawing.Point(208, 24);
            this.checkBoxSyncShowAge.Name = "checkBoxSyncShowAge";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSyncShowAge, true);
            this.checkBoxSyncShowAge.Size = new System.Drawing.Size(160, 24);
            this.checkBoxSyncShowAge.TabIndex = 10;
            this.checkBoxSyncShowAge.Text = "Vis alder i Outlook";
            this.checkBoxSyncShowAge.UseVisualStyleBackColor = false;
            this.checkBoxSyncShowAge.Value = Framework.choices.undetermined;

            // 
            // ctrlOutlookConfig
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.checkBoxEnableOutlookSync);
            this.Controls.Add(this.buttonSetDefault);
            this.Name = "ctrlOutlookConfig";
            this.Size = new System.Drawing.Size(936, 544);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);

            ResumeLayout(false);
		}

        #endregion Component Designer generated code


        #region populateMemory
        
        /// <summary>
        /// Populates the Configuration class.
        /// </summary>
        public void populateMemory()
        {
        	// mb holds the months-back count and fb the months-forward count, both parsed from
        	// their text boxes.
        	int mb;
        	int fb;
        	
			// Any text int.Parse rejects, such as empty, "abc" or a value past int range, falls
			// back to 1. The fallback is written back so the screen shows what is saved. Negative
			// numbers such as "-3" parse and are kept unchanged.
			try
			{
				mb	= int.Parse(textBoxSyncMonthsBack.Text);
			}
			catch
			{	mb	= 1;	// Default setting
				textBoxSyncMonthsBack.Text = mb.ToString();
			}
			
			try 
			{ 
				// Same fallback pattern as above, with a default of 24 months forward.
				fb	= int.Parse(textBoxSyncMonthsForward.Text);
			}
			catch 
			{ 
				fb	= 24;	// Default setting
				textBoxSyncMonthsForward.Text = fb.ToString();
			}

			// Writes into the oc instance loaded when the control was created, so the new values
			// go into the object the constructor read from.
			oc.pStartSyncDateMonthBack		= mb;
			oc.pShowName					= checkBoxSyncShowName.Checked;
            oc.pShowAge                     = checkBoxSyncShowAge.Checked;
            oc.pShowText                    = checkBoxSyncShowText.Checked;

			oc.pShowAddress                 = checkBoxSyncShowAdr.Checked;
            oc.pShowSecretAddress           = checkBoxSyncShowSecretAdr.Checked;
            oc.pShowPhoneNr                 = checkBoxSyncShowNr.Checked;
            oc.pShowSecretPhoneNr           = checkBoxSyncShowSecretNr.Checked;

            oc.pAutoStartLiveSync			= checkBoxSyncAutoStart.Checked;
			oc.pLeavePrivateAppAlone		= checkBoxSyncIgnorePrivApp.Checked;
			// The en-GB culture keeps "/" as the separator whatever the user's regional settings
			// are. This lets the constructor's ParseExact read the string back: a two-digit day, a
			// two-digit month and a four-digit year.
			oc.pStartSyncDate				= dateTimePickerStartSyncDate.Value.ToString("dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

            oc.pEnableOutlookSync			= checkBoxEnableOutlookSync.Checked;
            oc.pSyncByDate                  = checkBoxSyncByDate.Checked;
            oc.pSyncByMonthsBack            = checkBoxSyncByMonthsBack.Checked;

            // The selected value is stored as an int, or -1 when nothing is selected, which
            // matches the check in the constructor.
            if (comboBoxSyncAppType.SelectedValue != null)
                oc.pDefaultSyncType = int.Parse(comboBoxSyncAppType.SelectedValue.ToString());
            else 
                oc.pDefaultSyncType = -1;

            if (comboBoxSyncAppStatus.SelectedValue != null)
                oc.pDefaultSyncStatus = int.Parse(comboBoxSyncAppStatus.SelectedValue.ToString());
            else 
                oc.pDefaultSyncStatus = -1;

            oc.pSyncByMonthsForward = checkBoxSyncToMonth.Checked;
            oc.pSyncToDate = checkBoxSyncToDate.Checked;

            oc.pEndSyncDateMonth = fb;
            oc.pEndSyncDate = dateTimePickerEndSyncDate.Value.ToString("dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

            oc.pOutlookProfile = textBoxOutlookProfile.Text;
            // The saved username comes from the signed-in user in Statics.TMCUser, not from the
            // label text. The label is refreshed so it matches the stored value.
            oc.pUsername = Statics.TMCUser.UserName;
            labelUsername.Text = Statics.TMCUser.UserName;

            if (comboBoxLocalArea.SelectedValue != null)
                oc.pDefaultSyncLocalArea = int.Parse(comboBoxLocalArea.SelectedValue.ToString());
            else
                oc.pDefaultSyncLocalArea = -1;

            if (comboBoxDistrict.SelectedValue != null)
                oc.pDefaultSyncDistrict = int.Parse(comboBoxDistrict.SelectedValue.ToString());
            else
                oc.pDefaultSyncDistrict = -1;

            if (dateTimePickerStartSyncDate.Value > dateTimePickerEndSyncDate.Value)
            {
                oc.pEndSyncDate = dateTimePickerStartSyncDate.Value.ToString("dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));
                oc.pStartSyncDate = dateTimePickerEndSyncDate.Value.ToString("dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

                // The pickers are reloaded from the swapped strings, so they show exactly what was
                // saved. Their time of day becomes midnight because the strings carry no time.
                dateTimePickerStartSyncDate.Value = DateTime.ParseExact(oc.pStartSyncDate,
                                                                    "dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));

                dateTimePickerEndSyncDate.Value = DateTime.ParseExact(oc.pEndSyncDate,
                                                                    "dd/MM/yyyy", new System.Globalization.CultureInfo("en-GB"));
            }

            // NOTE Important always to reload the Background Job
            OutlookSyncBackgroundJob.Reload(oc);
		}
		#endregion

        #region Default button
        /// <summary>
        /// Handles the hidden button, which has Visible set to false. It changes only the controls,
        /// so nothing reaches oc until populateMemory runs.
        /// </summary>
        private void buttonSetDefault_Click(object sender, System.EventArgs e)
		{
			// Standard is set to 1 month back.
			textBoxSyncMonthsBack.Text					= "1";
			checkBoxSyncShowName.Checked				= true;
			checkBoxSyncShowAdr.Checked					= true;
            checkBoxSyncShowSecretAdr.Checked           = true;
            checkBoxSyncShowNr.Checked					= true;
            checkBoxSyncShowSecretNr.Checked            = true;

            checkBoxSyncAutoStart.Checked				= false;
			checkBoxSyncIgnorePrivApp.Checked			= false;
			// DateTime.Now keeps the current time of day. populateMemory drops it when it formats
			// the date.
			dateTimePickerStartSyncDate.Value			= DateTime.Now.AddMonths(-1);
			
			// Unchecking the master box runs its handler, which disables the inputs. The two pair
			// assignments after it then run their own handlers, which can enable the start date
			// picker or the months-back text box again.
			checkBoxEnableOutlookSync.Checked			= false;
			checkBoxSyncByDate.Checked					= false;
			checkBoxSyncByMonthsBack.Checked			= true;	
		}
        #endregion
        #region Set Outlook Config enable
        private void checkBoxEnableOutlookSync_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxEnableOutlookSync.Checked == false)
			{
				textBoxSyncMonthsBack.Enabled = false;
				checkBoxSyncShowName.Enabled = false;
				checkBoxSyncShowAdr.Enabled = false;
                checkBoxSyncShowSecretAdr.Enabled = false;
                checkBoxSyncShowNr.Enabled = false;
                checkBoxSyncShowSecretNr.Enabled = false;
                checkBoxSyncAutoStart.Enabled = false;
				checkBoxSyncIgnorePrivApp.Enabled = false;
				dateTimePickerStartSyncDate.Enabled = false;

				checkBoxSyncByDate.Enabled = false;
				checkBoxSyncByMonthsBack.Enabled = false;	
	
				comboBoxSyncAppType.Enabled = false;
				comboBoxSyncAppStatus.Enabled = false;

                dateTimePickerEndSyncDate.Enabled   = false;
                checkBoxSyncToDate.Enabled          = false;
                checkBoxSyncToMonth.Enabled         = false;
                textBoxSyncMonthsForward.Enabled    = false;

                textBoxOutlookProfile.Enabled       = false;
                comboBoxLocalArea.Enabled           = false;
                comboBoxDistrict.Enabled            = false;
			}
			else if (checkBoxEnableOutlookSync.Checked == true)
			{
				textBoxSyncMonthsBack.Enabled = true;
				checkBoxSyncShowName.Enabled = true;
				checkBoxSyncShowAdr.Enabled = true;
                checkBoxSyncShowSecretAdr.Enabled = true;
                checkBoxSyncShowNr.Enabled = true;
                checkBoxSyncShowSecretNr.Enabled = true;
                checkBoxSyncAutoStart.Enabled = true;
				checkBoxSyncIgnorePrivApp.Enabled = true;

				checkBoxSyncByDate.Enabled = true;
				checkBoxSyncByMonthsBack.Enabled = true;	
	
				comboBoxSyncAppType.Enabled = true;
				comboBoxSyncAppStatus.Enabled = true;

                checkBoxSyncToDate.Enabled = true;
                checkBoxSyncToMonth.Enabled = true;
                textBoxOutlookProfile.Enabled = true;

                comboBoxLocalArea.Enabled = true;
                comboBoxDistrict.Enabled = true;

                // Each range input is enabled only when its mode box is checked. For example, the
                // start date picker stays disabled while months-back mode is selected.
                if (checkBoxSyncByDate.Checked == true)
					dateTimePickerStartSyncDate.Enabled = true;
				else
					dateTimePickerStartSyncDate.Enabled = false;

				if (checkBoxSyncByMonthsBack.Checked == true)
					textBoxSyncMonthsBack.Enabled = true;
				else
					textBoxSyncMonthsBack.Enabled = false;

                if (checkBoxSyncToDate.Checked == true)
                    dateTimePickerEndSyncDate.Enabled = true;
                else
                    dateTimePickerEndSyncDate.Enabled = false;

                if (checkBoxSyncToMonth.Checked == true)
                    textBoxSyncMonthsForward.Enabled = true;
                else
                    textBoxSyncMonthsForward.Enabled = false;
			}
		}
        #endregion

        #region Set validation check
        /// <summary>
        /// Checking one box of a pair unchecks the other, and unchecking one checks the other. When
        /// a user unchecks ByDate, its date picker is disabled and MonthsBack is checked.
        /// MonthsBack's handler then enables its text box and sets ByDate to false, which is
        /// already its value, so the chain stops.
        /// </summary>
        private void checkBoxSyncByDate_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxSyncByDate.Checked == true)
			{
				dateTimePickerStartSyncDate.Enabled = true;
				checkBoxSyncByMonthsBack.Checked = false;
			}
			else if (checkBoxSyncByDate.Checked == false)
			{
				dateTimePickerStartSyncDate.Enabled = false;
				checkBoxSyncByMonthsBack.Checked = true;
			}
		}

		/// <summary>
		/// This is the mirror of the ByDate handler and keeps the same start-mode pair in step from
		/// the other side.
		/// </summary>
		private void checkBoxSyncByMonthsBack_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxSyncByMonthsBack.Checked == true)
			{
				textBoxSyncMonthsBack.Enabled = true;
				checkBoxSyncByDate.Checked = false;
			}
			else if (checkBoxSyncByMonthsBack.Checked == false)
			{
				textBoxSyncMonthsBack.Enabled = false;
				checkBoxSyncByDate.Checked = true;
			}
		}

        /// <summary>
        /// The same pairing rule applies to the end of the range: the end date picker against the
        /// months-forward count.
        /// </summary>
        private void checkBoxSyncToDate_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBoxSyncToDate.Checked == true)
            {
                dateTimePickerEndSyncDate.Enabled = true;
                checkBoxSyncToMonth.Checked = false;
            }
            else if (checkBoxSyncToDate.Checked == false)
            {
                dateTimePickerEndSyncDate.Enabled = false;
                checkBoxSyncToMonth.Checked = true;
            }
        }


        /// <summary>
        /// This is the mirror of checkBoxSyncToDate_CheckedChanged. Checking it enables
        /// textBoxSyncMonthsForward and clears the to-date mode.
        /// </summary>
        private void checkBoxSyncToMonth_CheckedChanged(object sender, EventArgs e)
        {
            if (checkBoxSyncToMonth.Checked == true)
            {
                textBoxSyncMonthsForward.Enabled = true;
                checkBoxSyncToDate.Checked = false;
            }
            else if (checkBoxSyncToMonth.Checked == false)
            {
                textBoxSyncMonthsForward.Enabled = false;
                checkBoxSyncToDate.Checked = true;
            }
        }

        #endregion Set validation check

        #region IConfigControl Members

        /// <summary>
        /// Gets the GUIWatcher.
        /// </summary>
        public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher {
			// Returns the watcher created in InitializeComponent, with every input already
			// registered on it.
			get{ return guiWatcher1;}
		}


		/// <summary>
		/// Gets the title of the configuration page.
		/// </summary>
		public string title {
			// Fixed page title; it is not read from any resource.
			get{ return "Outlook Synk.";}
		}

		/// <summary>
		/// Gets the position of the configuration page.
		/// </summary>
		public int position {
			get{ return 5;}
		}

		#endregion


        /// <summary>
        /// Only events whose sender is comboBoxLocalArea act. The district list is then repopulated
        /// for the new area using the same "clinicId" filter as the constructor. If no area is
        /// selected, the district list keeps its current items.
        /// </summary>
        private void comboBoxLocalArea_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if ((sender != null) && (sender.Equals(comboBoxLocalArea)))
            {
                if (comboBoxLocalArea.SelectedItem != null)
                {
                    DataManagerFactory.districtDataManager.GetDataList((new SingleFieldFilter("clinicId", comboBoxLocalArea.SelectedValue)))
                                                .Populate(comboBoxDistrict, "Name", "-");
                }
            }
        }
	}
}
