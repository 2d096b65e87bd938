using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Group.UI.EditGroup
{
	partial class ctrlEditGroup
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private IContainer components = null;

        #region Dispose Code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose( bool disposing )
		{
			if( disposing && (components != null) )
			{
                components.Dispose();
                components = null;
			}
			base.Dispose( disposing );
		}
        #endregion

		#region Component Designer generated code
		
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new Container();
			toolTip1 = new ToolTip(components);
			tabControlGroupsMain = new Controls.TabHandler.TabControl();
			tabPage1 = new TabPage();
			panelActivities = new Panel();
			labelHeadline2 = new Controls.Label();
			tabPage2 = new TabPage();
			panel1 = new Panel();
			label3 = new Controls.Label();
			tabPage3 = new TabPage();
			panel2 = new Panel();
			label4 = new Controls.Label();
			TabPageGroupsContinuation = new TabPage();
			panelContinuation = new Panel();
			labelHeadline3 = new Controls.Label();
			tabPageDocuments = new TabPage();
			lblDocuments = new Controls.Label();
			tabPage6 = new TabPage();
			panelSales = new Panel();
			labelHeadline1 = new Controls.Label();
			tabPageGroupsInformation = new TabPage();
			CheckBoxEditedSinceCreation = new Controls.CheckBox();
			panel4 = new Panel();
			ButtonGroupsInformationSave = new Controls.Button();
			ButtonGroupsInformationDelete = new Controls.Button();
			groupBox1 = new Controls.GroupBox();
			ComboBoxGroupsHealthcareVisitor3 = new Controls.ComboBox();
			ComboBoxGroupsHealthcareVisitor2 = new Controls.ComboBox();
			ComboBoxGroupsHealthcareVisitor1 = new Controls.ComboBox();
			label2 = new Controls.Label();
			label1 = new Controls.Label();
			ComboBoxGroupsInformationType = new Controls.ComboBox();
			LabelGroupsInformationType = new Controls.Label();
			groupBoxGroupsData = new Controls.GroupBox();
			DateTimePickerGroupsDataStatus = new Controls.DateTimePicker();
			LabelGroupsDataStatus = new Controls.Label();
			ComboBoxGroupsDataStatus = new Controls.ComboBox();
			LabelGroupsDataStatusDate = new Controls.Label();
			LabelGroupsDataName = new Controls.Label();
			TextBoxGroupsDataName = new Controls.TextBox();
			TextBoxGroupsData = new Controls.TextBox();
			LabelGroupsDataData = new Controls.Label();
			tabPageRelation = new TabPage();
			panelRelations = new Panel();
			guiWatcher1 = new PrireRel.Controls.GuiWatcher(components);
			tabControlGroupsMain.SuspendLayout();
			tabPage1.SuspendLayout();
			tabPage2.SuspendLayout();
			tabPage3.SuspendLayout();
			TabPageGroupsContinuation.SuspendLayout();
			tabPageDocuments.SuspendLayout();
			tabPage6.SuspendLayout();
			tabPageGroupsInformation.SuspendLayout();
			panel4.SuspendLayout();
			((ISupportInitialize)(groupBox1)).BeginInit();
			((ISupportInitialize)(groupBoxGroupsData)).BeginInit();
			tabPageRelation.SuspendLayout();
			// 
			// toolTip1
			// 
			toolTip1.AutoPopDelay = 15000;
			toolTip1.InitialDelay = 600;
			toolTip1.ReshowDelay = 100;
			// 
			// tabControlGroupsMain
			// 
			tabControlGroupsMain.Alignment = TabAlignment.Left;
			tabControlGroupsMain.Controls.Add(tabPageGroupsInformation);
			tabControlGroupsMain.Controls.Add(tabPage1);
			tabControlGroupsMain.Controls.Add(tabPage2);
			tabControlGroupsMain.Controls.Add(tabPage3);
			tabControlGroupsMain.Controls.Add(TabPageGroupsContinuation);
			tabControlGroupsMain.Controls.Add(tabPageRelation);
			tabControlGroupsMain.Controls.Add(tabPageDocuments);
			tabControlGroupsMain.Controls.Add(tabPage6);
			tabControlGroupsMain.DrawMode = TabDrawMode.OwnerDrawFixed;
			tabControlGroupsMain.Dock = DockStyle.Fill;
			tabControlGroupsMain.ExpandingTabIndex = -1;
			tabControlGroupsMain.ItemSize = new System.Drawing.Size(30, 80);
			tabControlGroupsMain.Location = new Point(0, 0);
			tabControlGroupsMain.Name = "tabControlGroupsMain";
			tabControlGroupsMain.SelectedIndex = 0;
			tabControlGroupsMain.Size = new System.Drawing.Size(747, 480);
			tabControlGroupsMain.SizeMode = TabSizeMode.Fixed;
			tabControlGroupsMain.TabIndex = 0;
			// 
			// tabPage1
			// 
			tabPage1.BackColor = System.Drawing.Color.White;
			tabPage1.Controls.Add(panelActivities);
			tabPage1.Controls.Add(labelHeadline2);
			tabPage1.Location = new Point(84, 4);
			tabPage1.Name = "tabPage1";
			tabPage1.Size = new System.Drawing.Size(659, 472);
			tabPage1.TabIndex = 2;
			tabPage1.Text = "Aktiviteter";
			// 
			// panelActivities
			// 
			panelActivities.BackColor = System.Drawing.Color.White;
			panelActivities.Dock = DockStyle.Fill;
			panelActivities.Location = new Point(0, 17);
			panelActivities.Name = "panelActivities";
			panelActivities.Size = new System.Drawing.Size(659, 455);
			panelActivities.TabIndex = 250;
			// 
			// labelHeadline2
			// 
			labelHeadline2.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(27)))), ((Int32)(((Byte)(150)))), ((Int32)(((Byte)(40)))));
			labelHeadline2.Dock = DockStyle.Top;
			labelHeadline2.ForeColor = System.Drawing.Color.White;
			labelHeadline2.ImeMode = ImeMode.NoControl;
			labelHeadline2.Location = new Point(0, 0);
			labelHeadline2.Name = "labelHeadline2";
			labelHeadline2.Size = new System.Drawing.Size(659, 17);
			labelHeadline2.TabIndex = 0;
			labelHeadline2.Text = "Aktiviteter";
			labelHeadline2.TextAlign = ContentAlignment.MiddleLeft;
			// 
			// tabPage2
			// 
			tabPage2.Controls.Add(panel1);
			tabPage2.Controls.Add(label3);
			tabPage2.Location = new Point(84, 4);
			tabPage2.Name = "tabPage2";
			tabPage2.Size = new System.Drawing.Size(659, 472);
			tabPage2.TabIndex = 3;
			tabPage2.Text = "Økonomi";
			// 
			// panel1
			// 
			panel1.Dock = DockStyle.Fill;
			panel1.Location = new Point(0, 17);
			panel1.Name = "panel1";
			panel1.Size = new System.Drawing.Size(659, 455);
			panel1.TabIndex = 251;
			// 
			// label3
			// 
			label3.BackColor = System.Drawing.Color.Red;
			label3.Dock = DockStyle.Top;
			label3.ImeMode = ImeMode.NoControl;
			label3.Location = new Point(0, 0);
			label3.Name = "label3";
			label3.Size = new System.Drawing.Size(659, 17);
			label3.TabIndex = 1;
			label3.Text = "Økonomi";
			label3.TextAlign = ContentAlignment.MiddleLeft;
			// 
			// tabPage3
			// 
			tabPage3.Controls.Add(panel2);
			tabPage3.Controls.Add(label4);
			tabPage3.Location = new Point(84, 4);
			tabPage3.Name = "tabPage3";
			tabPage3.Size = new System.Drawing.Size(659, 472);
			tabPage3.TabIndex = 9;
			tabPage3.Text = "Kunder";
			// 
			// panel2
			// 
			panel2.Dock = DockStyle.Fill;
			panel2.Location = new Point(0, 17);
			panel2.Name = "panel2";
			panel2.Size = new System.Drawing.Size(659, 455);
			panel2.TabIndex = 251;
			// 
			// label4
			// 
			label4.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(211)))), ((Int32)(((Byte)(84)))), ((Int32)(((Byte)(8)))));
			label4.Dock = DockStyle.Top;
			label4.ForeColor = System.Drawing.Color.White;
			label4.ImeMode = ImeMode.NoControl;
			label4.Location = new Point(0, 0);
			label4.Name = "label4";
			label4.Size = new System.Drawing.Size(659, 17);
			label4.TabIndex = 2;
			label4.Text = "Kunder";
			label4.TextAlign = ContentAlignment.MiddleLeft;
			// 
			// TabPageGroupsContinuation
			// 
			TabPageGroupsContinuation.BackColor = System.Drawing.Color.White;
			TabPageGroupsContinuation.Controls.Add(panelContinuation);
			TabPageGroupsContinuation.Controls.Add(labelHeadline3);
			TabPageGroupsContinuation.Location = new Point(84, 4);
			TabPageGroupsContinuation.Name = "TabPageGroupsContinuation";
			TabPageGroupsContinuation.Size = new System.Drawing.Size(659, 472);
			TabPageGroupsContinuation.TabIndex = 10;
			TabPageGroupsContinuation.Text = "Journaler";
			// 
			// panelContinuation
			// 
			panelContinuation.BackColor = System.Drawing.Color.White;
			panelContinuation.Dock = DockStyle.Fill;
			panelContinuation.Location = new Point(0, 17);
			panelContinuation.Name = "panelContinuation";
			panelContinuation.Size = new System.Drawing.Size(659, 455);
			panelContinuation.TabIndex = 249;
			// 
			// labelHeadline3
			// 
			labelHeadline3.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(27)))), ((Int32)(((Byte)(150)))), ((Int32)(((Byte)(40)))));
			labelHeadline3.Dock = DockStyle.Top;
			labelHeadline3.ForeColor = System.Drawing.Color.White;
			labelHeadline3.ImeMode = ImeMode.NoControl;
			labelHeadline3.Location = new Point(0, 0);
			labelHeadline3.Name = "labelHeadline3";
			labelHeadline3.Size = new System.Drawing.Size(659, 17);
			labelHeadline3.TabIndex = 0;
			labelHeadline3.Text = "Journaler";
			labelHeadline3.TextAlign = ContentAlignment.MiddleLeft;
			// 
			// tabPageDocuments
			// 
			tabPageDocuments.BackColor = System.Drawing.Color.White;
			tabPageDocuments.Controls.Add(lblDocuments);
			tabPageDocuments.Location = new Point(84, 4);
			tabPageDocuments.Name = "tabPageDocuments";
			tabPageDocuments.Size = new System.Drawing.Size(659, 472);
			tabPageDocuments.TabIndex = 13;
			tabPageDocuments.Text = "Dokumenter";
			// 
			// lblDocuments
			// 
			lblDocuments.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(27)))), ((Int32)(((Byte)(150)))), ((Int32)(((Byte)(40)))));
			lblDocuments.Dock = DockStyle.Top;
			lblDocuments.ForeColor = System.Drawing.Color.White;
			lblDocuments.ImeMode = ImeMode.NoControl;
			lblDocuments.Location = new Point(0, 0);
			lblDocuments.Name = "lblDocuments";
			lblDocuments.Size = new System.Drawing.Size(659, 17);
			lblDocuments.TabIndex = 247;
			lblDocuments.Text = "Dokumenter";
			lblDocuments.TextAlign = ContentAlignment.MiddleLeft;
			// 
			// tabPage6
			// 
			tabPage6.Controls.Add(panelSales);
			tabPage6.Controls.Add(labelHeadline1);
			tabPage6.Location = new Point(84, 4);
			tabPage6.Name = "tabPage6";
			tabPage6.Size = new System.Drawing.Size(659, 472);
			tabPage6.TabIndex = 8;
			tabPage6.Text = "Gruppeomsætning";
			// 
			// panelSales
			// 
			panelSales.BackColor = System.Drawing.Color.White;
			panelSales.Dock = DockStyle.Fill;
			panelSales.Location = new Point(0, 17);
			panelSales.Name = "panelSales";
			panelSales.Size = new System.Drawing.Size(659, 455);
			panelSales.TabIndex = 3;
			// 
			// labelHeadline1
			// 
			labelHeadline1.BackColor = System.Drawing.Color.Red;
			labelHeadline1.Dock = DockStyle.Top;
			labelHeadline1.ImeMode = ImeMode.NoControl;
			labelHeadline1.Location = new Point(0, 0);
			labelHeadline1.Name = "labelHeadline1";
			labelHeadline1.Size = new System.Drawing.Size(659, 17);
			labelHeadline1.TabIndex = 0;
			labelHeadline1.Text = "Gruppeomsætning";
			// 
			// tabPageGroupsInformation
			// 
			tabPageGroupsInformation.BackColor = System.Drawing.SystemColors.Control;
			tabPageGroupsInformation.Controls.Add(CheckBoxEditedSinceCreation);
			tabPageGroupsInformation.Controls.Add(panel4);
			tabPageGroupsInformation.Controls.Add(ButtonGroupsInformationSave);
			tabPageGroupsInformation.Controls.Add(ButtonGroupsInformationDelete);
			tabPageGroupsInformation.Controls.Add(groupBox1);
			tabPageGroupsInformation.Controls.Add(label2);
			tabPageGroupsInformation.Controls.Add(label1);
			tabPageGroupsInformation.Controls.Add(ComboBoxGroupsInformationType);
			tabPageGroupsInformation.Controls.Add(LabelGroupsInformationType);
			tabPageGroupsInformation.Controls.Add(groupBoxGroupsData);
			tabPageGroupsInformation.Location = new Point(84, 4);
			tabPageGroupsInformation.Name = "tabPageGroupsInformation";
			tabPageGroupsInformation.Size = new System.Drawing.Size(659, 472);
			tabPageGroupsInformation.TabIndex = 14;
			tabPageGroupsInformation.Text = "Gruppeinformation";
			// 
			// CheckBoxEditedSinceCreation
			// 
			CheckBoxEditedSinceCreation.Enabled = false;
			CheckBoxEditedSinceCreation.FlatStyle = FlatStyle.System;
			CheckBoxEditedSinceCreation.Location = new Point(30, 268);
			CheckBoxEditedSinceCreation.Name = "CheckBoxEditedSinceCreation";
			CheckBoxEditedSinceCreation.Size = new System.Drawing.Size(384, 23);
			CheckBoxEditedSinceCreation.TabIndex = 178;
			CheckBoxEditedSinceCreation.Text = "Efter oprettelse, er der foretaget ændringer af gruppen";
			CheckBoxEditedSinceCreation.UseVisualStyleBackColor = true;
			// 
			// panel4
			// 
			panel4.BackColor = System.Drawing.Color.White;
			panel4.Dock = DockStyle.None;
			panel4.Location = new Point(760, 192);
			panel4.Name = "panel4";
			panel4.Size = new System.Drawing.Size(92, 96);
			panel4.TabIndex = 180;
			// 
			// ButtonGroupsInformationSave
			// 
			ButtonGroupsInformationSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			ButtonGroupsInformationSave.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(230)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(227)))));
			ButtonGroupsInformationSave.DialogResult = DialogResult.None;
			ButtonGroupsInformationSave.ImeMode = ImeMode.NoControl;
			ButtonGroupsInformationSave.Location = new Point(30, 446);
			ButtonGroupsInformationSave.Name = "ButtonGroupsInformationSave";
			ButtonGroupsInformationSave.Size = new System.Drawing.Size(80, 20);
			ButtonGroupsInformationSave.TabIndex = 179;
			ButtonGroupsInformationSave.Text = "&Opdater";
			// 
			// ButtonGroupsInformationDelete
			// 
			ButtonGroupsInformationDelete.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			ButtonGroupsInformationDelete.BackColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(230)))), ((Int32)(((Byte)(248)))), ((Int32)(((Byte)(227)))));
			ButtonGroupsInformationDelete.DialogResult = DialogResult.None;
			ButtonGroupsInformationDelete.ImeMode = ImeMode.NoControl;
			ButtonGroupsInformationDelete.Location = new Point(118, 446);
			ButtonGroupsInformationDelete.Name = "ButtonGroupsInformationDelete";
			ButtonGroupsInformationDelete.Size = new System.Drawing.Size(80, 20);
			ButtonGroupsInformationDelete.TabIndex = 181;
			ButtonGroupsInformationDelete.Text = "&Slet";
			ButtonGroupsInformationDelete.Visible = false;
			// 
			// groupBox1
			// 
			groupBox1.BackColor = System.Drawing.Color.Red;
			groupBox1.Controls.Add(ComboBoxGroupsHealthcareVisitor3);
			groupBox1.Controls.Add(ComboBoxGroupsHealthcareVisitor2);
			groupBox1.Controls.Add(ComboBoxGroupsHealthcareVisitor1);
			groupBox1.Location = new Point(30, 112);
			groupBox1.Name = "groupBox1";
			groupBox1.Size = new System.Drawing.Size(384, 132);
			groupBox1.TabIndex = 11;
			groupBox1.TabStop = false;
			groupBox1.Text = "Fagpersoner";
			// 
			// ComboBoxGroupsHealthcareVisitor3
			// 
			ComboBoxGroupsHealthcareVisitor3.Font = new System.Drawing.Font("Verdana", 7F);
			ComboBoxGroupsHealthcareVisitor3.ForeColor = System.Drawing.Color.Black;
			ComboBoxGroupsHealthcareVisitor3.Location = new Point(120, 96);
			ComboBoxGroupsHealthcareVisitor3.Name = "ComboBoxGroupsHealthcareVisitor3";
			ComboBoxGroupsHealthcareVisitor3.Size = new System.Drawing.Size(245, 16);
			ComboBoxGroupsHealthcareVisitor3.TabIndex = 2;
			// 
			// ComboBoxGroupsHealthcareVisitor2
			// 
			ComboBoxGroupsHealthcareVisitor2.Font = new System.Drawing.Font("Verdana", 7F);
			ComboBoxGroupsHealthcareVisitor2.ForeColor = System.Drawing.Color.Black;
			ComboBoxGroupsHealthcareVisitor2.Location = new Point(120, 64);
			ComboBoxGroupsHealthcareVisitor2.Name = "ComboBoxGroupsHealthcareVisitor2";
			ComboBoxGroupsHealthcareVisitor2.Size = new System.Drawing.Size(245, 16);
			ComboBoxGroupsHealthcareVisitor2.TabIndex = 1;
			// 
			// ComboBoxGroupsHealthcareVisitor1
			// 
			ComboBoxGroupsHealthcareVisitor1.Font = new System.Drawing.Font("Verdana", 7F);
			ComboBoxGroupsHealthcareVisitor1.ForeColor = System.Drawing.Color.Black;
			ComboBoxGroupsHealthcareVisitor1.Location = new Point(120, 32);
			ComboBoxGroupsHealthcareVisitor1.Name = "ComboBoxGroupsHealthcareVisitor1";
			ComboBoxGroupsHealthcareVisitor1.Size = new System.Drawing.Size(245, 16);
			ComboBoxGroupsHealthcareVisitor1.TabIndex = 0;
			// 
			// label2
			// 
			label2.BackColor = System.Drawing.Color.Transparent;
			label2.Font = new System.Drawing.Font("Verdana", 7F);
			label2.ForeColor = System.Drawing.Color.Black;
			label2.ImeMode = ImeMode.NoControl;
			label2.Location = new Point(46, 128);
			label2.Name = "label2";
			label2.Size = new System.Drawing.Size(72, 16);
			label2.TabIndex = 14;
			label2.Text = "3.";
			// 
			// label1
			// 
			label1.BackColor = System.Drawing.Color.Transparent;
			label1.Font = new System.Drawing.Font("Verdana", 7F);
			label1.ForeColor = System.Drawing.Color.Black;
			label1.ImeMode = ImeMode.NoControl;
			label1.Location = new Point(40, 64);
			label1.Name = "label1";
			label1.Size = new System.Drawing.Size(72, 16);
			label1.TabIndex = 13;
			label1.Text = "2.";
			// 
			// ComboBoxGroupsInformationType
			// 
			ComboBoxGroupsInformationType.Font = new System.Drawing.Font("Verdana", 7F);
			ComboBoxGroupsInformationType.ForeColor = System.Drawing.Color.Black;
			ComboBoxGroupsInformationType.Location = new Point(152, 243);
			ComboBoxGroupsInformationType.Name = "ComboBoxGroupsInformationType";
			ComboBoxGroupsInformationType.Size = new System.Drawing.Size(120, 16);
			ComboBoxGroupsInformationType.TabIndex = 6;
			// 
			// LabelGroupsInformationType
			// 
			LabelGroupsInformationType.BackColor = System.Drawing.Color.Transparent;
			LabelGroupsInformationType.Font = new System.Drawing.Font("Verdana", 7F);
			LabelGroupsInformationType.ForeColor = System.Drawing.Color.Black;
			LabelGroupsInformationType.ImeMode = ImeMode.NoControl;
			LabelGroupsInformationType.Location = new Point(40, 243);
			LabelGroupsInformationType.Name = "LabelGroupsInformationType";
			LabelGroupsInformationType.Size = new System.Drawing.Size(104, 16);
			LabelGroupsInformationType.TabIndex = 5;
			LabelGroupsInformationType.Text = "Type";
			// 
			// groupBoxGroupsData
			// 
			groupBoxGroupsData.Controls.Add(DateTimePickerGroupsDataStatus);
			groupBoxGroupsData.Controls.Add(LabelGroupsDataStatus);
			groupBoxGroupsData.Controls.Add(ComboBoxGroupsDataStatus);
			groupBoxGroupsData.Controls.Add(LabelGroupsDataStatusDate);
			groupBoxGroupsData.Controls.Add(LabelGroupsDataName);
			groupBoxGroupsData.Controls.Add(TextBoxGroupsDataName);
			groupBoxGroupsData.Controls.Add(TextBoxGroupsData);
			groupBoxGroupsData.Controls.Add(LabelGroupsDataData);
			groupBoxGroupsData.Location = new Point(30, 24);
			groupBoxGroupsData.Name = "groupBoxGroupsData";
			groupBoxGroupsData.Size = new System.Drawing.Size(384, 216);
			groupBoxGroupsData.TabIndex = 3;
			groupBoxGroupsData.TabStop = false;
			groupBoxGroupsData.Text = "Gruppedata";
			// 
			// DateTimePickerGroupsDataStatus
			// 
			DateTimePickerGroupsDataStatus.Location = new Point(120, 160);
			DateTimePickerGroupsDataStatus.Name = "DateTimePickerGroupsDataStatus";
			DateTimePickerGroupsDataStatus.Size = new System.Drawing.Size(120, 22);
			DateTimePickerGroupsDataStatus.TabIndex = 5;
			// 
			// LabelGroupsDataStatus
			// 
			LabelGroupsDataStatus.BackColor = System.Drawing.Color.Transparent;
			LabelGroupsDataStatus.Font = new System.Drawing.Font("Verdana", 7F);
			LabelGroupsDataStatus.ForeColor = System.Drawing.Color.Black;
			LabelGroupsDataStatus.ImeMode = ImeMode.NoControl;
			LabelGroupsDataStatus.Location = new Point(16, 128);
			LabelGroupsDataStatus.Name = "LabelGroupsDataStatus";
			LabelGroupsDataStatus.Size = new System.Drawing.Size(96, 16);
			LabelGroupsDataStatus.TabIndex = 4;
			LabelGroupsDataStatus.Text = "Status";
			// 
			// ComboBoxGroupsDataStatus
			// 
			ComboBoxGroupsDataStatus.Font = new System.Drawing.Font("Verdana", 7F);
			ComboBoxGroupsDataStatus.ForeColor = System.Drawing.Color.Black;
			ComboBoxGroupsDataStatus.Location = new Point(120, 128);
			ComboBoxGroupsDataStatus.Name = "ComboBoxGroupsDataStatus";
			ComboBoxGroupsDataStatus.Size = new System.Drawing.Size(146, 16);
			ComboBoxGroupsDataStatus.TabIndex = 7;
			// 
			// LabelGroupsDataStatusDate
			// 
			LabelGroupsDataStatusDate.BackColor = System.Drawing.Color.Transparent;
			LabelGroupsDataStatusDate.Font = new System.Drawing.Font("Verdana", 7F);
			LabelGroupsDataStatusDate.ForeColor = System.Drawing.Color.Black;
			LabelGroupsDataStatusDate.ImeMode = ImeMode.NoControl;
			LabelGroupsDataStatusDate.Location = new Point(16, 160);
			LabelGroupsDataStatusDate.Name = "LabelGroupsDataStatusDate";
			LabelGroupsDataStatusDate.Size = new System.Drawing.Size(96, 16);
			LabelGroupsDataStatusDate.TabIndex = 6;
			LabelGroupsDataStatusDate.Text = "Statusdato";
			// 
			// LabelGroupsDataName
			// 
			LabelGroupsDataName.BackColor = System.Drawing.Color.Transparent;
			LabelGroupsDataName.Font = new System.Drawing.Font("Verdana", 7F);
			LabelGroupsDataName.ForeColor = System.Drawing.Color.Black;
			LabelGroupsDataName.ImeMode = ImeMode.NoControl;
			LabelGroupsDataName.Location = new Point(16, 64);
			LabelGroupsDataName.Name = "LabelGroupsDataName";
			LabelGroupsDataName.Size = new System.Drawing.Size(96, 16);
			LabelGroupsDataName.TabIndex = 2;
			LabelGroupsDataName.Text = "Navn";
			// 
			// TextBoxGroupsDataName
			// 
			TextBoxGroupsDataName.AutoSize = false;
			TextBoxGroupsDataName.Font = new System.Drawing.Font("Verdana", 7F);
			TextBoxGroupsDataName.ForeColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))));
			TextBoxGroupsDataName.Location = new Point(120, 64);
			TextBoxGroupsDataName.Name = "TextBoxGroupsDataName";
			TextBoxGroupsDataName.Size = new System.Drawing.Size(248, 16);
			TextBoxGroupsDataName.TabIndex = 1;
			TextBoxGroupsDataName.Text = "";
			// 
			// TextBoxGroupsData
			// 
			TextBoxGroupsData.AutoSize = false;
			TextBoxGroupsData.Font = new System.Drawing.Font("Verdana", 7F);
			TextBoxGroupsData.ForeColor = System.Drawing.Color.FromArgb(((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))), ((Int32)(((Byte)(0)))));
			TextBoxGroupsData.Location = new Point(120, 32);
			TextBoxGroupsData.Name = "TextBoxGroupsData";
			TextBoxGroupsData.Size = new System.Drawing.Size(248, 16);
			TextBoxGroupsData.TabIndex = 0;
			TextBoxGroupsData.Text = "";
			// 
			// LabelGroupsDataData
			// 
			LabelGroupsDataData.BackColor = System.Drawing.Color.Transparent;
			LabelGroupsDataData.Font = new System.Drawing.Font("Verdana", 7F);
			LabelGroupsDataData.ForeColor = System.Drawing.Color.Black;
			LabelGroupsDataData.ImeMode = ImeMode.NoControl;
			LabelGroupsDataData.Location = new Point(16, 32);
			LabelGroupsDataData.Name = "LabelGroupsDataData";
			LabelGroupsDataData.Size = new System.Drawing.Size(96, 16);
			LabelGroupsDataData.TabIndex = 0;
			LabelGroupsDataData.Text = "ID nr.";
			// 
			// tabPageRelation
			// 
			tabPageRelation.Controls.Add(panelRelations);
			tabPageRelation.Location = new Point(84, 4);
			tabPageRelation.Name = "tabPageRelation";
			tabPageRelation.Size = new System.Drawing.Size(659, 472);
			tabPageRelation.TabIndex = 15;
			tabPageRelation.Text = "Relationer";
			// 
			// panelRelations
			// 
			panelRelations.BackColor = System.Drawing.Color.White;
			panelRelations.Dock = DockStyle.Fill;
			panelRelations.Location = new Point(0, 0);
			panelRelations.Name = "panelRelations";
			panelRelations.Padding = new Padding(15, 0, 15, 0);
			panelRelations.Size = new System.Drawing.Size(659, 472);
			panelRelations.TabIndex = 250;
			// 
			// guiWatcher1
			// 
			guiWatcher1.ContainerControl = this;
			// 
			// ctrlEditGroup
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(tabControlGroupsMain);
			this.Name = "ctrlEditGroup";
			this.Size = new System.Drawing.Size(747, 480);
			tabControlGroupsMain.ResumeLayout(false);
			tabPage1.ResumeLayout(false);
			tabPage2.ResumeLayout(false);
			tabPage3.ResumeLayout(false);
			TabPageGroupsContinuation.ResumeLayout(false);
			tabPageDocuments.ResumeLayout(false);
			tabPage6.ResumeLayout(false);
			tabPageGroupsInformation.ResumeLayout(false);
			panel4.ResumeLayout(false);
			((ISupportInitialize)(groupBox1)).EndInit();
			((ISupportInitialize)(groupBoxGroupsData)).EndInit();
			tabPageRelation.ResumeLayout(false);
			this.ResumeLayout(false);
		}

        #endregion

        private ToolTip toolTip1;
		private Controls.TabHandler.TabControl tabControlGroupsMain;
		private TabPage tabPage1;
		internal Panel panelActivities;
		private Controls.Label labelHeadline2;
		private TabPage tabPage2;
		private Panel panel1;
		private Controls.Label label3;
		private TabPage tabPage3;
		private Panel panel2;
		private Controls.Label label4;
		internal TabPage TabPageGroupsContinuation;
		private Panel panelContinuation;
		private Controls.Label labelHeadline3;
		internal TabPage tabPageDocuments;
		private Controls.Label lblDocuments;
		private TabPage tabPage6;
		private Panel panelSales;
		private Controls.Label labelHeadline1;
		private TabPage tabPageGroupsInformation;
		internal Controls.CheckBox CheckBoxEditedSinceCreation;
		private Panel panel4;
		internal Controls.Button ButtonGroupsInformationSave;
		private Controls.Button ButtonGroupsInformationDelete;
		private Controls.GroupBox groupBox1;
		internal Controls.ComboBox ComboBoxGroupsHealthcareVisitor3;
		internal Controls.ComboBox ComboBoxGroupsHealthcareVisitor2;
		internal Controls.ComboBox ComboBoxGroupsHealthcareVisitor1;
		private Controls.Label label2;
		private Controls.Label label1;
		internal Controls.ComboBox ComboBoxGroupsInformationType;
		private Controls.Label LabelGroupsInformationType;
		private Controls.GroupBox groupBoxGroupsData;
		internal Controls.DateTimePicker DateTimePickerGroupsDataStatus;
		private Controls.Label LabelGroupsDataStatus;
		internal Controls.ComboBox ComboBoxGroupsDataStatus;
		private Controls.Label LabelGroupsDataStatusDate;
		private Controls.Label LabelGroupsDataName;
		internal Controls.TextBox TextBoxGroupsDataName;
		internal Controls.TextBox TextBoxGroupsData;
		private Controls.Label LabelGroupsDataData;
		private TabPage tabPageRelation;
		internal Panel panelRelations;
		internal PrireRel.Controls.GuiWatcher guiWatcher1;
    }
}
