/*
 * Lays out a WinForms user control for editing a group: a header label above a tab control with
 * Information, Continuation and Documents pages. The Information page holds a group data box and a
 * professional box side by side, two white panels for related persons and activities, and a save
 * button. Clicking save raises the Save event, so the host form does the actual saving. Input
 * fields are registered with the watcher so that it is told of edits.
 */
namespace PrireRel.ObdeRa.Group.UI.EditGroup
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.Data.SqlClient;

	/// <summary>
	/// Summary description for ctrlEditGroup.
	/// </summary>
	public class ctrlEditGroup : System.Windows.Forms.UserControl
	{
		internal System.Windows.Forms.Label LabelGroups;
		internal PrireRel.ObdeRa.Controls.TabControl TabControlGroups;
		internal System.Windows.Forms.TabPage TabPageGroupsInformation;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxGroupsActivities;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxGroupsChildrenAssociate;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxGroupsInformationHealthcare;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxGroupsHealthcareVisitor3;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxGroupsHealthcareVisitor2;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxGroupsHealthcareVisitor1;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsHealthcareVisitor3;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsHealthcareVisitor2;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsHealthcareVisitor1;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxGroupsData;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxGroupsInformationType;
		internal PrireRel.ObdeRa.Controls.DateTimePicker DateTimePickerGroupsDataStatus;
		internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxGroupsDataStatus;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxGroupsDataName;
		internal PrireRel.ObdeRa.Controls.TextBox TextBoxGroupsData;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsDataStatus;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsDataType;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsDataName;
		internal PrireRel.ObdeRa.Controls.Label LabelGroupsDataID;
		internal PrireRel.ObdeRa.Controls.Button ButtonGroupsInformationSave;
		internal System.Windows.Forms.TabPage TabPageGroupsContinuation;
		private System.Windows.Forms.Panel PanelGroupAndHealth;
		/// <summary>
		/// Empty host panel inside the related-persons group box; it is anchored on all sides, so
		/// it grows with the window.
		/// </summary>
		internal System.Windows.Forms.Panel panelRelations;
		internal System.Windows.Forms.Panel panelActivities;
		/// <summary>
		/// Every text box, combo box and date picker on the data and professional boxes is
		/// registered here with notify-on-change set to true.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		internal PrireRel.ObdeRa.Controls.Label labelEditSince;
		internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxEditedSinceCreation;
		internal System.Windows.Forms.TabPage tabPageDocuments;
		private System.ComponentModel.IContainer components;

		public ctrlEditGroup()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean-up code.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// Only the designer container is disposed here; the child controls are disposed by the
			// base class.
			if (disposing)
			{
				//
				// Required to clean-up resources after using component.
				//
				if (components != null)
					components.Dispose();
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
            this.components = new System.ComponentModel.Container();
            this.LabelGroups = new System.Windows.Forms.Label();
            this.panelRelations = new System.Windows.Forms.Panel();
            this.panelActivities = new System.Windows.Forms.Panel();
            this.CheckBoxEditedSinceCreation = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelEditSince = new PrireRel.ObdeRa.Controls.Label();
            this.TabPageGroupsContinuation = new System.Windows.Forms.TabPage();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.tabPageDocuments = new System.Windows.Forms.TabPage();
            this.TabControlGroups = new PrireRel.ObdeRa.Controls.TabControl();
            this.TabPageGroupsInformation = new System.Windows.Forms.TabPage();
            this.GroupBoxGroupsActivities = new PrireRel.ObdeRa.Controls.GroupBox();
            this.GroupBoxGroupsChildrenAssociate = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ButtonGroupsInformationSave = new PrireRel.ObdeRa.Controls.Button();
            this.PanelGroupAndHealth = new System.Windows.Forms.Panel();
            this.GroupBoxGroupsData = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ComboBoxGroupsInformationType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.DateTimePickerGroupsDataStatus = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.ComboBoxGroupsDataStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.TextBoxGroupsDataName = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxGroupsData = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelGroupsDataStatus = new PrireRel.ObdeRa.Controls.Label();
            this.LabelGroupsDataType = new PrireRel.ObdeRa.Controls.Label();
            this.LabelGroupsDataName = new PrireRel.ObdeRa.Controls.Label();
            this.LabelGroupsDataID = new PrireRel.ObdeRa.Controls.Label();
            this.GroupBoxGroupsInformationHealthcare = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ComboBoxGroupsHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxGroupsHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxGroupsHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.LabelGroupsHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelGroupsHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelGroupsHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.Label();
            this.TabControlGroups.SuspendLayout();
            this.TabPageGroupsInformation.SuspendLayout();
            this.GroupBoxGroupsActivities.SuspendLayout();
            this.GroupBoxGroupsChildrenAssociate.SuspendLayout();
            this.PanelGroupAndHealth.SuspendLayout();
            this.GroupBoxGroupsData.SuspendLayout();
            this.GroupBoxGroupsInformationHealthcare.SuspendLayout();
            this.SuspendLayout();
            //
            // LabelGroups
            //
            this.LabelGroups.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.LabelGroups.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelGroups.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.LabelGroups.ForeColor = System.Drawing.Color.White;
            this.LabelGroups.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroups.Location = new System.Drawing.Point(0, 0);
            this.LabelGroups.Name = "LabelGroups";
            this.LabelGroups.Size = new System.Drawing.Size(816, 16);
            this.LabelGroups.TabIndex = 3;
            this.LabelGroups.Text = "GRUPPE";
            //
            // panelRelations
            //
            this.panelRelations.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.panelRelations.BackColor = System.Drawing.Color.White;
            this.panelRelations.Location = new System.Drawing.Point(8, 45);
            this.panelRelations.Name = "panelRelations";
            this.panelRelations.Size = new System.Drawing.Size(760, 127);
            this.panelRelations.TabIndex = 0;
            //
            // panelActivities
            //
            this.panelActivities.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.panelActivities.BackColor = System.Drawing.Color.White;
            this.panelActivities.Location = new System.Drawing.Point(8, 45);
            this.panelActivities.Name = "panelActivities";
            this.panelActivities.Size = new System.Drawing.Size(760, 131);
            this.panelActivities.TabIndex = 0;
            //
            // CheckBoxEditedSinceCreation
            //
            this.CheckBoxEditedSinceCreation.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxEditedSinceCreation.Enabled = false;
            this.CheckBoxEditedSinceCreation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxEditedSinceCreation.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxEditedSinceCreation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.CheckBoxEditedSinceCreation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxEditedSinceCreation.Location = new System.Drawing.Point(16, 120);
            this.CheckBoxEditedSinceCreation.Name = "CheckBoxEditedSinceCreation";
            this.CheckBoxEditedSinceCreation.Size = new System.Drawing.Size(156, 16);
            this.CheckBoxEditedSinceCreation.TabIndex = 6;
            this.CheckBoxEditedSinceCreation.Text = "Redigeret siden oprettelse";
            this.CheckBoxEditedSinceCreation.UseVisualStyleBackColor = false;
            this.CheckBoxEditedSinceCreation.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            //
            // labelEditSince
            //
            this.labelEditSince.BackColor = System.Drawing.Color.Transparent;
            this.labelEditSince.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEditSince.ForeColor = System.Drawing.Color.Black;
            this.labelEditSince.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEditSince.Location = new System.Drawing.Point(180, 122);
            this.labelEditSince.Name = "labelEditSince";
            this.labelEditSince.Size = new System.Drawing.Size(196, 16);
            this.labelEditSince.TabIndex = 7;
            //
            // TabPageGroupsContinuation
            //
            this.TabPageGroupsContinuation.BackColor = System.Drawing.Color.White;
            this.TabPageGroupsContinuation.Location = new System.Drawing.Point(4, 25);
            this.TabPageGroupsContinuation.Name = "TabPageGroupsContinuation";
            this.TabPageGroupsContinuation.Size = new System.Drawing.Size(808, 571);
            this.TabPageGroupsContinuation.TabIndex = 1;
            this.TabPageGroupsContinuation.Text = "Kontinuation";
            this.TabPageGroupsContinuation.Visible = false;
            //
            // tabPageDocuments
            //
            this.tabPageDocuments.Location = new System.Drawing.Point(4, 25);
            this.tabPageDocuments.Name = "tabPageDocuments";
            this.tabPageDocuments.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageDocuments.Size = new System.Drawing.Size(808, 571);
            this.tabPageDocuments.TabIndex = 2;
            this.tabPageDocuments.Text = "Dokumenter";
            this.tabPageDocuments.UseVisualStyleBackColor = true;
            //
            // TabControlGroups
            //
            this.TabControlGroups.AllowCloseTabs = false;
            this.TabControlGroups.AllowTabReordering = false;
            this.TabControlGroups.Controls.Add(this.TabPageGroupsInformation);
            this.TabControlGroups.Controls.Add(this.TabPageGroupsContinuation);
            this.TabControlGroups.Controls.Add(this.tabPageDocuments);
            this.TabControlGroups.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TabControlGroups.ItemSize = new System.Drawing.Size(85, 21);
            this.TabControlGroups.Location = new System.Drawing.Point(0, 16);
            this.TabControlGroups.Name = "TabControlGroups";
            this.TabControlGroups.SelectedIndex = 0;
            this.TabControlGroups.Size = new System.Drawing.Size(816, 600);
            this.TabControlGroups.SwitchPageViaKeyboard = true;
            this.TabControlGroups.TabIndex = 2;
            //
            // TabPageGroupsInformation
            //
            this.TabPageGroupsInformation.BackColor = System.Drawing.Color.White;
            this.TabPageGroupsInformation.Controls.Add(this.GroupBoxGroupsActivities);
            this.TabPageGroupsInformation.Controls.Add(this.GroupBoxGroupsChildrenAssociate);
            this.TabPageGroupsInformation.Controls.Add(this.ButtonGroupsInformationSave);
            this.TabPageGroupsInformation.Controls.Add(this.PanelGroupAndHealth);
            this.TabPageGroupsInformation.Location = new System.Drawing.Point(4, 25);
            this.TabPageGroupsInformation.Name = "TabPageGroupsInformation";
            this.TabPageGroupsInformation.Size = new System.Drawing.Size(808, 571);
            this.TabPageGroupsInformation.TabIndex = 0;
            this.TabPageGroupsInformation.Text = "Information";
            //
            // GroupBoxGroupsActivities
            //
            this.GroupBoxGroupsActivities.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBoxGroupsActivities.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxGroupsActivities.Controls.Add(this.panelActivities);
            this.GroupBoxGroupsActivities.Location = new System.Drawing.Point(16, 352);
            this.GroupBoxGroupsActivities.Name = "GroupBoxGroupsActivities";
            this.GroupBoxGroupsActivities.Size = new System.Drawing.Size(776, 184);
            this.GroupBoxGroupsActivities.TabIndex = 3;
            this.GroupBoxGroupsActivities.TabStop = false;
            this.GroupBoxGroupsActivities.Text = "Gruppeaktiviteter";
            //
            // GroupBoxGroupsChildrenAssociate
            //
            this.GroupBoxGroupsChildrenAssociate.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBoxGroupsChildrenAssociate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxGroupsChildrenAssociate.Controls.Add(this.panelRelations);
            this.GroupBoxGroupsChildrenAssociate.Location = new System.Drawing.Point(16, 168);
            this.GroupBoxGroupsChildrenAssociate.Name = "GroupBoxGroupsChildrenAssociate";
            this.GroupBoxGroupsChildrenAssociate.Size = new System.Drawing.Size(776, 180);
            this.GroupBoxGroupsChildrenAssociate.TabIndex = 2;
            this.GroupBoxGroupsChildrenAssociate.TabStop = false;
            this.GroupBoxGroupsChildrenAssociate.Text = "Tilknyttede personer";
            //
            // ButtonGroupsInformationSave
            //
            this.ButtonGroupsInformationSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonGroupsInformationSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.ButtonGroupsInformationSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonGroupsInformationSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonGroupsInformationSave.Location = new System.Drawing.Point(712, 544);
            this.ButtonGroupsInformationSave.Name = "ButtonGroupsInformationSave";
            this.ButtonGroupsInformationSave.Size = new System.Drawing.Size(80, 20);
            this.ButtonGroupsInformationSave.TabIndex = 4;
            this.ButtonGroupsInformationSave.Text = "&Gem";
            this.ButtonGroupsInformationSave.UseVisualStyleBackColor = false;
            this.ButtonGroupsInformationSave.Click += new System.EventHandler(this.ButtonGroupsInformationSave_Click);
            //
            // PanelGroupAndHealth
            //
            this.PanelGroupAndHealth.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.PanelGroupAndHealth.Controls.Add(this.GroupBoxGroupsData);
            this.PanelGroupAndHealth.Controls.Add(this.GroupBoxGroupsInformationHealthcare);
            this.PanelGroupAndHealth.Location = new System.Drawing.Point(8, 4);
            this.PanelGroupAndHealth.Name = "PanelGroupAndHealth";
            this.PanelGroupAndHealth.Size = new System.Drawing.Size(788, 160);
            this.PanelGroupAndHealth.TabIndex = 6;
            this.PanelGroupAndHealth.Resize += new System.EventHandler(this.PanelGroupAndHealth_Resize);
            //
            // GroupBoxGroupsData
            //
            this.GroupBoxGroupsData.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxGroupsData.Controls.Add(this.ComboBoxGroupsInformationType);
            this.GroupBoxGroupsData.Controls.Add(this.DateTimePickerGroupsDataStatus);
            this.GroupBoxGroupsData.Controls.Add(this.ComboBoxGroupsDataStatus);
            this.GroupBoxGroupsData.Controls.Add(this.TextBoxGroupsDataName);
            this.GroupBoxGroupsData.Controls.Add(this.TextBoxGroupsData);
            this.GroupBoxGroupsData.Controls.Add(this.LabelGroupsDataStatus);
            this.GroupBoxGroupsData.Controls.Add(this.LabelGroupsDataType);
            this.GroupBoxGroupsData.Controls.Add(this.LabelGroupsDataName);
            this.GroupBoxGroupsData.Controls.Add(this.LabelGroupsDataID);
            this.GroupBoxGroupsData.Location = new System.Drawing.Point(8, 8);
            this.GroupBoxGroupsData.Name = "GroupBoxGroupsData";
            this.GroupBoxGroupsData.Size = new System.Drawing.Size(384, 148);
            this.GroupBoxGroupsData.TabIndex = 0;
            this.GroupBoxGroupsData.TabStop = false;
            this.GroupBoxGroupsData.Text = "Gruppedata";
            //
            // ComboBoxGroupsInformationType
            //
            this.ComboBoxGroupsInformationType.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxGroupsInformationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxGroupsInformationType.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxGroupsInformationType.ItemHeight = 12;
            this.ComboBoxGroupsInformationType.Location = new System.Drawing.Point(136, 91);
            this.ComboBoxGroupsInformationType.MaxDropDownItems = 25;
            this.ComboBoxGroupsInformationType.Name = "ComboBoxGroupsInformationType";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxGroupsInformationType, true);
            this.ComboBoxGroupsInformationType.Size = new System.Drawing.Size(232, 20);
            this.ComboBoxGroupsInformationType.TabIndex = 9;
            //
            // DateTimePickerGroupsDataStatus
            //
            this.DateTimePickerGroupsDataStatus.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.DateTimePickerGroupsDataStatus.CalendarFont = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DateTimePickerGroupsDataStatus.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.DateTimePickerGroupsDataStatus.CalendarMonthBackground = System.Drawing.Color.White;
            this.DateTimePickerGroupsDataStatus.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.DateTimePickerGroupsDataStatus.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.DateTimePickerGroupsDataStatus.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.DateTimePickerGroupsDataStatus.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.DateTimePickerGroupsDataStatus.Location = new System.Drawing.Point(248, 117);
            this.DateTimePickerGroupsDataStatus.Name = "DateTimePickerGroupsDataStatus";
            this.guiWatcher1.SetNotifyOnChange(this.DateTimePickerGroupsDataStatus, true);
            this.DateTimePickerGroupsDataStatus.Size = new System.Drawing.Size(120, 21);
            this.DateTimePickerGroupsDataStatus.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.System;
            this.DateTimePickerGroupsDataStatus.TabIndex = 8;
            //
            // ComboBoxGroupsDataStatus
            //
            this.ComboBoxGroupsDataStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxGroupsDataStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxGroupsDataStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxGroupsDataStatus.ItemHeight = 12;
            this.ComboBoxGroupsDataStatus.Location = new System.Drawing.Point(136, 117);
            this.ComboBoxGroupsDataStatus.MaxDropDownItems = 25;
            this.ComboBoxGroupsDataStatus.Name = "ComboBoxGroupsDataStatus";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxGroupsDataStatus, true);
            this.ComboBoxGroupsDataStatus.Size = new System.Drawing.Size(96, 20);
            this.ComboBoxGroupsDataStatus.TabIndex = 7;
            //
            // TextBoxGroupsDataName
            //
            this.TextBoxGroupsDataName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxGroupsDataName.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxGroupsDataName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxGroupsDataName.Location = new System.Drawing.Point(136, 62);
            this.TextBoxGroupsDataName.Name = "TextBoxGroupsDataName";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxGroupsDataName, true);
            this.TextBoxGroupsDataName.Size = new System.Drawing.Size(232, 19);
            this.TextBoxGroupsDataName.TabIndex = 5;
            //
            // TextBoxGroupsData
            //
            this.TextBoxGroupsData.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxGroupsData.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxGroupsData.Location = new System.Drawing.Point(136, 32);
            this.TextBoxGroupsData.Name = "TextBoxGroupsData";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxGroupsData, true);
            this.TextBoxGroupsData.Size = new System.Drawing.Size(120, 19);
            this.TextBoxGroupsData.TabIndex = 4;
            //
            // LabelGroupsDataStatus
            //
            this.LabelGroupsDataStatus.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsDataStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsDataStatus.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsDataStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsDataStatus.Location = new System.Drawing.Point(16, 114);
            this.LabelGroupsDataStatus.Name = "LabelGroupsDataStatus";
            this.LabelGroupsDataStatus.Size = new System.Drawing.Size(100, 16);
            this.LabelGroupsDataStatus.TabIndex = 3;
            this.LabelGroupsDataStatus.Text = "Status";
            //
            // LabelGroupsDataType
            //
            this.LabelGroupsDataType.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsDataType.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsDataType.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsDataType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsDataType.Location = new System.Drawing.Point(16, 89);
            this.LabelGroupsDataType.Name = "LabelGroupsDataType";
            this.LabelGroupsDataType.Size = new System.Drawing.Size(104, 16);
            this.LabelGroupsDataType.TabIndex = 2;
            this.LabelGroupsDataType.Text = "Type";
            //
            // LabelGroupsDataName
            //
            this.LabelGroupsDataName.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsDataName.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsDataName.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsDataName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsDataName.Location = new System.Drawing.Point(16, 62);
            this.LabelGroupsDataName.Name = "LabelGroupsDataName";
            this.LabelGroupsDataName.Size = new System.Drawing.Size(104, 16);
            this.LabelGroupsDataName.TabIndex = 1;
            this.LabelGroupsDataName.Text = "Navn";
            //
            // LabelGroupsDataID
            //
            this.LabelGroupsDataID.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsDataID.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsDataID.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsDataID.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsDataID.Location = new System.Drawing.Point(16, 34);
            this.LabelGroupsDataID.Name = "LabelGroupsDataID";
            this.LabelGroupsDataID.Size = new System.Drawing.Size(104, 16);
            this.LabelGroupsDataID.TabIndex = 0;
            this.LabelGroupsDataID.Text = "ID nr.";
            //
            // GroupBoxGroupsInformationHealthcare
            //
            this.GroupBoxGroupsInformationHealthcare.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.GroupBoxGroupsInformationHealthcare.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.labelEditSince);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.CheckBoxEditedSinceCreation);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.ComboBoxGroupsHealthcareVisitor3);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.ComboBoxGroupsHealthcareVisitor2);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.ComboBoxGroupsHealthcareVisitor1);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.LabelGroupsHealthcareVisitor3);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.LabelGroupsHealthcareVisitor2);
            this.GroupBoxGroupsInformationHealthcare.Controls.Add(this.LabelGroupsHealthcareVisitor1);
            this.GroupBoxGroupsInformationHealthcare.Location = new System.Drawing.Point(400, 8);
            this.GroupBoxGroupsInformationHealthcare.Name = "GroupBoxGroupsInformationHealthcare";
            this.GroupBoxGroupsInformationHealthcare.Size = new System.Drawing.Size(384, 148);
            this.GroupBoxGroupsInformationHealthcare.TabIndex = 1;
            this.GroupBoxGroupsInformationHealthcare.TabStop = false;
            this.GroupBoxGroupsInformationHealthcare.Text = "Fagperson";
            //
            // ComboBoxGroupsHealthcareVisitor3
            //
            this.ComboBoxGroupsHealthcareVisitor3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxGroupsHealthcareVisitor3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxGroupsHealthcareVisitor3.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxGroupsHealthcareVisitor3.ItemHeight = 12;
            this.ComboBoxGroupsHealthcareVisitor3.Location = new System.Drawing.Point(168, 84);
            this.ComboBoxGroupsHealthcareVisitor3.MaxDropDownItems = 25;
            this.ComboBoxGroupsHealthcareVisitor3.Name = "ComboBoxGroupsHealthcareVisitor3";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxGroupsHealthcareVisitor3, true);
            this.ComboBoxGroupsHealthcareVisitor3.Size = new System.Drawing.Size(208, 20);
            this.ComboBoxGroupsHealthcareVisitor3.TabIndex = 5;
            //
            // ComboBoxGroupsHealthcareVisitor2
            //
            this.ComboBoxGroupsHealthcareVisitor2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxGroupsHealthcareVisitor2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxGroupsHealthcareVisitor2.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxGroupsHealthcareVisitor2.ItemHeight = 12;
            this.ComboBoxGroupsHealthcareVisitor2.Location = new System.Drawing.Point(168, 60);
            this.ComboBoxGroupsHealthcareVisitor2.MaxDropDownItems = 25;
            this.ComboBoxGroupsHealthcareVisitor2.Name = "ComboBoxGroupsHealthcareVisitor2";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxGroupsHealthcareVisitor2, true);
            this.ComboBoxGroupsHealthcareVisitor2.Size = new System.Drawing.Size(208, 20);
            this.ComboBoxGroupsHealthcareVisitor2.TabIndex = 4;
            //
            // ComboBoxGroupsHealthcareVisitor1
            //
            this.ComboBoxGroupsHealthcareVisitor1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.ComboBoxGroupsHealthcareVisitor1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxGroupsHealthcareVisitor1.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxGroupsHealthcareVisitor1.ItemHeight = 12;
            this.ComboBoxGroupsHealthcareVisitor1.Location = new System.Drawing.Point(168, 36);
            this.ComboBoxGroupsHealthcareVisitor1.MaxDropDownItems = 25;
            this.ComboBoxGroupsHealthcareVisitor1.Name = "ComboBoxGroupsHealthcareVisitor1";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxGroupsHealthcareVisitor1, true);
            this.ComboBoxGroupsHealthcareVisitor1.Size = new System.Drawing.Size(208, 20);
            this.ComboBoxGroupsHealthcareVisitor1.TabIndex = 3;
            //
            // LabelGroupsHealthcareVisitor3
            //
            this.LabelGroupsHealthcareVisitor3.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsHealthcareVisitor3.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsHealthcareVisitor3.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsHealthcareVisitor3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsHealthcareVisitor3.Location = new System.Drawing.Point(16, 84);
            this.LabelGroupsHealthcareVisitor3.Name = "LabelGroupsHealthcareVisitor3";
            this.LabelGroupsHealthcareVisitor3.Size = new System.Drawing.Size(152, 16);
            this.LabelGroupsHealthcareVisitor3.TabIndex = 2;
            this.LabelGroupsHealthcareVisitor3.Text = "Fagperson";
            //
            // LabelGroupsHealthcareVisitor2
            //
            this.LabelGroupsHealthcareVisitor2.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsHealthcareVisitor2.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsHealthcareVisitor2.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsHealthcareVisitor2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsHealthcareVisitor2.Location = new System.Drawing.Point(16, 60);
            this.LabelGroupsHealthcareVisitor2.Name = "LabelGroupsHealthcareVisitor2";
            this.LabelGroupsHealthcareVisitor2.Size = new System.Drawing.Size(152, 16);
            this.LabelGroupsHealthcareVisitor2.TabIndex = 1;
            this.LabelGroupsHealthcareVisitor2.Text = "Fagperson";
            //
            // LabelGroupsHealthcareVisitor1
            //
            this.LabelGroupsHealthcareVisitor1.BackColor = System.Drawing.Color.Transparent;
            this.LabelGroupsHealthcareVisitor1.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelGroupsHealthcareVisitor1.ForeColor = System.Drawing.Color.Black;
            this.LabelGroupsHealthcareVisitor1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelGroupsHealthcareVisitor1.Location = new System.Drawing.Point(16, 36);
            this.LabelGroupsHealthcareVisitor1.Name = "LabelGroupsHealthcareVisitor1";
            this.LabelGroupsHealthcareVisitor1.Size = new System.Drawing.Size(152, 16);
            this.LabelGroupsHealthcareVisitor1.TabIndex = 0;
            this.LabelGroupsHealthcareVisitor1.Text = "Fagperson";
            //
            // ctrlEditGroup
            //
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.TabControlGroups);
            this.Controls.Add(this.LabelGroups);
            this.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.Name = "ctrlEditGroup";
            this.Size = new System.Drawing.Size(816, 616);
            this.TabControlGroups.ResumeLayout(false);
            this.TabPageGroupsInformation.ResumeLayout(false);
            this.GroupBoxGroupsActivities.ResumeLayout(false);
            this.GroupBoxGroupsChildrenAssociate.ResumeLayout(false);
            this.PanelGroupAndHealth.ResumeLayout(false);
            this.GroupBoxGroupsData.ResumeLayout(false);
            this.GroupBoxGroupsData.PerformLayout();
            this.GroupBoxGroupsInformationHealthcare.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

        private void PanelGroupAndHealth_Resize(object sender, System.EventArgs e)
        {
            // Splits the space between the data box's left edge and the professional box's right
            // edge into two equal widths with an 8 px gap. With the designer layout, (784 - 8 - 8)
            // / 2 = 384, so the data box spans 8 to 392 and the professional box spans 400 to 784.
            // The professional box is anchored right, so it has already moved when the panel
            // resized.
            int GroupHealthWidth = (this.GroupBoxGroupsInformationHealthcare.Right - this.GroupBoxGroupsData.Left - 8) / 2;

            this.GroupBoxGroupsData.Width = GroupHealthWidth;

            this.GroupBoxGroupsInformationHealthcare.Left = this.GroupBoxGroupsData.Right + 8;
            this.GroupBoxGroupsInformationHealthcare.Width = GroupHealthWidth;
        }

		private void ButtonGroupsInformationSave_Click(object sender, System.EventArgs e)
		{
            // Subscribers get this control as sender and null, not EventArgs.Empty, as the event
            // arguments.
            this.Save(this, null);
		}

		private void ButtonGroupsInformationCancel_Click(object sender, System.EventArgs e)
		{
			this.Cancel(this, null);
		}

        /// <summary>
        /// Raised when the user clicks save; the host is expected to read the fields and store
        /// them.
        /// </summary>
        public event EventHandler Save;
        public event EventHandler Cancel;
	}
}
