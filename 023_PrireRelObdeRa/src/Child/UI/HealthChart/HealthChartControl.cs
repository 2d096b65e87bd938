/*
 * Builds a three-tab health chart form with illness, hospitalisation, allergy, vaccination and
 * examination inputs, plus a save and cancel footer.
 */
namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using PrireRel.Controls.Interfaces;
    using PrireRel.Data;
    using PrireRel.ObdeRa.Controls;
    using PrireRel.ObdeRa.Framework;
    public partial class HealthChartControl : UserControl
    {
        /// <summary>
        /// Layout is suspended on the containers before children are added and resumed at the end;
        /// inputs registered with guiWatcher1 report edits.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PrireRel.ObdeRa.Child.UI.HealthChart.HealthChartControl));
            this.tabControlMain = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabPageHealth = new System.Windows.Forms.TabPage();
            this.groupBoxPanelTab1Left = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBox4 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewHospitalisation = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderHospitalDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHospitalAge = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderHospitalReason = new System.Windows.Forms.ColumnHeader();
            this.buttonRemoveHospitalisation = new PrireRel.ObdeRa.Controls.Button();
            this.controlHolderHospitalisation = new global::ControlHolder();
            this.dateTimePickerHospitalisationDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxHospitalisationDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonCreateHospitalisation = new PrireRel.ObdeRa.Controls.Button();
            this.label12 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBox2 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.buttonEditIllness = new PrireRel.ObdeRa.Controls.Button();
            this.buttonRemoveIllness = new PrireRel.ObdeRa.Controls.Button();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonCreateIllness = new PrireRel.ObdeRa.Controls.Button();
            this.listViewIllness = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderAge = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.textBoxIllnessDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.dateTimePickerIllnessDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.groupBox3 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxHospitalizedWithinTwoWeeks = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxHospitalizedNeonatal = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxHospitalizedMaternityHall = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label48 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBox7 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoChildMedicine = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label49 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxChildMedicineDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.label47 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxAllergy = new PrireRel.ObdeRa.Controls.GroupBox();
            this.yesNoStripAllergiesChild = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripAllergiesMother = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripAllergiesFather = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripAllergiesSiblings = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.label16 = new PrireRel.ObdeRa.Controls.Label();
            this.label17 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxSick = new PrireRel.ObdeRa.Controls.GroupBox();
            this.yesNoStripDisabilitiesAndMalformationsChild = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripDisabilitiesAndMalformationsMother = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripDisabilitiesAndMalformationsFather = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.yesNoStripDisabilitiesAndMalformationsSiblings = new PrireRel.ObdeRa.Child.UI.HealthChart.YesNoStrip();
            this.label22 = new PrireRel.ObdeRa.Controls.Label();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.label33 = new PrireRel.ObdeRa.Controls.Label();
            this.label25 = new PrireRel.ObdeRa.Controls.Label();
            this.label27 = new PrireRel.ObdeRa.Controls.Label();
            this.tabPageDoctor = new System.Windows.Forms.TabPage();
            this.groupBoxPanelTab2Right = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBoxNote = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxOtherExam = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxMedicalExaminationPKU = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMedicalExaminationHearing = new PrireRel.ObdeRa.Controls.CheckBox();
            this.groupBoxPanelTab2Left = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBoxVacc = new PrireRel.ObdeRa.Controls.GroupBox();
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve = new PrireRel.ObdeRa.Controls.YesNoDescription();
            this.yesNoDescriptionMedicalExaminationFollowProgramFive = new PrireRel.ObdeRa.Controls.YesNoDescription();
            this.yesNoDescriptionMedicalExaminationFollowProgramZero = new PrireRel.ObdeRa.Controls.YesNoDescription();
            this.textBoxVaccinationsOthersWhich = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxVaccinationsOthers = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label44 = new PrireRel.ObdeRa.Controls.Label();
            this.label41 = new PrireRel.ObdeRa.Controls.Label();
            this.label42 = new PrireRel.ObdeRa.Controls.Label();
            this.label43 = new PrireRel.ObdeRa.Controls.Label();
            this.label40 = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoMedicalExaminationMother8Weeks = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.tabPageTemp = new System.Windows.Forms.TabPage();
            this.groupBoxVacci = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelSKSCodeTMSADB002G = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002F = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002E = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002D = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002C = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002B = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002A = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoSksCodeTmsadb002J = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002I = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002H = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelSKSCodeTMSADB002J = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002I = new PrireRel.ObdeRa.Controls.Label();
            this.labelSKSCodeTMSADB002H = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoSksCodeTmsadb002G = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002F = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002E = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002D = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002C = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002B = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoSksCodeTmsadb002A = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.simpleDateTimePickerVaccinationReactionsDate1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.checkBoxVaccinationReactions = new PrireRel.ObdeRa.Controls.CheckBox();
            this.simpleDateTimePickerVaccinationReactionsDate2 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerVaccinationReactionsDate3 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerVaccinationReactionsDate4 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.groupBoxMedicExaminations = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoMedicalExamination5Years = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination4Years = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination3Years = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination2Years = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination12Months = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination5Months = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination5Weeks = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoMedicalExamination1Week = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.LabelHealthCeateBy = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthChangeBy = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthChangeDate = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthCreateByHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthCreateDateToDay = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthChangeByHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthChangDateToDay = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.label99 = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.tabControlMain.SuspendLayout();
            this.tabPageHealth.SuspendLayout();
            this.groupBoxPanelTab1Left.SuspendLayout();
            this.groupBox4.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox7.SuspendLayout();
            this.groupBoxAllergy.SuspendLayout();
            this.groupBoxSick.SuspendLayout();
            this.tabPageDoctor.SuspendLayout();
            this.groupBoxPanelTab2Right.SuspendLayout();
            this.groupBoxNote.SuspendLayout();
            this.groupBoxOtherExam.SuspendLayout();
            this.groupBoxPanelTab2Left.SuspendLayout();
            this.groupBoxVacc.SuspendLayout();
            this.tabPageTemp.SuspendLayout();
            this.groupBoxVacci.SuspendLayout();
            this.groupBoxMedicExaminations.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // tabControlMain
            // 
            this.tabControlMain.AllowCloseTabs = false;
            this.tabControlMain.AllowTabReordering = false;
            this.tabControlMain.Controls.Add(this.tabPageHealth);
            this.tabControlMain.Controls.Add(this.tabPageDoctor);
            this.tabControlMain.Controls.Add(this.tabPageTemp);
            this.tabControlMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControlMain.Location = new System.Drawing.Point(0, 0);
            this.tabControlMain.Name = "tabControlMain";
            this.tabControlMain.SelectedIndex = 0;
            this.tabControlMain.Size = new System.Drawing.Size(880, 514);
            this.tabControlMain.SwitchPageViaKeyboard = true;
            this.tabControlMain.TabIndex = 1;
            // 
            // tabPageHealth
            // 
            this.tabPageHealth.Controls.Add(this.groupBoxPanelTab1Left);
            this.tabPageHealth.Location = new System.Drawing.Point(4, 25);
            this.tabPageHealth.Name = "tabPageHealth";
            this.tabPageHealth.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageHealth.Size = new System.Drawing.Size(872, 485);
            this.tabPageHealth.TabIndex = 0;
            this.tabPageHealth.Text = "Sygdom";
            this.tabPageHealth.UseVisualStyleBackColor = true;
            // 
            // groupBoxPanelTab1Left
            // 
            this.groupBoxPanelTab1Left.BackColor = Color.Transparent;
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBox4);
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBox2);
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBox3);
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBox7);
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBoxAllergy);
            this.groupBoxPanelTab1Left.Controls.Add(this.groupBoxSick);
            this.groupBoxPanelTab1Left.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanelTab1Left.Font = new System.Drawing.Font("Verdana", 7F);
            this.groupBoxPanelTab1Left.Location = new System.Drawing.Point(3, 3);
            this.groupBoxPanelTab1Left.Name = "groupBoxPanelTab1Left";
            this.groupBoxPanelTab1Left.Size = new System.Drawing.Size(866, 479);
            this.groupBoxPanelTab1Left.TabIndex = 0;
            // 
            // groupBox4
            // 
            this.groupBox4.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox4.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBox4.Controls.Add(this.listViewHospitalisation);
            this.groupBox4.Controls.Add(this.buttonRemoveHospitalisation);
            this.groupBox4.Controls.Add(this.controlHolderHospitalisation);
            this.groupBox4.Controls.Add(this.dateTimePickerHospitalisationDate);
            this.groupBox4.Controls.Add(this.label14);
            this.groupBox4.Controls.Add(this.textBoxHospitalisationDescription);
            this.groupBox4.Controls.Add(this.buttonCreateHospitalisation);
            this.groupBox4.Controls.Add(this.label12);
            this.groupBox4.Location = new System.Drawing.Point(430, 296);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Size = new System.Drawing.Size(436, 182);
            this.groupBox4.TabIndex = 6;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "Andre Indlæggelser";
            // 
            // listViewHospitalisation
            // 
            this.listViewHospitalisation.AllowColumnReorder = true;
            this.listViewHospitalisation.AllowColumnSort = true;
            this.listViewHospitalisation.AllowColumnToggling = false;
            this.listViewHospitalisation.AltColor1 = Color.FromArgb(255, 255, 255);
            this.listViewHospitalisation.AltColor2 = Color.FromArgb(223, 242, 219);
            this.listViewHospitalisation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listViewHospitalisation.CheckChangeOnDoubleClick = true;
            this.listViewHospitalisation.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewHospitalisation.CheckedDataObjects")));
            this.listViewHospitalisation.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderHospitalDate,
            this.columnHeaderHospitalAge,
            this.columnHeaderHospitalReason});
            this.listViewHospitalisation.ConfigName = "";
            this.listViewHospitalisation.DataList = null;
            this.listViewHospitalisation.DefaultSortedColumnIndex = 0;
            this.listViewHospitalisation.EnableSearch = false;
            this.listViewHospitalisation.FitToPage = false;
            this.listViewHospitalisation.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewHospitalisation.ForeColor = Color.Black;
            this.listViewHospitalisation.FullRowSelect = true;
            this.listViewHospitalisation.GridLines = true;
            this.listViewHospitalisation.ListViewFormat = null;
            this.listViewHospitalisation.Location = new System.Drawing.Point(9, 63);
            this.listViewHospitalisation.Name = "listViewHospitalisation";
            this.listViewHospitalisation.SelectedDataObject = null;
            this.listViewHospitalisation.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewHospitalisation.SelectedDataObjects")));
            this.listViewHospitalisation.Size = new System.Drawing.Size(423, 111);
            this.listViewHospitalisation.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewHospitalisation.StatusMessageHandler = null;
            this.listViewHospitalisation.TabIndex = 260;
            this.listViewHospitalisation.Title = "";
            this.listViewHospitalisation.UseColoredList = false;
            this.listViewHospitalisation.UseCompatibleStateImageBehavior = false;
            this.listViewHospitalisation.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderHospitalDate
            // 
            this.columnHeaderHospitalDate.Text = "Dato";
            this.columnHeaderHospitalDate.Width = 98;
            // 
            // columnHeaderHospitalAge
            // 
            this.columnHeaderHospitalAge.Text = "Alder";
            this.columnHeaderHospitalAge.Width = 103;
            // 
            // columnHeaderHospitalReason
            // 
            this.columnHeaderHospitalReason.Text = "Årsag";
            this.columnHeaderHospitalReason.Width = 208;
            // 
            // buttonRemoveHospitalisation
            // 
            this.buttonRemoveHospitalisation.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRemoveHospitalisation.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonRemoveHospitalisation.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemoveHospitalisation.Enabled = false;
            this.buttonRemoveHospitalisation.Location = new System.Drawing.Point(388, 36);
            this.buttonRemoveHospitalisation.Name = "buttonRemoveHospitalisation";
            this.buttonRemoveHospitalisation.Size = new System.Drawing.Size(42, 20);
            this.buttonRemoveHospitalisation.TabIndex = 250;
            this.buttonRemoveHospitalisation.Text = "S&let";
            this.buttonRemoveHospitalisation.UseVisualStyleBackColor = false;
            // 
            // controlHolderHospitalisation
            // 
            this.controlHolderHospitalisation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.controlHolderHospitalisation.BackColor = Color.FromArgb(248, 254, 245);
            this.controlHolderHospitalisation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.controlHolderHospitalisation.HeaderControl = null;
            this.controlHolderHospitalisation.Location = new System.Drawing.Point(7, 169);
            this.controlHolderHospitalisation.Name = "controlHolderHospitalisation";
            this.controlHolderHospitalisation.Size = new System.Drawing.Size(215, 16);
            this.controlHolderHospitalisation.TabIndex = 0;
            this.controlHolderHospitalisation.Visible = false;
            // 
            // dateTimePickerHospitalisationDate
            // 
            this.dateTimePickerHospitalisationDate.CalendarForeColor = Color.LightGreen;
            this.dateTimePickerHospitalisationDate.CalendarMonthBackground = Color.White;
            this.dateTimePickerHospitalisationDate.CalendarTitleBackColor = Color.Green;
            this.dateTimePickerHospitalisationDate.CalendarTitleForeColor = Color.Black;
            this.dateTimePickerHospitalisationDate.Location = new System.Drawing.Point(8, 36);
            this.dateTimePickerHospitalisationDate.Name = "dateTimePickerHospitalisationDate";
            this.dateTimePickerHospitalisationDate.Size = new System.Drawing.Size(131, 19);
            this.dateTimePickerHospitalisationDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Standard;
            this.dateTimePickerHospitalisationDate.TabIndex = 121;
            // 
            // label14
            // 
            this.label14.BackColor = Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 7F);
            this.label14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label14.Location = new System.Drawing.Point(6, 21);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(88, 16);
            this.label14.TabIndex = 118;
            this.label14.Text = "Dato";
            // 
            // textBoxHospitalisationDescription
            // 
            this.textBoxHospitalisationDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxHospitalisationDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxHospitalisationDescription.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxHospitalisationDescription.Location = new System.Drawing.Point(145, 37);
            this.textBoxHospitalisationDescription.MaxLength = 255;
            this.textBoxHospitalisationDescription.Name = "textBoxHospitalisationDescription";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHospitalisationDescription, true);
            this.textBoxHospitalisationDescription.Size = new System.Drawing.Size(187, 19);
            this.textBoxHospitalisationDescription.TabIndex = 230;
            // 
            // buttonCreateHospitalisation
            // 
            this.buttonCreateHospitalisation.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateHospitalisation.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCreateHospitalisation.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateHospitalisation.Enabled = false;
            this.buttonCreateHospitalisation.Location = new System.Drawing.Point(338, 36);
            this.buttonCreateHospitalisation.Name = "buttonCreateHospitalisation";
            this.buttonCreateHospitalisation.Size = new System.Drawing.Size(44, 20);
            this.buttonCreateHospitalisation.TabIndex = 240;
            this.buttonCreateHospitalisation.Text = "Tilføj";
            this.buttonCreateHospitalisation.UseVisualStyleBackColor = false;
            // 
            // label12
            // 
            this.label12.BackColor = Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Verdana", 7F);
            this.label12.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label12.Location = new System.Drawing.Point(143, 21);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(88, 16);
            this.label12.TabIndex = 119;
            this.label12.Text = "Årsag";
            // 
            // groupBox2
            // 
            this.groupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBox2.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBox2.Controls.Add(this.buttonEditIllness);
            this.groupBox2.Controls.Add(this.buttonRemoveIllness);
            this.groupBox2.Controls.Add(this.label11);
            this.groupBox2.Controls.Add(this.label1);
            this.groupBox2.Controls.Add(this.buttonCreateIllness);
            this.groupBox2.Controls.Add(this.listViewIllness);
            this.groupBox2.Controls.Add(this.textBoxIllnessDescription);
            this.groupBox2.Controls.Add(this.dateTimePickerIllnessDate);
            this.groupBox2.Location = new System.Drawing.Point(0, 296);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(431, 182);
            this.groupBox2.TabIndex = 4;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Sygdomme";
            // 
            // buttonEditIllness
            // 
            this.buttonEditIllness.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonEditIllness.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonEditIllness.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonEditIllness.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonEditIllness.Location = new System.Drawing.Point(289, 167);
            this.buttonEditIllness.Name = "buttonEditIllness";
            this.buttonEditIllness.Size = new System.Drawing.Size(64, 20);
            this.buttonEditIllness.TabIndex = 118;
            this.buttonEditIllness.Text = "&Redigér";
            this.buttonEditIllness.UseVisualStyleBackColor = false;
            this.buttonEditIllness.Visible = false;
            // 
            // buttonRemoveIllness
            // 
            this.buttonRemoveIllness.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonRemoveIllness.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonRemoveIllness.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonRemoveIllness.Enabled = false;
            this.buttonRemoveIllness.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonRemoveIllness.Location = new System.Drawing.Point(376, 36);
            this.buttonRemoveIllness.Name = "buttonRemoveIllness";
            this.buttonRemoveIllness.Size = new System.Drawing.Size(43, 20);
            this.buttonRemoveIllness.TabIndex = 60;
            this.buttonRemoveIllness.Text = "&Slet";
            this.buttonRemoveIllness.UseVisualStyleBackColor = false;
            // 
            // label11
            // 
            this.label11.BackColor = Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 7F);
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(144, 21);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(88, 16);
            this.label11.TabIndex = 117;
            this.label11.Text = "Beskrivelse";
            // 
            // label1
            // 
            this.label1.BackColor = Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(7, 21);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(88, 16);
            this.label1.TabIndex = 116;
            this.label1.Text = "Dato";
            // 
            // buttonCreateIllness
            // 
            this.buttonCreateIllness.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateIllness.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCreateIllness.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateIllness.Enabled = false;
            this.buttonCreateIllness.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateIllness.Location = new System.Drawing.Point(326, 36);
            this.buttonCreateIllness.Name = "buttonCreateIllness";
            this.buttonCreateIllness.Size = new System.Drawing.Size(42, 20);
            this.buttonCreateIllness.TabIndex = 50;
            this.buttonCreateIllness.Text = "Tilføj";
            this.buttonCreateIllness.UseVisualStyleBackColor = false;
            // 
            // listViewIllness
            // 
            this.listViewIllness.AllowColumnReorder = true;
            this.listViewIllness.AllowColumnSort = true;
            this.listViewIllness.AllowColumnToggling = false;
            this.listViewIllness.AltColor1 = Color.FromArgb(255, 255, 255);
            this.listViewIllness.AltColor2 = Color.FromArgb(223, 242, 219);
            this.listViewIllness.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listViewIllness.CheckChangeOnDoubleClick = true;
            this.listViewIllness.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewIllness.CheckedDataObjects")));
            this.listViewIllness.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeaderAge,
            this.columnHeader2});
            this.listViewIllness.ConfigName = "";
            this.listViewIllness.DataList = null;
            this.listViewIllness.DefaultSortedColumnIndex = 0;
            this.listViewIllness.EnableSearch = false;
            this.listViewIllness.FitToPage = false;
            this.listViewIllness.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewIllness.ForeColor = Color.Black;
            this.listViewIllness.FullRowSelect = true;
            this.listViewIllness.GridLines = true;
            this.listViewIllness.ListViewFormat = null;
            this.listViewIllness.Location = new System.Drawing.Point(8, 63);
            this.listViewIllness.Name = "listViewIllness";
            this.listViewIllness.SelectedDataObject = null;
            this.listViewIllness.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewIllness.SelectedDataObjects")));
            this.listViewIllness.Size = new System.Drawing.Size(413, 109);
            this.listViewIllness.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewIllness.StatusMessageHandler = null;
            this.listViewIllness.TabIndex = 70;
            this.listViewIllness.Title = "";
            this.listViewIllness.UseColoredList = false;
            this.listViewIllness.UseCompatibleStateImageBehavior = false;
            this.listViewIllness.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Dato";
            this.columnHeader1.Width = 89;
            // 
            // columnHeaderAge
            // 
            this.columnHeaderAge.Text = "Alder";
            this.columnHeaderAge.Width = 102;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Beskrivelse";
            this.columnHeader2.Width = 214;
            // 
            // textBoxIllnessDescription
            // 
            this.textBoxIllnessDescription.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxIllnessDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxIllnessDescription.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxIllnessDescription.Location = new System.Drawing.Point(144, 38);
            this.textBoxIllnessDescription.MaxLength = 255;
            this.textBoxIllnessDescription.Name = "textBoxIllnessDescription";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxIllnessDescription, true);
            this.textBoxIllnessDescription.Size = new System.Drawing.Size(175, 19);
            this.textBoxIllnessDescription.TabIndex = 40;
            // 
            // dateTimePickerIllnessDate
            // 
            this.dateTimePickerIllnessDate.CalendarForeColor = Color.LightGreen;
            this.dateTimePickerIllnessDate.CalendarMonthBackground = Color.White;
            this.dateTimePickerIllnessDate.CalendarTitleBackColor = Color.Green;
            this.dateTimePickerIllnessDate.CalendarTitleForeColor = Color.Black;
            this.dateTimePickerIllnessDate.Location = new System.Drawing.Point(7, 38);
            this.dateTimePickerIllnessDate.Name = "dateTimePickerIllnessDate";
            this.dateTimePickerIllnessDate.Size = new System.Drawing.Size(131, 19);
            this.dateTimePickerIllnessDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Standard;
            this.dateTimePickerIllnessDate.TabIndex = 30;
            // 
            // groupBox3
            // 
            this.groupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox3.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBox3.Controls.Add(this.checkBoxHospitalizedWithinTwoWeeks);
            this.groupBox3.Controls.Add(this.checkBoxHospitalizedNeonatal);
            this.groupBox3.Controls.Add(this.checkBoxHospitalizedMaternityHall);
            this.groupBox3.Controls.Add(this.label48);
            this.groupBox3.Location = new System.Drawing.Point(430, 236);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(436, 78);
            this.groupBox3.TabIndex = 5;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Indlæggelser";
            // 
            // checkBoxHospitalizedWithinTwoWeeks
            // 
            this.checkBoxHospitalizedWithinTwoWeeks.BackColor = Color.Transparent;
            this.checkBoxHospitalizedWithinTwoWeeks.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxHospitalizedWithinTwoWeeks.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHospitalizedWithinTwoWeeks.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHospitalizedWithinTwoWeeks.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxHospitalizedWithinTwoWeeks.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHospitalizedWithinTwoWeeks.Location = new System.Drawing.Point(4, 39);
            this.checkBoxHospitalizedWithinTwoWeeks.Name = "checkBoxHospitalizedWithinTwoWeeks";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHospitalizedWithinTwoWeeks, true);
            this.checkBoxHospitalizedWithinTwoWeeks.Size = new System.Drawing.Size(193, 16);
            this.checkBoxHospitalizedWithinTwoWeeks.TabIndex = 122;
            this.checkBoxHospitalizedWithinTwoWeeks.Text = "Genindlagt inden for 14 dage";
            this.checkBoxHospitalizedWithinTwoWeeks.UseVisualStyleBackColor = false;
            this.checkBoxHospitalizedWithinTwoWeeks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxHospitalizedNeonatal
            // 
            this.checkBoxHospitalizedNeonatal.BackColor = Color.Transparent;
            this.checkBoxHospitalizedNeonatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHospitalizedNeonatal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHospitalizedNeonatal.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxHospitalizedNeonatal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHospitalizedNeonatal.Location = new System.Drawing.Point(302, 21);
            this.checkBoxHospitalizedNeonatal.Name = "checkBoxHospitalizedNeonatal";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHospitalizedNeonatal, true);
            this.checkBoxHospitalizedNeonatal.Size = new System.Drawing.Size(112, 16);
            this.checkBoxHospitalizedNeonatal.TabIndex = 121;
            this.checkBoxHospitalizedNeonatal.Text = "Neonatal";
            this.checkBoxHospitalizedNeonatal.UseVisualStyleBackColor = false;
            this.checkBoxHospitalizedNeonatal.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxHospitalizedMaternityHall
            // 
            this.checkBoxHospitalizedMaternityHall.BackColor = Color.Transparent;
            this.checkBoxHospitalizedMaternityHall.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHospitalizedMaternityHall.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHospitalizedMaternityHall.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxHospitalizedMaternityHall.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHospitalizedMaternityHall.Location = new System.Drawing.Point(186, 20);
            this.checkBoxHospitalizedMaternityHall.Name = "checkBoxHospitalizedMaternityHall";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHospitalizedMaternityHall, true);
            this.checkBoxHospitalizedMaternityHall.Size = new System.Drawing.Size(112, 16);
            this.checkBoxHospitalizedMaternityHall.TabIndex = 120;
            this.checkBoxHospitalizedMaternityHall.Text = "Barselsgang";
            this.checkBoxHospitalizedMaternityHall.UseVisualStyleBackColor = false;
            this.checkBoxHospitalizedMaternityHall.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label48
            // 
            this.label48.BackColor = Color.Transparent;
            this.label48.Font = new System.Drawing.Font("Verdana", 7F);
            this.label48.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label48.Location = new System.Drawing.Point(6, 24);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(172, 16);
            this.label48.TabIndex = 118;
            this.label48.Text = "Indlagt efter fødslen";
            // 
            // groupBox7
            // 
            this.groupBox7.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBox7.Controls.Add(this.CheckBoxYesNoChildMedicine);
            this.groupBox7.Controls.Add(this.label49);
            this.groupBox7.Controls.Add(this.textBoxChildMedicineDescription);
            this.groupBox7.Controls.Add(this.label47);
            this.groupBox7.Location = new System.Drawing.Point(0, 236);
            this.groupBox7.Name = "groupBox7";
            this.groupBox7.Size = new System.Drawing.Size(431, 78);
            this.groupBox7.TabIndex = 3;
            this.groupBox7.TabStop = false;
            this.groupBox7.Text = "Medicin";
            // 
            // CheckBoxYesNoChildMedicine
            // 
            this.CheckBoxYesNoChildMedicine.BackColor = Color.FromArgb(248, 254, 245);
            this.CheckBoxYesNoChildMedicine.Location = new System.Drawing.Point(194, 19);
            this.CheckBoxYesNoChildMedicine.Name = "CheckBoxYesNoChildMedicine";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoChildMedicine, true);
            this.CheckBoxYesNoChildMedicine.NullableValue = null;
            this.CheckBoxYesNoChildMedicine.Size = new System.Drawing.Size(93, 17);
            this.CheckBoxYesNoChildMedicine.TabIndex = 10;
            this.CheckBoxYesNoChildMedicine.UseMorFarLabels = false;
            this.CheckBoxYesNoChildMedicine.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoChildMedicine.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoChildMedicine_ValueChanged);
            // 
            // label49
            // 
            this.label49.BackColor = Color.Transparent;
            this.label49.Font = new System.Drawing.Font("Verdana", 7F);
            this.label49.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label49.Location = new System.Drawing.Point(6, 23);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(228, 16);
            this.label49.TabIndex = 118;
            this.label49.Text = "Får barnet regelmæssig medicin?";
            // 
            // textBoxChildMedicineDescription
            // 
            this.textBoxChildMedicineDescription.Enabled = false;
            this.textBoxChildMedicineDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxChildMedicineDescription.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxChildMedicineDescription.Location = new System.Drawing.Point(202, 39);
            this.textBoxChildMedicineDescription.MaxLength = 255;
            this.textBoxChildMedicineDescription.Name = "textBoxChildMedicineDescription";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxChildMedicineDescription, true);
            this.textBoxChildMedicineDescription.Size = new System.Drawing.Size(220, 19);
            this.textBoxChildMedicineDescription.TabIndex = 20;
            // 
            // label47
            // 
            this.label47.BackColor = Color.Transparent;
            this.label47.Font = new System.Drawing.Font("Verdana", 7F);
            this.label47.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label47.Location = new System.Drawing.Point(111, 40);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(88, 16);
            this.label47.TabIndex = 121;
            this.label47.Text = "Hvis ja, hvilke";
            // 
            // groupBoxAllergy
            // 
            this.groupBoxAllergy.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxAllergy.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxAllergy.Controls.Add(this.yesNoStripAllergiesChild);
            this.groupBoxAllergy.Controls.Add(this.yesNoStripAllergiesMother);
            this.groupBoxAllergy.Controls.Add(this.yesNoStripAllergiesFather);
            this.groupBoxAllergy.Controls.Add(this.yesNoStripAllergiesSiblings);
            this.groupBoxAllergy.Controls.Add(this.label13);
            this.groupBoxAllergy.Controls.Add(this.label15);
            this.groupBoxAllergy.Controls.Add(this.label16);
            this.groupBoxAllergy.Controls.Add(this.label17);
            this.groupBoxAllergy.Location = new System.Drawing.Point(430, 0);
            this.groupBoxAllergy.Name = "groupBoxAllergy";
            this.groupBoxAllergy.Size = new System.Drawing.Size(436, 254);
            this.groupBoxAllergy.TabIndex = 2;
            this.groupBoxAllergy.TabStop = false;
            this.groupBoxAllergy.Text = "Allergi";
            // 
            // yesNoStripAllergiesChild
            // 
            this.yesNoStripAllergiesChild.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripAllergiesChild.EntityLabel = "Barn";
            this.yesNoStripAllergiesChild.Location = new System.Drawing.Point(9, 50);
            this.yesNoStripAllergiesChild.Name = "yesNoStripAllergiesChild";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripAllergiesChild, true);
            this.yesNoStripAllergiesChild.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripAllergiesChild.Size = new System.Drawing.Size(416, 34);
            this.yesNoStripAllergiesChild.TabIndex = 1;
            this.yesNoStripAllergiesChild.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripAllergiesMother
            // 
            this.yesNoStripAllergiesMother.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripAllergiesMother.EntityLabel = "Mor";
            this.yesNoStripAllergiesMother.Location = new System.Drawing.Point(9, 96);
            this.yesNoStripAllergiesMother.Name = "yesNoStripAllergiesMother";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripAllergiesMother, true);
            this.yesNoStripAllergiesMother.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripAllergiesMother.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripAllergiesMother.TabIndex = 2;
            this.yesNoStripAllergiesMother.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripAllergiesFather
            // 
            this.yesNoStripAllergiesFather.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripAllergiesFather.EntityLabel = "Far/partner";
            this.yesNoStripAllergiesFather.Location = new System.Drawing.Point(9, 141);
            this.yesNoStripAllergiesFather.Name = "yesNoStripAllergiesFather";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripAllergiesFather, true);
            this.yesNoStripAllergiesFather.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripAllergiesFather.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripAllergiesFather.TabIndex = 3;
            this.yesNoStripAllergiesFather.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripAllergiesSiblings
            // 
            this.yesNoStripAllergiesSiblings.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripAllergiesSiblings.EntityLabel = "Søskende";
            this.yesNoStripAllergiesSiblings.Location = new System.Drawing.Point(9, 190);
            this.yesNoStripAllergiesSiblings.Name = "yesNoStripAllergiesSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripAllergiesSiblings, true);
            this.yesNoStripAllergiesSiblings.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripAllergiesSiblings.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripAllergiesSiblings.TabIndex = 4;
            this.yesNoStripAllergiesSiblings.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // label13
            // 
            this.label13.BackColor = Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 7F);
            this.label13.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label13.Location = new System.Drawing.Point(355, 36);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(62, 13);
            this.label13.TabIndex = 35;
            this.label13.Text = "Udskoling";
            // 
            // label15
            // 
            this.label15.BackColor = Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 7F);
            this.label15.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label15.Location = new System.Drawing.Point(266, 36);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(67, 13);
            this.label15.TabIndex = 34;
            this.label15.Text = "Indskoling";
            // 
            // label16
            // 
            this.label16.BackColor = Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 7F);
            this.label16.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label16.Location = new System.Drawing.Point(188, 36);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(54, 16);
            this.label16.TabIndex = 33;
            this.label16.Text = "1-5 år";
            // 
            // label17
            // 
            this.label17.BackColor = Color.Transparent;
            this.label17.Font = new System.Drawing.Font("Verdana", 7F);
            this.label17.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label17.Location = new System.Drawing.Point(106, 36);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(54, 16);
            this.label17.TabIndex = 32;
            this.label17.Text = "0-1 år";
            // 
            // groupBoxSick
            // 
            this.groupBoxSick.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxSick.Controls.Add(this.yesNoStripDisabilitiesAndMalformationsChild);
            this.groupBoxSick.Controls.Add(this.yesNoStripDisabilitiesAndMalformationsMother);
            this.groupBoxSick.Controls.Add(this.yesNoStripDisabilitiesAndMalformationsFather);
            this.groupBoxSick.Controls.Add(this.yesNoStripDisabilitiesAndMalformationsSiblings);
            this.groupBoxSick.Controls.Add(this.label22);
            this.groupBoxSick.Controls.Add(this.label23);
            this.groupBoxSick.Controls.Add(this.label33);
            this.groupBoxSick.Controls.Add(this.label25);
            this.groupBoxSick.Controls.Add(this.label27);
            this.groupBoxSick.Location = new System.Drawing.Point(0, 0);
            this.groupBoxSick.Name = "groupBoxSick";
            this.groupBoxSick.Size = new System.Drawing.Size(431, 254);
            this.groupBoxSick.TabIndex = 1;
            this.groupBoxSick.TabStop = false;
            this.groupBoxSick.Text = "Sygdom/Handicap";
            // 
            // yesNoStripDisabilitiesAndMalformationsChild
            // 
            this.yesNoStripDisabilitiesAndMalformationsChild.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripDisabilitiesAndMalformationsChild.EntityLabel = "Barn";
            this.yesNoStripDisabilitiesAndMalformationsChild.Location = new System.Drawing.Point(7, 49);
            this.yesNoStripDisabilitiesAndMalformationsChild.Name = "yesNoStripDisabilitiesAndMalformationsChild";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripDisabilitiesAndMalformationsChild, true);
            this.yesNoStripDisabilitiesAndMalformationsChild.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripDisabilitiesAndMalformationsChild.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripDisabilitiesAndMalformationsChild.TabIndex = 1;
            this.yesNoStripDisabilitiesAndMalformationsChild.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripDisabilitiesAndMalformationsMother
            // 
            this.yesNoStripDisabilitiesAndMalformationsMother.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripDisabilitiesAndMalformationsMother.EntityLabel = "Mor";
            this.yesNoStripDisabilitiesAndMalformationsMother.Location = new System.Drawing.Point(8, 95);
            this.yesNoStripDisabilitiesAndMalformationsMother.Name = "yesNoStripDisabilitiesAndMalformationsMother";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripDisabilitiesAndMalformationsMother, true);
            this.yesNoStripDisabilitiesAndMalformationsMother.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripDisabilitiesAndMalformationsMother.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripDisabilitiesAndMalformationsMother.TabIndex = 2;
            this.yesNoStripDisabilitiesAndMalformationsMother.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripDisabilitiesAndMalformationsFather
            // 
            this.yesNoStripDisabilitiesAndMalformationsFather.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripDisabilitiesAndMalformationsFather.EntityLabel = "Far/partner";
            this.yesNoStripDisabilitiesAndMalformationsFather.Location = new System.Drawing.Point(8, 141);
            this.yesNoStripDisabilitiesAndMalformationsFather.Name = "yesNoStripDisabilitiesAndMalformationsFather";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripDisabilitiesAndMalformationsFather, true);
            this.yesNoStripDisabilitiesAndMalformationsFather.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripDisabilitiesAndMalformationsFather.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripDisabilitiesAndMalformationsFather.TabIndex = 3;
            this.yesNoStripDisabilitiesAndMalformationsFather.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // yesNoStripDisabilitiesAndMalformationsSiblings
            // 
            this.yesNoStripDisabilitiesAndMalformationsSiblings.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoStripDisabilitiesAndMalformationsSiblings.EntityLabel = "Søskende";
            this.yesNoStripDisabilitiesAndMalformationsSiblings.Location = new System.Drawing.Point(9, 190);
            this.yesNoStripDisabilitiesAndMalformationsSiblings.Name = "yesNoStripDisabilitiesAndMalformationsSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoStripDisabilitiesAndMalformationsSiblings, true);
            this.yesNoStripDisabilitiesAndMalformationsSiblings.QuestionLabel = "Hvis ja, hvilke";
            this.yesNoStripDisabilitiesAndMalformationsSiblings.Size = new System.Drawing.Size(416, 33);
            this.yesNoStripDisabilitiesAndMalformationsSiblings.TabIndex = 4;
            this.yesNoStripDisabilitiesAndMalformationsSiblings.TextEnabled = PrireRel.ObdeRa.Framework.choices.yes;
            // 
            // label22
            // 
            this.label22.BackColor = Color.Transparent;
            this.label22.Font = new System.Drawing.Font("Verdana", 7F);
            this.label22.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label22.Location = new System.Drawing.Point(355, 36);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(62, 13);
            this.label22.TabIndex = 31;
            this.label22.Text = "Udskoling";
            // 
            // label23
            // 
            this.label23.BackColor = Color.Transparent;
            this.label23.Font = new System.Drawing.Font("Verdana", 7F);
            this.label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label23.Location = new System.Drawing.Point(266, 36);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(67, 13);
            this.label23.TabIndex = 30;
            this.label23.Text = "Indskoling";
            // 
            // label33
            // 
            this.label33.BackColor = Color.Transparent;
            this.label33.Font = new System.Drawing.Font("Verdana", 7F);
            this.label33.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label33.Location = new System.Drawing.Point(8, 20);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(306, 16);
            this.label33.TabIndex = 89;
            this.label33.Text = "Sygdomme/handicap i familien (fysisk/psykisk)";
            // 
            // label25
            // 
            this.label25.BackColor = Color.Transparent;
            this.label25.Font = new System.Drawing.Font("Verdana", 7F);
            this.label25.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label25.Location = new System.Drawing.Point(188, 36);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(54, 16);
            this.label25.TabIndex = 29;
            this.label25.Text = "1-5 år";
            // 
            // label27
            // 
            this.label27.BackColor = Color.Transparent;
            this.label27.Font = new System.Drawing.Font("Verdana", 7F);
            this.label27.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label27.Location = new System.Drawing.Point(106, 36);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(54, 16);
            this.label27.TabIndex = 28;
            this.label27.Text = "0-1 år";
            // 
            // tabPageDoctor
            // 
            this.tabPageDoctor.Controls.Add(this.groupBoxPanelTab2Right);
            this.tabPageDoctor.Controls.Add(this.groupBoxPanelTab2Left);
            this.tabPageDoctor.Location = new System.Drawing.Point(4, 25);
            this.tabPageDoctor.Name = "tabPageDoctor";
            this.tabPageDoctor.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageDoctor.Size = new System.Drawing.Size(872, 485);
            this.tabPageDoctor.TabIndex = 1;
            this.tabPageDoctor.Text = "Vaccinationer og lægeundersøgelser";
            this.tabPageDoctor.UseVisualStyleBackColor = true;
            // 
            // groupBoxPanelTab2Right
            // 
            this.groupBoxPanelTab2Right.BackColor = Color.Transparent;
            this.groupBoxPanelTab2Right.Controls.Add(this.groupBoxNote);
            this.groupBoxPanelTab2Right.Controls.Add(this.groupBoxOtherExam);
            this.groupBoxPanelTab2Right.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanelTab2Right.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanelTab2Right.Location = new System.Drawing.Point(433, 3);
            this.groupBoxPanelTab2Right.Name = "groupBoxPanelTab2Right";
            this.groupBoxPanelTab2Right.Size = new System.Drawing.Size(436, 479);
            this.groupBoxPanelTab2Right.TabIndex = 4;
            // 
            // groupBoxNote
            // 
            this.groupBoxNote.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxNote.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxNote.Controls.Add(this.textBoxNote);
            this.groupBoxNote.Location = new System.Drawing.Point(-1, 89);
            this.groupBoxNote.Name = "groupBoxNote";
            this.groupBoxNote.Size = new System.Drawing.Size(436, 390);
            this.groupBoxNote.TabIndex = 0;
            this.groupBoxNote.TabStop = false;
            this.groupBoxNote.Text = "Notat";
            // 
            // textBoxNote
            // 
            this.textBoxNote.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxNote.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxNote.Location = new System.Drawing.Point(5, 29);
            this.textBoxNote.MaxLength = 255;
            this.textBoxNote.Multiline = true;
            this.textBoxNote.Name = "textBoxNote";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxNote, true);
            this.textBoxNote.Size = new System.Drawing.Size(424, 40);
            this.textBoxNote.TabIndex = 0;
            // 
            // groupBoxOtherExam
            // 
            this.groupBoxOtherExam.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxOtherExam.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxOtherExam.Controls.Add(this.checkBoxMedicalExaminationPKU);
            this.groupBoxOtherExam.Controls.Add(this.checkBoxMedicalExaminationHearing);
            this.groupBoxOtherExam.Location = new System.Drawing.Point(-1, 0);
            this.groupBoxOtherExam.Name = "groupBoxOtherExam";
            this.groupBoxOtherExam.Size = new System.Drawing.Size(436, 119);
            this.groupBoxOtherExam.TabIndex = 122;
            this.groupBoxOtherExam.TabStop = false;
            this.groupBoxOtherExam.Text = "Andre undersøgelser";
            // 
            // checkBoxMedicalExaminationPKU
            // 
            this.checkBoxMedicalExaminationPKU.BackColor = Color.Transparent;
            this.checkBoxMedicalExaminationPKU.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMedicalExaminationPKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMedicalExaminationPKU.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMedicalExaminationPKU.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxMedicalExaminationPKU.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMedicalExaminationPKU.Location = new System.Drawing.Point(10, 26);
            this.checkBoxMedicalExaminationPKU.Name = "checkBoxMedicalExaminationPKU";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMedicalExaminationPKU, true);
            this.checkBoxMedicalExaminationPKU.Size = new System.Drawing.Size(108, 16);
            this.checkBoxMedicalExaminationPKU.TabIndex = 119;
            this.checkBoxMedicalExaminationPKU.Text = "PKU";
            this.checkBoxMedicalExaminationPKU.UseVisualStyleBackColor = false;
            this.checkBoxMedicalExaminationPKU.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMedicalExaminationHearing
            // 
            this.checkBoxMedicalExaminationHearing.BackColor = Color.Transparent;
            this.checkBoxMedicalExaminationHearing.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMedicalExaminationHearing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMedicalExaminationHearing.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMedicalExaminationHearing.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxMedicalExaminationHearing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMedicalExaminationHearing.Location = new System.Drawing.Point(10, 55);
            this.checkBoxMedicalExaminationHearing.Name = "checkBoxMedicalExaminationHearing";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMedicalExaminationHearing, true);
            this.checkBoxMedicalExaminationHearing.Size = new System.Drawing.Size(108, 16);
            this.checkBoxMedicalExaminationHearing.TabIndex = 120;
            this.checkBoxMedicalExaminationHearing.Text = "Hørescreening";
            this.checkBoxMedicalExaminationHearing.UseVisualStyleBackColor = false;
            this.checkBoxMedicalExaminationHearing.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // groupBoxPanelTab2Left
            // 
            this.groupBoxPanelTab2Left.BackColor = Color.Transparent;
            this.groupBoxPanelTab2Left.Controls.Add(this.groupBoxVacc);
            this.groupBoxPanelTab2Left.Dock = System.Windows.Forms.DockStyle.Left;
            this.groupBoxPanelTab2Left.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanelTab2Left.Location = new System.Drawing.Point(3, 3);
            this.groupBoxPanelTab2Left.Name = "groupBoxPanelTab2Left";
            this.groupBoxPanelTab2Left.Size = new System.Drawing.Size(430, 479);
            this.groupBoxPanelTab2Left.TabIndex = 3;
            // 
            // groupBoxVacc
            // 
            this.groupBoxVacc.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxVacc.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxVacc.Controls.Add(this.yesNoDescriptionMedicalExaminationFollowProgramTwelve);
            this.groupBoxVacc.Controls.Add(this.yesNoDescriptionMedicalExaminationFollowProgramFive);
            this.groupBoxVacc.Controls.Add(this.yesNoDescriptionMedicalExaminationFollowProgramZero);
            this.groupBoxVacc.Controls.Add(this.textBoxVaccinationsOthersWhich);
            this.groupBoxVacc.Controls.Add(this.checkBoxVaccinationsOthers);
            this.groupBoxVacc.Controls.Add(this.label10);
            this.groupBoxVacc.Controls.Add(this.label44);
            this.groupBoxVacc.Controls.Add(this.label41);
            this.groupBoxVacc.Controls.Add(this.label42);
            this.groupBoxVacc.Controls.Add(this.label43);
            this.groupBoxVacc.Controls.Add(this.label40);
            this.groupBoxVacc.Controls.Add(this.CheckBoxYesNoMedicalExaminationMother8Weeks);
            this.groupBoxVacc.Location = new System.Drawing.Point(0, 0);
            this.groupBoxVacc.Name = "groupBoxVacc";
            this.groupBoxVacc.Size = new System.Drawing.Size(430, 479);
            this.groupBoxVacc.TabIndex = 121;
            this.groupBoxVacc.TabStop = false;
            this.groupBoxVacc.Text = " Vacc. og lægeund.";
            // 
            // yesNoDescriptionMedicalExaminationFollowProgramTwelve
            // 
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.Location = new System.Drawing.Point(329, 57);
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.Name = "yesNoDescriptionMedicalExaminationFollowProgramTwelve";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionMedicalExaminationFollowProgramTwelve, true);
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.NullableValue = null;
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.Size = new System.Drawing.Size(80, 36);
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.TabIndex = 132;
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.TextEnabled = PrireRel.ObdeRa.Framework.choices.no;
            // 
            // yesNoDescriptionMedicalExaminationFollowProgramFive
            // 
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.Location = new System.Drawing.Point(243, 57);
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.Name = "yesNoDescriptionMedicalExaminationFollowProgramFive";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionMedicalExaminationFollowProgramFive, true);
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.NullableValue = null;
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.Size = new System.Drawing.Size(80, 36);
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.TabIndex = 131;
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.TextEnabled = PrireRel.ObdeRa.Framework.choices.no;
            // 
            // yesNoDescriptionMedicalExaminationFollowProgramZero
            // 
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.BackColor = Color.FromArgb(248, 254, 245);
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.Location = new System.Drawing.Point(155, 57);
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.Name = "yesNoDescriptionMedicalExaminationFollowProgramZero";
            this.guiWatcher1.SetNotifyOnChange(this.yesNoDescriptionMedicalExaminationFollowProgramZero, true);
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.NullableValue = null;
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.Size = new System.Drawing.Size(80, 36);
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.TabIndex = 1;
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.TextEnabled = PrireRel.ObdeRa.Framework.choices.no;
            // 
            // textBoxVaccinationsOthersWhich
            // 
            this.textBoxVaccinationsOthersWhich.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxVaccinationsOthersWhich.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxVaccinationsOthersWhich.Location = new System.Drawing.Point(174, 127);
            this.textBoxVaccinationsOthersWhich.MaxLength = 255;
            this.textBoxVaccinationsOthersWhich.Name = "textBoxVaccinationsOthersWhich";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxVaccinationsOthersWhich, true);
            this.textBoxVaccinationsOthersWhich.Size = new System.Drawing.Size(244, 19);
            this.textBoxVaccinationsOthersWhich.TabIndex = 113;
            // 
            // checkBoxVaccinationsOthers
            // 
            this.checkBoxVaccinationsOthers.BackColor = Color.Transparent;
            this.checkBoxVaccinationsOthers.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxVaccinationsOthers.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxVaccinationsOthers.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxVaccinationsOthers.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxVaccinationsOthers.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxVaccinationsOthers.Location = new System.Drawing.Point(9, 129);
            this.checkBoxVaccinationsOthers.Name = "checkBoxVaccinationsOthers";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxVaccinationsOthers, true);
            this.checkBoxVaccinationsOthers.Size = new System.Drawing.Size(158, 16);
            this.checkBoxVaccinationsOthers.TabIndex = 112;
            this.checkBoxVaccinationsOthers.Text = "Andre vaccinationer";
            this.checkBoxVaccinationsOthers.UseVisualStyleBackColor = false;
            this.checkBoxVaccinationsOthers.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label10
            // 
            this.label10.BackColor = Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(7, 104);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(144, 24);
            this.label10.TabIndex = 16;
            this.label10.Text = "Mor 8 uger efter fødslen";
            this.label10.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label44
            // 
            this.label44.BackColor = Color.Transparent;
            this.label44.Font = new System.Drawing.Font("Verdana", 7F);
            this.label44.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label44.Location = new System.Drawing.Point(10, 74);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(127, 16);
            this.label44.TabIndex = 130;
            this.label44.Text = "Hvis nej, hvorfor ikke";
            // 
            // label41
            // 
            this.label41.BackColor = Color.Transparent;
            this.label41.Font = new System.Drawing.Font("Verdana", 7F);
            this.label41.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label41.Location = new System.Drawing.Point(339, 42);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(67, 13);
            this.label41.TabIndex = 123;
            this.label41.Text = "5-12 år";
            // 
            // label42
            // 
            this.label42.BackColor = Color.Transparent;
            this.label42.Font = new System.Drawing.Font("Verdana", 7F);
            this.label42.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label42.Location = new System.Drawing.Point(246, 42);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(54, 16);
            this.label42.TabIndex = 122;
            this.label42.Text = "1-5 år";
            // 
            // label43
            // 
            this.label43.BackColor = Color.Transparent;
            this.label43.Font = new System.Drawing.Font("Verdana", 7F);
            this.label43.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label43.Location = new System.Drawing.Point(157, 42);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(54, 16);
            this.label43.TabIndex = 121;
            this.label43.Text = "0-1 år";
            // 
            // label40
            // 
            this.label40.BackColor = Color.Transparent;
            this.label40.Font = new System.Drawing.Font("Verdana", 7F);
            this.label40.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label40.Location = new System.Drawing.Point(7, 22);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(410, 13);
            this.label40.TabIndex = 118;
            this.label40.Text = "(Følger lægeundersøgelser og børnevaccinationsprogrammet)";
            // 
            // CheckBoxYesNoMedicalExaminationMother8Weeks
            // 
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Location = new System.Drawing.Point(148, 99);
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Name = "CheckBoxYesNoMedicalExaminationMother8Weeks";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExaminationMother8Weeks, true);
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.NullableValue = null;
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Size = new System.Drawing.Size(90, 20);
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.TabIndex = 17;
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // tabPageTemp
            // 
            this.tabPageTemp.Controls.Add(this.groupBoxVacci);
            this.tabPageTemp.Controls.Add(this.groupBoxMedicExaminations);
            this.tabPageTemp.Location = new System.Drawing.Point(4, 25);
            this.tabPageTemp.Name = "tabPageTemp";
            this.tabPageTemp.Size = new System.Drawing.Size(872, 485);
            this.tabPageTemp.TabIndex = 2;
            this.tabPageTemp.Text = "TEMP";
            this.tabPageTemp.UseVisualStyleBackColor = true;
            // 
            // groupBoxVacci
            // 
            this.groupBoxVacci.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxVacci.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002G);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002F);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002E);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002D);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002C);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002B);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002A);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002J);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002I);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002H);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002J);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002I);
            this.groupBoxVacci.Controls.Add(this.labelSKSCodeTMSADB002H);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002G);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002F);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002E);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002D);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002C);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002B);
            this.groupBoxVacci.Controls.Add(this.CheckBoxYesNoSksCodeTmsadb002A);
            this.groupBoxVacci.Controls.Add(this.simpleDateTimePickerVaccinationReactionsDate1);
            this.groupBoxVacci.Controls.Add(this.checkBoxVaccinationReactions);
            this.groupBoxVacci.Controls.Add(this.simpleDateTimePickerVaccinationReactionsDate2);
            this.groupBoxVacci.Controls.Add(this.simpleDateTimePickerVaccinationReactionsDate3);
            this.groupBoxVacci.Controls.Add(this.simpleDateTimePickerVaccinationReactionsDate4);
            this.groupBoxVacci.Location = new System.Drawing.Point(28, 25);
            this.groupBoxVacci.Name = "groupBoxVacci";
            this.groupBoxVacci.Size = new System.Drawing.Size(465, 220);
            this.groupBoxVacci.TabIndex = 2;
            this.groupBoxVacci.TabStop = false;
            this.groupBoxVacci.Text = "Vaccinationer";
            // 
            // labelSKSCodeTMSADB002G
            // 
            this.labelSKSCodeTMSADB002G.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002G.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002G.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002G.Location = new System.Drawing.Point(312, 74);
            this.labelSKSCodeTMSADB002G.Name = "labelSKSCodeTMSADB002G";
            this.labelSKSCodeTMSADB002G.Size = new System.Drawing.Size(35, 24);
            this.labelSKSCodeTMSADB002G.TabIndex = 21;
            this.labelSKSCodeTMSADB002G.Text = "TMSADB002G";
            // 
            // labelSKSCodeTMSADB002F
            // 
            this.labelSKSCodeTMSADB002F.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002F.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002F.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002F.Location = new System.Drawing.Point(312, 50);
            this.labelSKSCodeTMSADB002F.Name = "labelSKSCodeTMSADB002F";
            this.labelSKSCodeTMSADB002F.Size = new System.Drawing.Size(33, 24);
            this.labelSKSCodeTMSADB002F.TabIndex = 10;
            this.labelSKSCodeTMSADB002F.Text = "MFR 2";
            // 
            // labelSKSCodeTMSADB002E
            // 
            this.labelSKSCodeTMSADB002E.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002E.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002E.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002E.Location = new System.Drawing.Point(312, 26);
            this.labelSKSCodeTMSADB002E.Name = "labelSKSCodeTMSADB002E";
            this.labelSKSCodeTMSADB002E.Size = new System.Drawing.Size(33, 24);
            this.labelSKSCodeTMSADB002E.TabIndex = 8;
            this.labelSKSCodeTMSADB002E.Text = "MFR 1";
            // 
            // labelSKSCodeTMSADB002D
            // 
            this.labelSKSCodeTMSADB002D.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002D.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002D.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002D.Location = new System.Drawing.Point(8, 96);
            this.labelSKSCodeTMSADB002D.Name = "labelSKSCodeTMSADB002D";
            this.labelSKSCodeTMSADB002D.Size = new System.Drawing.Size(88, 24);
            this.labelSKSCodeTMSADB002D.TabIndex = 6;
            this.labelSKSCodeTMSADB002D.Text = "Di-Te-Ki-Pol 4";
            // 
            // labelSKSCodeTMSADB002C
            // 
            this.labelSKSCodeTMSADB002C.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002C.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002C.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002C.Location = new System.Drawing.Point(8, 72);
            this.labelSKSCodeTMSADB002C.Name = "labelSKSCodeTMSADB002C";
            this.labelSKSCodeTMSADB002C.Size = new System.Drawing.Size(88, 24);
            this.labelSKSCodeTMSADB002C.TabIndex = 4;
            this.labelSKSCodeTMSADB002C.Text = "Di-Te-Ki-Pol-HIB 3";
            // 
            // labelSKSCodeTMSADB002B
            // 
            this.labelSKSCodeTMSADB002B.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002B.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002B.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002B.Location = new System.Drawing.Point(8, 48);
            this.labelSKSCodeTMSADB002B.Name = "labelSKSCodeTMSADB002B";
            this.labelSKSCodeTMSADB002B.Size = new System.Drawing.Size(88, 24);
            this.labelSKSCodeTMSADB002B.TabIndex = 2;
            this.labelSKSCodeTMSADB002B.Text = "Di-Te-Ki-Pol-HIB 2";
            // 
            // labelSKSCodeTMSADB002A
            // 
            this.labelSKSCodeTMSADB002A.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002A.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002A.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002A.Location = new System.Drawing.Point(8, 24);
            this.labelSKSCodeTMSADB002A.Name = "labelSKSCodeTMSADB002A";
            this.labelSKSCodeTMSADB002A.Size = new System.Drawing.Size(88, 24);
            this.labelSKSCodeTMSADB002A.TabIndex = 0;
            this.labelSKSCodeTMSADB002A.Text = "Di-Te-Ki-Pol-HIB 1";
            // 
            // CheckBoxYesNoSksCodeTmsadb002J
            // 
            this.CheckBoxYesNoSksCodeTmsadb002J.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002J.Location = new System.Drawing.Point(224, 70);
            this.CheckBoxYesNoSksCodeTmsadb002J.Name = "CheckBoxYesNoSksCodeTmsadb002J";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002J, true);
            this.CheckBoxYesNoSksCodeTmsadb002J.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002J.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002J.TabIndex = 10;
            this.CheckBoxYesNoSksCodeTmsadb002J.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002J.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002I
            // 
            this.CheckBoxYesNoSksCodeTmsadb002I.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002I.Location = new System.Drawing.Point(224, 46);
            this.CheckBoxYesNoSksCodeTmsadb002I.Name = "CheckBoxYesNoSksCodeTmsadb002I";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002I, true);
            this.CheckBoxYesNoSksCodeTmsadb002I.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002I.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002I.TabIndex = 9;
            this.CheckBoxYesNoSksCodeTmsadb002I.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002I.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002H
            // 
            this.CheckBoxYesNoSksCodeTmsadb002H.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002H.Location = new System.Drawing.Point(224, 22);
            this.CheckBoxYesNoSksCodeTmsadb002H.Name = "CheckBoxYesNoSksCodeTmsadb002H";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002H, true);
            this.CheckBoxYesNoSksCodeTmsadb002H.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002H.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002H.TabIndex = 8;
            this.CheckBoxYesNoSksCodeTmsadb002H.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002H.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelSKSCodeTMSADB002J
            // 
            this.labelSKSCodeTMSADB002J.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002J.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002J.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002J.Location = new System.Drawing.Point(188, 74);
            this.labelSKSCodeTMSADB002J.Name = "labelSKSCodeTMSADB002J";
            this.labelSKSCodeTMSADB002J.Size = new System.Drawing.Size(43, 16);
            this.labelSKSCodeTMSADB002J.TabIndex = 125;
            this.labelSKSCodeTMSADB002J.Text = "TMSADB002J";
            // 
            // labelSKSCodeTMSADB002I
            // 
            this.labelSKSCodeTMSADB002I.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002I.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002I.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002I.Location = new System.Drawing.Point(188, 50);
            this.labelSKSCodeTMSADB002I.Name = "labelSKSCodeTMSADB002I";
            this.labelSKSCodeTMSADB002I.Size = new System.Drawing.Size(43, 24);
            this.labelSKSCodeTMSADB002I.TabIndex = 123;
            this.labelSKSCodeTMSADB002I.Text = "TMSADB002I";
            // 
            // labelSKSCodeTMSADB002H
            // 
            this.labelSKSCodeTMSADB002H.BackColor = Color.Transparent;
            this.labelSKSCodeTMSADB002H.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSKSCodeTMSADB002H.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSKSCodeTMSADB002H.Location = new System.Drawing.Point(188, 26);
            this.labelSKSCodeTMSADB002H.Name = "labelSKSCodeTMSADB002H";
            this.labelSKSCodeTMSADB002H.Size = new System.Drawing.Size(43, 24);
            this.labelSKSCodeTMSADB002H.TabIndex = 121;
            this.labelSKSCodeTMSADB002H.Text = "TMSADB002H";
            // 
            // CheckBoxYesNoSksCodeTmsadb002G
            // 
            this.CheckBoxYesNoSksCodeTmsadb002G.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002G.Location = new System.Drawing.Point(342, 69);
            this.CheckBoxYesNoSksCodeTmsadb002G.Name = "CheckBoxYesNoSksCodeTmsadb002G";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002G, true);
            this.CheckBoxYesNoSksCodeTmsadb002G.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002G.Size = new System.Drawing.Size(86, 24);
            this.CheckBoxYesNoSksCodeTmsadb002G.TabIndex = 54;
            this.CheckBoxYesNoSksCodeTmsadb002G.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002G.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002F
            // 
            this.CheckBoxYesNoSksCodeTmsadb002F.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002F.Location = new System.Drawing.Point(342, 46);
            this.CheckBoxYesNoSksCodeTmsadb002F.Name = "CheckBoxYesNoSksCodeTmsadb002F";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002F, true);
            this.CheckBoxYesNoSksCodeTmsadb002F.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002F.Size = new System.Drawing.Size(85, 24);
            this.CheckBoxYesNoSksCodeTmsadb002F.TabIndex = 53;
            this.CheckBoxYesNoSksCodeTmsadb002F.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002F.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002E
            // 
            this.CheckBoxYesNoSksCodeTmsadb002E.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002E.Location = new System.Drawing.Point(342, 22);
            this.CheckBoxYesNoSksCodeTmsadb002E.Name = "CheckBoxYesNoSksCodeTmsadb002E";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002E, true);
            this.CheckBoxYesNoSksCodeTmsadb002E.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002E.Size = new System.Drawing.Size(86, 24);
            this.CheckBoxYesNoSksCodeTmsadb002E.TabIndex = 50;
            this.CheckBoxYesNoSksCodeTmsadb002E.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002E.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002D
            // 
            this.CheckBoxYesNoSksCodeTmsadb002D.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002D.Location = new System.Drawing.Point(97, 93);
            this.CheckBoxYesNoSksCodeTmsadb002D.Name = "CheckBoxYesNoSksCodeTmsadb002D";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002D, true);
            this.CheckBoxYesNoSksCodeTmsadb002D.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002D.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002D.TabIndex = 7;
            this.CheckBoxYesNoSksCodeTmsadb002D.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002D.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002C
            // 
            this.CheckBoxYesNoSksCodeTmsadb002C.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002C.Location = new System.Drawing.Point(97, 69);
            this.CheckBoxYesNoSksCodeTmsadb002C.Name = "CheckBoxYesNoSksCodeTmsadb002C";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002C, true);
            this.CheckBoxYesNoSksCodeTmsadb002C.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002C.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002C.TabIndex = 5;
            this.CheckBoxYesNoSksCodeTmsadb002C.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002C.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002B
            // 
            this.CheckBoxYesNoSksCodeTmsadb002B.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002B.Location = new System.Drawing.Point(97, 45);
            this.CheckBoxYesNoSksCodeTmsadb002B.Name = "CheckBoxYesNoSksCodeTmsadb002B";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002B, true);
            this.CheckBoxYesNoSksCodeTmsadb002B.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002B.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002B.TabIndex = 3;
            this.CheckBoxYesNoSksCodeTmsadb002B.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002B.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoSksCodeTmsadb002A
            // 
            this.CheckBoxYesNoSksCodeTmsadb002A.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoSksCodeTmsadb002A.Location = new System.Drawing.Point(97, 21);
            this.CheckBoxYesNoSksCodeTmsadb002A.Name = "CheckBoxYesNoSksCodeTmsadb002A";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSksCodeTmsadb002A, true);
            this.CheckBoxYesNoSksCodeTmsadb002A.NullableValue = null;
            this.CheckBoxYesNoSksCodeTmsadb002A.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoSksCodeTmsadb002A.TabIndex = 1;
            this.CheckBoxYesNoSksCodeTmsadb002A.UseMorFarLabels = false;
            this.CheckBoxYesNoSksCodeTmsadb002A.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // simpleDateTimePickerVaccinationReactionsDate1
            // 
            this.simpleDateTimePickerVaccinationReactionsDate1.BackColor = Color.White;
            this.simpleDateTimePickerVaccinationReactionsDate1.BorderColor = Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVaccinationReactionsDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVaccinationReactionsDate1.DateTime = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            this.simpleDateTimePickerVaccinationReactionsDate1.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVaccinationReactionsDate1.FourDigitYear = false;
            this.simpleDateTimePickerVaccinationReactionsDate1.Location = new System.Drawing.Point(8, 168);
            this.simpleDateTimePickerVaccinationReactionsDate1.Name = "simpleDateTimePickerVaccinationReactionsDate1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVaccinationReactionsDate1, true);
            this.simpleDateTimePickerVaccinationReactionsDate1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVaccinationReactionsDate1.TabIndex = 115;
            this.simpleDateTimePickerVaccinationReactionsDate1.Value = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            // 
            // checkBoxVaccinationReactions
            // 
            this.checkBoxVaccinationReactions.BackColor = Color.Transparent;
            this.checkBoxVaccinationReactions.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxVaccinationReactions.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxVaccinationReactions.ForeColor = Color.FromArgb(0, 0, 0);
            this.checkBoxVaccinationReactions.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxVaccinationReactions.Location = new System.Drawing.Point(9, 144);
            this.checkBoxVaccinationReactions.Name = "checkBoxVaccinationReactions";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxVaccinationReactions, true);
            this.checkBoxVaccinationReactions.Size = new System.Drawing.Size(392, 16);
            this.checkBoxVaccinationReactions.TabIndex = 114;
            this.checkBoxVaccinationReactions.Text = "Vaccinationsreaktioner, se kontinuation, dato";
            this.checkBoxVaccinationReactions.UseVisualStyleBackColor = false;
            this.checkBoxVaccinationReactions.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // simpleDateTimePickerVaccinationReactionsDate2
            // 
            this.simpleDateTimePickerVaccinationReactionsDate2.BackColor = Color.White;
            this.simpleDateTimePickerVaccinationReactionsDate2.BorderColor = Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVaccinationReactionsDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVaccinationReactionsDate2.DateTime = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            this.simpleDateTimePickerVaccinationReactionsDate2.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVaccinationReactionsDate2.FourDigitYear = false;
            this.simpleDateTimePickerVaccinationReactionsDate2.Location = new System.Drawing.Point(80, 168);
            this.simpleDateTimePickerVaccinationReactionsDate2.Name = "simpleDateTimePickerVaccinationReactionsDate2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVaccinationReactionsDate2, true);
            this.simpleDateTimePickerVaccinationReactionsDate2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVaccinationReactionsDate2.TabIndex = 116;
            this.simpleDateTimePickerVaccinationReactionsDate2.Value = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            // 
            // simpleDateTimePickerVaccinationReactionsDate3
            // 
            this.simpleDateTimePickerVaccinationReactionsDate3.BackColor = Color.White;
            this.simpleDateTimePickerVaccinationReactionsDate3.BorderColor = Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVaccinationReactionsDate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVaccinationReactionsDate3.DateTime = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            this.simpleDateTimePickerVaccinationReactionsDate3.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVaccinationReactionsDate3.FourDigitYear = false;
            this.simpleDateTimePickerVaccinationReactionsDate3.Location = new System.Drawing.Point(152, 168);
            this.simpleDateTimePickerVaccinationReactionsDate3.Name = "simpleDateTimePickerVaccinationReactionsDate3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVaccinationReactionsDate3, true);
            this.simpleDateTimePickerVaccinationReactionsDate3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVaccinationReactionsDate3.TabIndex = 117;
            this.simpleDateTimePickerVaccinationReactionsDate3.Value = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            // 
            // simpleDateTimePickerVaccinationReactionsDate4
            // 
            this.simpleDateTimePickerVaccinationReactionsDate4.BackColor = Color.White;
            this.simpleDateTimePickerVaccinationReactionsDate4.BorderColor = Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVaccinationReactionsDate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVaccinationReactionsDate4.DateTime = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            this.simpleDateTimePickerVaccinationReactionsDate4.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVaccinationReactionsDate4.FourDigitYear = false;
            this.simpleDateTimePickerVaccinationReactionsDate4.Location = new System.Drawing.Point(224, 168);
            this.simpleDateTimePickerVaccinationReactionsDate4.Name = "simpleDateTimePickerVaccinationReactionsDate4";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVaccinationReactionsDate4, true);
            this.simpleDateTimePickerVaccinationReactionsDate4.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVaccinationReactionsDate4.TabIndex = 118;
            this.simpleDateTimePickerVaccinationReactionsDate4.Value = new System.DateTime(2005, 11, 3, 0, 0, 0, 0);
            // 
            // groupBoxMedicExaminations
            // 
            this.groupBoxMedicExaminations.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxMedicExaminations.BackColor = Color.FromArgb(242, 248, 253);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination5Years);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination4Years);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination3Years);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination2Years);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination12Months);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination5Months);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination5Weeks);
            this.groupBoxMedicExaminations.Controls.Add(this.CheckBoxYesNoMedicalExamination1Week);
            this.groupBoxMedicExaminations.Controls.Add(this.label9);
            this.groupBoxMedicExaminations.Controls.Add(this.label8);
            this.groupBoxMedicExaminations.Controls.Add(this.label7);
            this.groupBoxMedicExaminations.Controls.Add(this.label6);
            this.groupBoxMedicExaminations.Controls.Add(this.label5);
            this.groupBoxMedicExaminations.Controls.Add(this.label4);
            this.groupBoxMedicExaminations.Controls.Add(this.label3);
            this.groupBoxMedicExaminations.Controls.Add(this.label2);
            this.groupBoxMedicExaminations.Location = new System.Drawing.Point(28, 268);
            this.groupBoxMedicExaminations.Name = "groupBoxMedicExaminations";
            this.groupBoxMedicExaminations.Size = new System.Drawing.Size(441, 175);
            this.groupBoxMedicExaminations.TabIndex = 0;
            this.groupBoxMedicExaminations.TabStop = false;
            this.groupBoxMedicExaminations.Text = "Lægeundersøgelser";
            // 
            // CheckBoxYesNoMedicalExamination5Years
            // 
            this.CheckBoxYesNoMedicalExamination5Years.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination5Years.Location = new System.Drawing.Point(344, 92);
            this.CheckBoxYesNoMedicalExamination5Years.Name = "CheckBoxYesNoMedicalExamination5Years";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination5Years, true);
            this.CheckBoxYesNoMedicalExamination5Years.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination5Years.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoMedicalExamination5Years.TabIndex = 15;
            this.CheckBoxYesNoMedicalExamination5Years.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination5Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination4Years
            // 
            this.CheckBoxYesNoMedicalExamination4Years.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination4Years.Location = new System.Drawing.Point(344, 68);
            this.CheckBoxYesNoMedicalExamination4Years.Name = "CheckBoxYesNoMedicalExamination4Years";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination4Years, true);
            this.CheckBoxYesNoMedicalExamination4Years.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination4Years.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoMedicalExamination4Years.TabIndex = 13;
            this.CheckBoxYesNoMedicalExamination4Years.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination4Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination3Years
            // 
            this.CheckBoxYesNoMedicalExamination3Years.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination3Years.Location = new System.Drawing.Point(344, 44);
            this.CheckBoxYesNoMedicalExamination3Years.Name = "CheckBoxYesNoMedicalExamination3Years";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination3Years, true);
            this.CheckBoxYesNoMedicalExamination3Years.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination3Years.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoMedicalExamination3Years.TabIndex = 11;
            this.CheckBoxYesNoMedicalExamination3Years.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination3Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination2Years
            // 
            this.CheckBoxYesNoMedicalExamination2Years.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination2Years.Location = new System.Drawing.Point(344, 20);
            this.CheckBoxYesNoMedicalExamination2Years.Name = "CheckBoxYesNoMedicalExamination2Years";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination2Years, true);
            this.CheckBoxYesNoMedicalExamination2Years.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination2Years.Size = new System.Drawing.Size(90, 24);
            this.CheckBoxYesNoMedicalExamination2Years.TabIndex = 9;
            this.CheckBoxYesNoMedicalExamination2Years.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination2Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination12Months
            // 
            this.CheckBoxYesNoMedicalExamination12Months.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination12Months.Location = new System.Drawing.Point(72, 92);
            this.CheckBoxYesNoMedicalExamination12Months.Name = "CheckBoxYesNoMedicalExamination12Months";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination12Months, true);
            this.CheckBoxYesNoMedicalExamination12Months.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination12Months.Size = new System.Drawing.Size(96, 24);
            this.CheckBoxYesNoMedicalExamination12Months.TabIndex = 7;
            this.CheckBoxYesNoMedicalExamination12Months.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination12Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination5Months
            // 
            this.CheckBoxYesNoMedicalExamination5Months.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination5Months.Location = new System.Drawing.Point(72, 68);
            this.CheckBoxYesNoMedicalExamination5Months.Name = "CheckBoxYesNoMedicalExamination5Months";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination5Months, true);
            this.CheckBoxYesNoMedicalExamination5Months.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination5Months.Size = new System.Drawing.Size(96, 24);
            this.CheckBoxYesNoMedicalExamination5Months.TabIndex = 5;
            this.CheckBoxYesNoMedicalExamination5Months.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination5Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination5Weeks
            // 
            this.CheckBoxYesNoMedicalExamination5Weeks.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination5Weeks.Location = new System.Drawing.Point(72, 44);
            this.CheckBoxYesNoMedicalExamination5Weeks.Name = "CheckBoxYesNoMedicalExamination5Weeks";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination5Weeks, true);
            this.CheckBoxYesNoMedicalExamination5Weeks.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination5Weeks.Size = new System.Drawing.Size(96, 24);
            this.CheckBoxYesNoMedicalExamination5Weeks.TabIndex = 3;
            this.CheckBoxYesNoMedicalExamination5Weeks.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination5Weeks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoMedicalExamination1Week
            // 
            this.CheckBoxYesNoMedicalExamination1Week.BackColor = Color.FromArgb(245, 251, 242);
            this.CheckBoxYesNoMedicalExamination1Week.Location = new System.Drawing.Point(72, 20);
            this.CheckBoxYesNoMedicalExamination1Week.Name = "CheckBoxYesNoMedicalExamination1Week";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoMedicalExamination1Week, true);
            this.CheckBoxYesNoMedicalExamination1Week.NullableValue = null;
            this.CheckBoxYesNoMedicalExamination1Week.Size = new System.Drawing.Size(96, 24);
            this.CheckBoxYesNoMedicalExamination1Week.TabIndex = 1;
            this.CheckBoxYesNoMedicalExamination1Week.UseMorFarLabels = false;
            this.CheckBoxYesNoMedicalExamination1Week.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label9
            // 
            this.label9.BackColor = Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(256, 96);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(88, 24);
            this.label9.TabIndex = 14;
            this.label9.Text = "5 år";
            this.label9.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label8
            // 
            this.label8.BackColor = Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(256, 72);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(88, 24);
            this.label8.TabIndex = 12;
            this.label8.Text = "4 år";
            this.label8.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label7
            // 
            this.label7.BackColor = Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(256, 48);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(88, 24);
            this.label7.TabIndex = 10;
            this.label7.Text = "3 år";
            this.label7.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label6
            // 
            this.label6.BackColor = Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(256, 24);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(88, 24);
            this.label6.TabIndex = 8;
            this.label6.Text = "2 år";
            this.label6.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label5
            // 
            this.label5.BackColor = Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(8, 96);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(88, 24);
            this.label5.TabIndex = 6;
            this.label5.Text = "12 mdr.";
            // 
            // label4
            // 
            this.label4.BackColor = Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(8, 72);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(88, 24);
            this.label4.TabIndex = 4;
            this.label4.Text = "5 mdr.";
            // 
            // label3
            // 
            this.label3.BackColor = Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(8, 48);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(88, 24);
            this.label3.TabIndex = 2;
            this.label3.Text = "5 uger";
            // 
            // label2
            // 
            this.label2.BackColor = Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 24);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(88, 24);
            this.label2.TabIndex = 0;
            this.label2.Text = "1 uge";
            // 
            // panel1
            // 
            this.panel1.BackColor = Color.FromArgb(248, 254, 245);
            this.panel1.Controls.Add(this.buttonSave);
            this.panel1.Controls.Add(this.buttonCancel);
            this.panel1.Controls.Add(this.LabelHealthCeateBy);
            this.panel1.Controls.Add(this.LabelHealthChangeBy);
            this.panel1.Controls.Add(this.LabelHealthChangeDate);
            this.panel1.Controls.Add(this.LabelHealthCreateByHealthVisitor);
            this.panel1.Controls.Add(this.LabelHealthCreateDateToDay);
            this.panel1.Controls.Add(this.LabelHealthChangeByHealthVisitor);
            this.panel1.Controls.Add(this.LabelHealthChangDateToDay);
            this.panel1.Controls.Add(this.LabelHealthCreateDate);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(0, 514);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(880, 39);
            this.panel1.TabIndex = 121;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(736, 10);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(64, 20);
            this.buttonSave.TabIndex = 119;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(805, 9);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 120;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // LabelHealthCeateBy
            // 
            this.LabelHealthCeateBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthCeateBy.BackColor = Color.Transparent;
            this.LabelHealthCeateBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCeateBy.ForeColor = Color.Black;
            this.LabelHealthCeateBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCeateBy.Location = new System.Drawing.Point(3, 3);
            this.LabelHealthCeateBy.Name = "LabelHealthCeateBy";
            this.LabelHealthCeateBy.Size = new System.Drawing.Size(72, 16);
            this.LabelHealthCeateBy.TabIndex = 18;
            this.LabelHealthCeateBy.Text = "Oprettet af";
            // 
            // LabelHealthChangeBy
            // 
            this.LabelHealthChangeBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthChangeBy.BackColor = Color.Transparent;
            this.LabelHealthChangeBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthChangeBy.ForeColor = Color.Black;
            this.LabelHealthChangeBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthChangeBy.Location = new System.Drawing.Point(3, 22);
            this.LabelHealthChangeBy.Name = "LabelHealthChangeBy";
            this.LabelHealthChangeBy.Size = new System.Drawing.Size(72, 16);
            this.LabelHealthChangeBy.TabIndex = 20;
            this.LabelHealthChangeBy.Text = "Ændret af";
            // 
            // LabelHealthChangeDate
            // 
            this.LabelHealthChangeDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthChangeDate.BackColor = Color.Transparent;
            this.LabelHealthChangeDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthChangeDate.ForeColor = Color.Black;
            this.LabelHealthChangeDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthChangeDate.Location = new System.Drawing.Point(171, 22);
            this.LabelHealthChangeDate.Name = "LabelHealthChangeDate";
            this.LabelHealthChangeDate.Size = new System.Drawing.Size(138, 16);
            this.LabelHealthChangeDate.TabIndex = 24;
            this.LabelHealthChangeDate.Text = "Seneste ændringsdato";
            this.LabelHealthChangeDate.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelHealthCreateByHealthVisitor
            // 
            this.LabelHealthCreateByHealthVisitor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthCreateByHealthVisitor.BackColor = Color.Transparent;
            this.LabelHealthCreateByHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCreateByHealthVisitor.ForeColor = Color.FromArgb(85, 85, 85);
            this.LabelHealthCreateByHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCreateByHealthVisitor.Location = new System.Drawing.Point(75, 4);
            this.LabelHealthCreateByHealthVisitor.Name = "LabelHealthCreateByHealthVisitor";
            this.LabelHealthCreateByHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.LabelHealthCreateByHealthVisitor.TabIndex = 19;
            // 
            // LabelHealthCreateDateToDay
            // 
            this.LabelHealthCreateDateToDay.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthCreateDateToDay.BackColor = Color.Transparent;
            this.LabelHealthCreateDateToDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCreateDateToDay.ForeColor = Color.FromArgb(85, 85, 85);
            this.LabelHealthCreateDateToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCreateDateToDay.Location = new System.Drawing.Point(323, 4);
            this.LabelHealthCreateDateToDay.Name = "LabelHealthCreateDateToDay";
            this.LabelHealthCreateDateToDay.Size = new System.Drawing.Size(80, 16);
            this.LabelHealthCreateDateToDay.TabIndex = 23;
            // 
            // LabelHealthChangeByHealthVisitor
            // 
            this.LabelHealthChangeByHealthVisitor.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthChangeByHealthVisitor.BackColor = Color.Transparent;
            this.LabelHealthChangeByHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthChangeByHealthVisitor.ForeColor = Color.FromArgb(85, 85, 85);
            this.LabelHealthChangeByHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthChangeByHealthVisitor.Location = new System.Drawing.Point(75, 23);
            this.LabelHealthChangeByHealthVisitor.Name = "LabelHealthChangeByHealthVisitor";
            this.LabelHealthChangeByHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.LabelHealthChangeByHealthVisitor.TabIndex = 21;
            // 
            // LabelHealthChangDateToDay
            // 
            this.LabelHealthChangDateToDay.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthChangDateToDay.BackColor = Color.Transparent;
            this.LabelHealthChangDateToDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthChangDateToDay.ForeColor = Color.FromArgb(85, 85, 85);
            this.LabelHealthChangDateToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthChangDateToDay.Location = new System.Drawing.Point(323, 23);
            this.LabelHealthChangDateToDay.Name = "LabelHealthChangDateToDay";
            this.LabelHealthChangDateToDay.Size = new System.Drawing.Size(80, 16);
            this.LabelHealthChangDateToDay.TabIndex = 25;
            // 
            // LabelHealthCreateDate
            // 
            this.LabelHealthCreateDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.LabelHealthCreateDate.BackColor = Color.Transparent;
            this.LabelHealthCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCreateDate.ForeColor = Color.Black;
            this.LabelHealthCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCreateDate.Location = new System.Drawing.Point(210, 3);
            this.LabelHealthCreateDate.Name = "LabelHealthCreateDate";
            this.LabelHealthCreateDate.Size = new System.Drawing.Size(99, 16);
            this.LabelHealthCreateDate.TabIndex = 22;
            this.LabelHealthCreateDate.Text = "Opret dato";
            this.LabelHealthCreateDate.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label99
            // 
            this.label99.BackColor = Color.Transparent;
            this.label99.Location = new System.Drawing.Point(0, 0);
            this.label99.Name = "label99";
            this.label99.Size = new System.Drawing.Size(100, 23);
            this.label99.TabIndex = 0;
            // 
            // HealthChartControl
            // 
            this.BackColor = Color.FromArgb(248, 254, 245);
            this.Controls.Add(this.tabControlMain);
            this.Controls.Add(this.panel1);
            this.Name = "HealthChartControl";
            this.Size = new System.Drawing.Size(880, 553);
            this.tabControlMain.ResumeLayout(false);
            this.tabPageHealth.ResumeLayout(false);
            this.groupBoxPanelTab1Left.ResumeLayout(false);
            this.groupBox4.ResumeLayout(false);
            this.groupBox4.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox7.ResumeLayout(false);
            this.groupBox7.PerformLayout();
            this.groupBoxAllergy.ResumeLayout(false);
            this.groupBoxSick.ResumeLayout(false);
            this.tabPageDoctor.ResumeLayout(false);
            this.groupBoxPanelTab2Right.ResumeLayout(false);
            this.groupBoxNote.ResumeLayout(false);
            this.groupBoxNote.PerformLayout();
            this.groupBoxOtherExam.ResumeLayout(false);
            this.groupBoxPanelTab2Left.ResumeLayout(false);
            this.groupBoxVacc.ResumeLayout(false);
            this.groupBoxVacc.PerformLayout();
            this.tabPageTemp.ResumeLayout(false);
            this.groupBoxVacci.ResumeLayout(false);
            this.groupBoxMedicExaminations.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
