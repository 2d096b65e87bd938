using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;


namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    public partial class PreSchoolSightHearingControl : UserControl
    {


        /// <summary>
        /// Initializes the component.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.labelCreatedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelChangedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreatedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelChangedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelChangeDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelChangeDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSaveSchema = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxPanelDetail = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBoxSightComments = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxSightComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxHearingComments = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxHearingComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxSightEntries = new PrireRel.ObdeRa.Controls.GroupBox();
            this.buttonDeleteSightEntry = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateSightEntry = new PrireRel.ObdeRa.Controls.Button();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelBinocularSight = new PrireRel.ObdeRa.Controls.Label();
            this.panelL2 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelSightEntryDate = new PrireRel.ObdeRa.Controls.Label();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelSightReferral = new PrireRel.ObdeRa.Controls.Label();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelLeftEyeWithCorrection = new PrireRel.ObdeRa.Controls.Label();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelRightEyeWithCorrection = new PrireRel.ObdeRa.Controls.Label();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelLeftEyeWithoutCorrection = new PrireRel.ObdeRa.Controls.Label();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelRightEyeWithoutCorrection = new PrireRel.ObdeRa.Controls.Label();
            this.panelL1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelClassName = new PrireRel.ObdeRa.Controls.Label();
            this.controlHolderSightEntries = new ControlHolder();
            this.groupBox3 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelR4 = new PrireRel.ObdeRa.Controls.Panel();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonDeleteHearingEntry = new PrireRel.ObdeRa.Controls.Button();
            this.panel53 = new PrireRel.ObdeRa.Controls.Panel();
            this.label29 = new PrireRel.ObdeRa.Controls.Label();
            this.panel55 = new PrireRel.ObdeRa.Controls.Panel();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.panel56 = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonCreateHearingEntry = new PrireRel.ObdeRa.Controls.Button();
            this.panelR3 = new PrireRel.ObdeRa.Controls.Panel();
            this.label31 = new PrireRel.ObdeRa.Controls.Label();
            this.panelR1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label32 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonAudioConsole = new PrireRel.ObdeRa.Controls.Button();
            this.panel59 = new PrireRel.ObdeRa.Controls.Panel();
            this.label33 = new PrireRel.ObdeRa.Controls.Label();
            this.panelR2 = new PrireRel.ObdeRa.Controls.Panel();
            this.label34 = new PrireRel.ObdeRa.Controls.Label();
            this.panel61 = new PrireRel.ObdeRa.Controls.Panel();
            this.label35 = new PrireRel.ObdeRa.Controls.Label();
            this.panel62 = new PrireRel.ObdeRa.Controls.Panel();
            this.label36 = new PrireRel.ObdeRa.Controls.Label();
            this.panel63 = new PrireRel.ObdeRa.Controls.Panel();
            this.label37 = new PrireRel.ObdeRa.Controls.Label();
            this.panel64 = new PrireRel.ObdeRa.Controls.Panel();
            this.label38 = new PrireRel.ObdeRa.Controls.Label();
            this.panel65 = new PrireRel.ObdeRa.Controls.Panel();
            this.label39 = new PrireRel.ObdeRa.Controls.Label();
            this.panel66 = new PrireRel.ObdeRa.Controls.Panel();
            this.label40 = new PrireRel.ObdeRa.Controls.Label();
            this.controlHolderHearingEntries = new ControlHolder();
            this.groupBoxSightAnamnesis = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxSightOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxSightProblemsComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelSightProblemsComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxSightProblemsSiblings = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSightProblemsFather = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSightProblemsMother = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelSightProblems = new PrireRel.ObdeRa.Controls.Label();
            this.labelParentsAndSiblings = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxUsesGlasses = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSquintingWhenTired = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSquintingConstantly = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelChild = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSightAnamnesisComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelChildComments = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxHearingAnamnesis = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxHearingOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxHearingProblemsComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxHearingProblemsSiblings = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxHearingProblemsFather = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxHearingProblemsMother = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxHearingAid = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEarDrain = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMiddleEarInflamation = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxHearingAnamnesisComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonCancelSchemaEditing = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxColourVision = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCVExaminationResult = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerCV1Date = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxCV1ExaminationResultUncertain = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCV1ExaminationResultNormal = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel29 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxCV1ClassName = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel30 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCVClassName = new PrireRel.ObdeRa.Controls.Label();
            this.panel31 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCVSightEntryDate = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthCreateDateToDay = new PrireRel.ObdeRa.Controls.Label();
            this.LabelHealthCreateByHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.panel38 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCV2SightEntryDate = new PrireRel.ObdeRa.Controls.Label();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCV2ExaminationResult = new PrireRel.ObdeRa.Controls.Label();
            this.panel35 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxCV2ExaminationResultUncertain = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCV2ExaminationResultNormal = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel34 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerCV2Date = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panel36 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxCV2ClassName = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCV2ClassName = new PrireRel.ObdeRa.Controls.Label();
            this.labelLastChangedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelLastChangedDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelSightComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBox1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBox3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPregnancyIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.groupBoxPanelDetail.SuspendLayout();
            this.groupBoxSightComments.SuspendLayout();
            this.groupBoxHearingComments.SuspendLayout();
            this.groupBoxSightEntries.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panelL2.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panelL1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.panelR4.SuspendLayout();
            this.panel53.SuspendLayout();
            this.panel55.SuspendLayout();
            this.panelR3.SuspendLayout();
            this.panelR1.SuspendLayout();
            this.panel59.SuspendLayout();
            this.panelR2.SuspendLayout();
            this.panel61.SuspendLayout();
            this.panel62.SuspendLayout();
            this.panel63.SuspendLayout();
            this.panel64.SuspendLayout();
            this.panel65.SuspendLayout();
            this.panel66.SuspendLayout();
            this.groupBoxSightAnamnesis.SuspendLayout();
            this.groupBoxHearingAnamnesis.SuspendLayout();
            this.groupBoxColourVision.SuspendLayout();
            this.panel32.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel29.SuspendLayout();
            this.panel30.SuspendLayout();
            this.panel31.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel33.SuspendLayout();
            this.panel35.SuspendLayout();
            this.panel34.SuspendLayout();
            this.panel36.SuspendLayout();
            this.panel37.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelCreatedByValue
            // 
            this.labelCreatedByValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelCreatedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatedByValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCreatedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreatedByValue.Location = new System.Drawing.Point(76, 467);
            this.labelCreatedByValue.Name = "labelCreatedByValue";
            this.labelCreatedByValue.Size = new System.Drawing.Size(72, 16);
            this.labelCreatedByValue.TabIndex = 27;
            // 
            // labelChangedByValue
            // 
            this.labelChangedByValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelChangedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelChangedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChangedByValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChangedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChangedByValue.Location = new System.Drawing.Point(76, 491);
            this.labelChangedByValue.Name = "labelChangedByValue";
            this.labelChangedByValue.Size = new System.Drawing.Size(72, 16);
            this.labelChangedByValue.TabIndex = 29;
            // 
            // labelCreatedBy
            // 
            this.labelCreatedBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelCreatedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatedBy.ForeColor = System.Drawing.Color.Black;
            this.labelCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreatedBy.Location = new System.Drawing.Point(4, 468);
            this.labelCreatedBy.Name = "labelCreatedBy";
            this.labelCreatedBy.Size = new System.Drawing.Size(72, 16);
            this.labelCreatedBy.TabIndex = 26;
            this.labelCreatedBy.Text = "Oprettet af";
            // 
            // labelChangedBy
            // 
            this.labelChangedBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelChangedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelChangedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChangedBy.ForeColor = System.Drawing.Color.Black;
            this.labelChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChangedBy.Location = new System.Drawing.Point(4, 492);
            this.labelChangedBy.Name = "labelChangedBy";
            this.labelChangedBy.Size = new System.Drawing.Size(72, 16);
            this.labelChangedBy.TabIndex = 28;
            this.labelChangedBy.Text = "Ændret af";
            // 
            // labelChangeDateValue
            // 
            this.labelChangeDateValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelChangeDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelChangeDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChangeDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChangeDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChangeDateValue.Location = new System.Drawing.Point(332, 491);
            this.labelChangeDateValue.Name = "labelChangeDateValue";
            this.labelChangeDateValue.Size = new System.Drawing.Size(80, 16);
            this.labelChangeDateValue.TabIndex = 33;
            // 
            // labelChangeDate
            // 
            this.labelChangeDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelChangeDate.BackColor = System.Drawing.Color.Transparent;
            this.labelChangeDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChangeDate.ForeColor = System.Drawing.Color.Black;
            this.labelChangeDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChangeDate.Location = new System.Drawing.Point(212, 491);
            this.labelChangeDate.Name = "labelChangeDate";
            this.labelChangeDate.Size = new System.Drawing.Size(112, 16);
            this.labelChangeDate.TabIndex = 32;
            this.labelChangeDate.Text = "Seneste ændringsdato";
            // 
            // labelCreateDate
            // 
            this.labelCreateDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDate.ForeColor = System.Drawing.Color.Black;
            this.labelCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDate.Location = new System.Drawing.Point(211, 467);
            this.labelCreateDate.Name = "labelCreateDate";
            this.labelCreateDate.Size = new System.Drawing.Size(74, 16);
            this.labelCreateDate.TabIndex = 30;
            this.labelCreateDate.Text = "Opret dato";
            // 
            // labelCreateDateValue
            // 
            this.labelCreateDateValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.labelCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDateValue.Location = new System.Drawing.Point(332, 467);
            this.labelCreateDateValue.Name = "labelCreateDateValue";
            this.labelCreateDateValue.Size = new System.Drawing.Size(80, 16);
            this.labelCreateDateValue.TabIndex = 31;
            // 
            // buttonSaveSchema
            // 
            this.buttonSaveSchema.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSaveSchema.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSaveSchema.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSaveSchema.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSaveSchema.Location = new System.Drawing.Point(669, 478);
            this.buttonSaveSchema.Name = "buttonSaveSchema";
            this.buttonSaveSchema.Size = new System.Drawing.Size(88, 20);
            this.buttonSaveSchema.TabIndex = 3;
            this.buttonSaveSchema.Text = "&Gem";
            this.buttonSaveSchema.UseVisualStyleBackColor = false;
            this.buttonSaveSchema.Click += new System.EventHandler(this.buttonSaveSchema_Click);
            // 
            // groupBoxPanelDetail
            // 
            this.groupBoxPanelDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxPanelDetail.AutoScroll = true;
            this.groupBoxPanelDetail.AutoScrollMinSize = new System.Drawing.Size(680, 400);
            this.groupBoxPanelDetail.BackColor = System.Drawing.Color.White;
            this.groupBoxPanelDetail.Controls.Add(this.groupBoxSightComments);
            this.groupBoxPanelDetail.Controls.Add(this.groupBoxHearingComments);
            this.groupBoxPanelDetail.Controls.Add(this.groupBoxSightEntries);
            this.groupBoxPanelDetail.Controls.Add(this.groupBox3);
            this.groupBoxPanelDetail.Controls.Add(this.groupBoxSightAnamnesis);
            this.groupBoxPanelDetail.Controls.Add(this.groupBoxHearingAnamnesis);
            this.groupBoxPanelDetail.Font = new System.Drawing.Font("Verdana", 7F);
            this.groupBoxPanelDetail.Location = new System.Drawing.Point(0, 0);
            this.groupBoxPanelDetail.Name = "groupBoxPanelDetail";
            this.groupBoxPanelDetail.Size = new System.Drawing.Size(862, 463);
            this.groupBoxPanelDetail.TabIndex = 0;
            // 
            // groupBoxSightComments
            // 
            this.groupBoxSightComments.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxSightComments.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSightComments.Controls.Add(this.textBoxSightComments);
            this.groupBoxSightComments.Location = new System.Drawing.Point(0, 378);
            this.groupBoxSightComments.Name = "groupBoxSightComments";
            this.groupBoxSightComments.Size = new System.Drawing.Size(361, 85);
            this.groupBoxSightComments.TabIndex = 10;
            this.groupBoxSightComments.TabStop = false;
            this.groupBoxSightComments.Text = "Bemærkninger";
            // 
            // textBoxSightComments
            // 
            this.textBoxSightComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSightComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSightComments.Location = new System.Drawing.Point(6, 23);
            this.textBoxSightComments.MaxLength = 255;
            this.textBoxSightComments.Multiline = true;
            this.textBoxSightComments.Name = "textBoxSightComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSightComments, true);
            this.textBoxSightComments.Size = new System.Drawing.Size(348, 52);
            this.textBoxSightComments.TabIndex = 15;
            // 
            // groupBoxHearingComments
            // 
            this.groupBoxHearingComments.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxHearingComments.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxHearingComments.Controls.Add(this.textBoxHearingComments);
            this.groupBoxHearingComments.Location = new System.Drawing.Point(360, 378);
            this.groupBoxHearingComments.Name = "groupBoxHearingComments";
            this.groupBoxHearingComments.Size = new System.Drawing.Size(501, 85);
            this.groupBoxHearingComments.TabIndex = 8;
            this.groupBoxHearingComments.TabStop = false;
            this.groupBoxHearingComments.Text = "Bemærkninger";
            // 
            // textBoxHearingComments
            // 
            this.textBoxHearingComments.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxHearingComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxHearingComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxHearingComments.Location = new System.Drawing.Point(7, 23);
            this.textBoxHearingComments.MaxLength = 255;
            this.textBoxHearingComments.Multiline = true;
            this.textBoxHearingComments.Name = "textBoxHearingComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHearingComments, true);
            this.textBoxHearingComments.Size = new System.Drawing.Size(488, 52);
            this.textBoxHearingComments.TabIndex = 16;
            // 
            // groupBoxSightEntries
            // 
            this.groupBoxSightEntries.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxSightEntries.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSightEntries.Controls.Add(this.buttonDeleteSightEntry);
            this.groupBoxSightEntries.Controls.Add(this.buttonCreateSightEntry);
            this.groupBoxSightEntries.Controls.Add(this.panel8);
            this.groupBoxSightEntries.Controls.Add(this.panelL2);
            this.groupBoxSightEntries.Controls.Add(this.panel9);
            this.groupBoxSightEntries.Controls.Add(this.panel7);
            this.groupBoxSightEntries.Controls.Add(this.panel6);
            this.groupBoxSightEntries.Controls.Add(this.panel5);
            this.groupBoxSightEntries.Controls.Add(this.panel4);
            this.groupBoxSightEntries.Controls.Add(this.panelL1);
            this.groupBoxSightEntries.Controls.Add(this.controlHolderSightEntries);
            this.groupBoxSightEntries.Location = new System.Drawing.Point(0, 144);
            this.groupBoxSightEntries.Name = "groupBoxSightEntries";
            this.groupBoxSightEntries.Size = new System.Drawing.Size(361, 252);
            this.groupBoxSightEntries.TabIndex = 1;
            this.groupBoxSightEntries.TabStop = false;
            this.groupBoxSightEntries.Text = "Synsscreening";
            // 
            // buttonDeleteSightEntry
            // 
            this.buttonDeleteSightEntry.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonDeleteSightEntry.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDeleteSightEntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDeleteSightEntry.Enabled = false;
            this.buttonDeleteSightEntry.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDeleteSightEntry.Location = new System.Drawing.Point(302, 225);
            this.buttonDeleteSightEntry.Name = "buttonDeleteSightEntry";
            this.buttonDeleteSightEntry.Size = new System.Drawing.Size(52, 20);
            this.buttonDeleteSightEntry.TabIndex = 1;
            this.buttonDeleteSightEntry.Text = "&Slet";
            this.buttonDeleteSightEntry.UseVisualStyleBackColor = false;
            this.buttonDeleteSightEntry.Click += new System.EventHandler(this.buttonDeleteSightEntry_Click);
            // 
            // buttonCreateSightEntry
            // 
            this.buttonCreateSightEntry.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateSightEntry.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateSightEntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateSightEntry.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateSightEntry.Location = new System.Drawing.Point(244, 225);
            this.buttonCreateSightEntry.Name = "buttonCreateSightEntry";
            this.buttonCreateSightEntry.Size = new System.Drawing.Size(52, 20);
            this.buttonCreateSightEntry.TabIndex = 0;
            this.buttonCreateSightEntry.Text = "&Opret";
            this.buttonCreateSightEntry.UseVisualStyleBackColor = false;
            this.buttonCreateSightEntry.Click += new System.EventHandler(this.buttonCreateSightEntry_Click);
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.labelBinocularSight);
            this.panel8.Location = new System.Drawing.Point(276, 16);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(38, 32);
            this.panel8.TabIndex = 6;
            // 
            // labelBinocularSight
            // 
            this.labelBinocularSight.BackColor = System.Drawing.Color.Transparent;
            this.labelBinocularSight.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBinocularSight.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBinocularSight.Location = new System.Drawing.Point(-3, 4);
            this.labelBinocularSight.Name = "labelBinocularSight";
            this.labelBinocularSight.Size = new System.Drawing.Size(43, 24);
            this.labelBinocularSight.TabIndex = 0;
            this.labelBinocularSight.Text = "Samsyn";
            this.labelBinocularSight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelL2
            // 
            this.panelL2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelL2.BackColor2 = System.Drawing.Color.White;
            this.panelL2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelL2.Controls.Add(this.labelSightEntryDate);
            this.panelL2.Location = new System.Drawing.Point(24, 16);
            this.panelL2.Name = "panelL2";
            this.panelL2.Size = new System.Drawing.Size(60, 32);
            this.panelL2.TabIndex = 1;
            // 
            // labelSightEntryDate
            // 
            this.labelSightEntryDate.BackColor = System.Drawing.Color.Transparent;
            this.labelSightEntryDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSightEntryDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSightEntryDate.Location = new System.Drawing.Point(15, 8);
            this.labelSightEntryDate.Name = "labelSightEntryDate";
            this.labelSightEntryDate.Size = new System.Drawing.Size(32, 16);
            this.labelSightEntryDate.TabIndex = 0;
            this.labelSightEntryDate.Text = "Dato";
            this.labelSightEntryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.labelSightReferral);
            this.panel9.Location = new System.Drawing.Point(314, 16);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(27, 32);
            this.panel9.TabIndex = 7;
            // 
            // labelSightReferral
            // 
            this.labelSightReferral.BackColor = System.Drawing.Color.Transparent;
            this.labelSightReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSightReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSightReferral.Location = new System.Drawing.Point(0, 4);
            this.labelSightReferral.Name = "labelSightReferral";
            this.labelSightReferral.Size = new System.Drawing.Size(27, 25);
            this.labelSightReferral.TabIndex = 0;
            this.labelSightReferral.Text = "Henvist";
            this.labelSightReferral.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.labelLeftEyeWithCorrection);
            this.panel7.Location = new System.Drawing.Point(228, 16);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(48, 32);
            this.panel7.TabIndex = 5;
            // 
            // labelLeftEyeWithCorrection
            // 
            this.labelLeftEyeWithCorrection.BackColor = System.Drawing.Color.Transparent;
            this.labelLeftEyeWithCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLeftEyeWithCorrection.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLeftEyeWithCorrection.Location = new System.Drawing.Point(-3, 5);
            this.labelLeftEyeWithCorrection.Name = "labelLeftEyeWithCorrection";
            this.labelLeftEyeWithCorrection.Size = new System.Drawing.Size(48, 24);
            this.labelLeftEyeWithCorrection.TabIndex = 0;
            this.labelLeftEyeWithCorrection.Text = "Venstre M/korr.";
            this.labelLeftEyeWithCorrection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.labelRightEyeWithCorrection);
            this.panel6.Location = new System.Drawing.Point(180, 16);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(48, 32);
            this.panel6.TabIndex = 4;
            // 
            // labelRightEyeWithCorrection
            // 
            this.labelRightEyeWithCorrection.BackColor = System.Drawing.Color.Transparent;
            this.labelRightEyeWithCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRightEyeWithCorrection.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelRightEyeWithCorrection.Location = new System.Drawing.Point(-8, 5);
            this.labelRightEyeWithCorrection.Name = "labelRightEyeWithCorrection";
            this.labelRightEyeWithCorrection.Size = new System.Drawing.Size(56, 24);
            this.labelRightEyeWithCorrection.TabIndex = 0;
            this.labelRightEyeWithCorrection.Text = "Højre M/korr.";
            this.labelRightEyeWithCorrection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.labelLeftEyeWithoutCorrection);
            this.panel5.Controls.Add(this.panel21);
            this.panel5.Location = new System.Drawing.Point(132, 16);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(48, 32);
            this.panel5.TabIndex = 3;
            // 
            // labelLeftEyeWithoutCorrection
            // 
            this.labelLeftEyeWithoutCorrection.BackColor = System.Drawing.Color.Transparent;
            this.labelLeftEyeWithoutCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLeftEyeWithoutCorrection.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLeftEyeWithoutCorrection.Location = new System.Drawing.Point(-11, 5);
            this.labelLeftEyeWithoutCorrection.Name = "labelLeftEyeWithoutCorrection";
            this.labelLeftEyeWithoutCorrection.Size = new System.Drawing.Size(64, 24);
            this.labelLeftEyeWithoutCorrection.TabIndex = 0;
            this.labelLeftEyeWithoutCorrection.Text = "Venstre U/korr.";
            this.labelLeftEyeWithoutCorrection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Location = new System.Drawing.Point(0, 48);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(56, 16);
            this.panel21.TabIndex = 1;
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel4.BackColor2 = System.Drawing.Color.White;
            this.panel4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel4.Controls.Add(this.labelRightEyeWithoutCorrection);
            this.panel4.Location = new System.Drawing.Point(84, 16);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(48, 32);
            this.panel4.TabIndex = 2;
            // 
            // labelRightEyeWithoutCorrection
            // 
            this.labelRightEyeWithoutCorrection.BackColor = System.Drawing.Color.Transparent;
            this.labelRightEyeWithoutCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRightEyeWithoutCorrection.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelRightEyeWithoutCorrection.Location = new System.Drawing.Point(-8, 5);
            this.labelRightEyeWithoutCorrection.Name = "labelRightEyeWithoutCorrection";
            this.labelRightEyeWithoutCorrection.Size = new System.Drawing.Size(56, 24);
            this.labelRightEyeWithoutCorrection.TabIndex = 0;
            this.labelRightEyeWithoutCorrection.Text = "Højre U/korr.";
            this.labelRightEyeWithoutCorrection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelL1
            // 
            this.panelL1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelL1.BackColor2 = System.Drawing.Color.White;
            this.panelL1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelL1.Controls.Add(this.labelClassName);
            this.panelL1.Location = new System.Drawing.Point(1, 16);
            this.panelL1.Name = "panelL1";
            this.panelL1.Size = new System.Drawing.Size(23, 32);
            this.panelL1.TabIndex = 0;
            // 
            // labelClassName
            // 
            this.labelClassName.BackColor = System.Drawing.Color.Transparent;
            this.labelClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelClassName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelClassName.Location = new System.Drawing.Point(2, 8);
            this.labelClassName.Name = "labelClassName";
            this.labelClassName.Size = new System.Drawing.Size(19, 16);
            this.labelClassName.TabIndex = 0;
            this.labelClassName.Text = "Kl.";
            this.labelClassName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // controlHolderSightEntries
            // 
            this.controlHolderSightEntries.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.controlHolderSightEntries.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.controlHolderSightEntries.HeaderControl = null;
            this.controlHolderSightEntries.Location = new System.Drawing.Point(1, 50);
            this.controlHolderSightEntries.Margin = new System.Windows.Forms.Padding(0);
            this.controlHolderSightEntries.Name = "controlHolderSightEntries";
            this.controlHolderSightEntries.Size = new System.Drawing.Size(357, 155);
            this.controlHolderSightEntries.TabIndex = 8;
            // 
            // groupBox3
            // 
            this.groupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox3.Controls.Add(this.panel1);
            this.groupBox3.Controls.Add(this.panelR4);
            this.groupBox3.Controls.Add(this.buttonDeleteHearingEntry);
            this.groupBox3.Controls.Add(this.panel53);
            this.groupBox3.Controls.Add(this.panel55);
            this.groupBox3.Controls.Add(this.buttonCreateHearingEntry);
            this.groupBox3.Controls.Add(this.panelR3);
            this.groupBox3.Controls.Add(this.panelR1);
            this.groupBox3.Controls.Add(this.buttonAudioConsole);
            this.groupBox3.Controls.Add(this.panel59);
            this.groupBox3.Controls.Add(this.panelR2);
            this.groupBox3.Controls.Add(this.panel61);
            this.groupBox3.Controls.Add(this.panel62);
            this.groupBox3.Controls.Add(this.panel63);
            this.groupBox3.Controls.Add(this.panel64);
            this.groupBox3.Controls.Add(this.panel65);
            this.groupBox3.Controls.Add(this.panel66);
            this.groupBox3.Controls.Add(this.controlHolderHearingEntries);
            this.groupBox3.Location = new System.Drawing.Point(360, 144);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(501, 252);
            this.groupBox3.TabIndex = 4;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Hørescreening";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel1.BackColor2 = System.Drawing.Color.White;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Location = new System.Drawing.Point(469, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(24, 32);
            this.panel1.TabIndex = 6;
            // 
            // panelR4
            // 
            this.panelR4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelR4.BackColor2 = System.Drawing.Color.White;
            this.panelR4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelR4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelR4.Controls.Add(this.label8);
            this.panelR4.Location = new System.Drawing.Point(106, 16);
            this.panelR4.Name = "panelR4";
            this.panelR4.Size = new System.Drawing.Size(20, 32);
            this.panelR4.TabIndex = 18;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(4, 4);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(10, 24);
            this.label8.TabIndex = 0;
            this.label8.Text = "V";
            this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // buttonDeleteHearingEntry
            // 
            this.buttonDeleteHearingEntry.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonDeleteHearingEntry.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonDeleteHearingEntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonDeleteHearingEntry.Enabled = false;
            this.buttonDeleteHearingEntry.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonDeleteHearingEntry.Location = new System.Drawing.Point(442, 225);
            this.buttonDeleteHearingEntry.Name = "buttonDeleteHearingEntry";
            this.buttonDeleteHearingEntry.Size = new System.Drawing.Size(52, 20);
            this.buttonDeleteHearingEntry.TabIndex = 2;
            this.buttonDeleteHearingEntry.Text = "S&let";
            this.buttonDeleteHearingEntry.UseVisualStyleBackColor = false;
            this.buttonDeleteHearingEntry.Click += new System.EventHandler(this.buttonDeleteHearingEntry_Click);
            // 
            // panel53
            // 
            this.panel53.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel53.BackColor2 = System.Drawing.Color.White;
            this.panel53.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel53.Controls.Add(this.label29);
            this.panel53.Location = new System.Drawing.Point(442, 16);
            this.panel53.Name = "panel53";
            this.panel53.Size = new System.Drawing.Size(27, 32);
            this.panel53.TabIndex = 5;
            // 
            // label29
            // 
            this.label29.BackColor = System.Drawing.Color.Transparent;
            this.label29.Font = new System.Drawing.Font("Verdana", 7F);
            this.label29.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label29.Location = new System.Drawing.Point(0, 4);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(27, 25);
            this.label29.TabIndex = 0;
            this.label29.Text = "Henvist";
            this.label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel55
            // 
            this.panel55.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel55.BackColor2 = System.Drawing.Color.White;
            this.panel55.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel55.Controls.Add(this.label30);
            this.panel55.Controls.Add(this.panel56);
            this.panel55.Location = new System.Drawing.Point(166, 16);
            this.panel55.Name = "panel55";
            this.panel55.Size = new System.Drawing.Size(40, 32);
            this.panel55.TabIndex = 3;
            // 
            // label30
            // 
            this.label30.BackColor = System.Drawing.Color.Transparent;
            this.label30.Font = new System.Drawing.Font("Verdana", 7F);
            this.label30.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label30.Location = new System.Drawing.Point(5, 8);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(30, 16);
            this.label30.TabIndex = 0;
            this.label30.Text = "500";
            this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel56
            // 
            this.panel56.BackColor = System.Drawing.Color.White;
            this.panel56.BackColor2 = System.Drawing.Color.White;
            this.panel56.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel56.Location = new System.Drawing.Point(0, 48);
            this.panel56.Name = "panel56";
            this.panel56.Size = new System.Drawing.Size(56, 16);
            this.panel56.TabIndex = 1;
            // 
            // buttonCreateHearingEntry
            // 
            this.buttonCreateHearingEntry.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateHearingEntry.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateHearingEntry.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateHearingEntry.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateHearingEntry.Location = new System.Drawing.Point(383, 225);
            this.buttonCreateHearingEntry.Name = "buttonCreateHearingEntry";
            this.buttonCreateHearingEntry.Size = new System.Drawing.Size(52, 20);
            this.buttonCreateHearingEntry.TabIndex = 1;
            this.buttonCreateHearingEntry.Text = "O&pret";
            this.buttonCreateHearingEntry.UseVisualStyleBackColor = false;
            this.buttonCreateHearingEntry.Click += new System.EventHandler(this.buttonCreateHearingEntry_Click);
            // 
            // panelR3
            // 
            this.panelR3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelR3.BackColor2 = System.Drawing.Color.White;
            this.panelR3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelR3.Controls.Add(this.label31);
            this.panelR3.Location = new System.Drawing.Point(85, 16);
            this.panelR3.Name = "panelR3";
            this.panelR3.Size = new System.Drawing.Size(21, 32);
            this.panelR3.TabIndex = 2;
            // 
            // label31
            // 
            this.label31.BackColor = System.Drawing.Color.Transparent;
            this.label31.Font = new System.Drawing.Font("Verdana", 7F);
            this.label31.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label31.Location = new System.Drawing.Point(4, 4);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(14, 24);
            this.label31.TabIndex = 0;
            this.label31.Text = "H";
            this.label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelR1
            // 
            this.panelR1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelR1.BackColor2 = System.Drawing.Color.White;
            this.panelR1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelR1.Controls.Add(this.label32);
            this.panelR1.Location = new System.Drawing.Point(1, 16);
            this.panelR1.Name = "panelR1";
            this.panelR1.Size = new System.Drawing.Size(22, 32);
            this.panelR1.TabIndex = 0;
            // 
            // label32
            // 
            this.label32.BackColor = System.Drawing.Color.Transparent;
            this.label32.Font = new System.Drawing.Font("Verdana", 7F);
            this.label32.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label32.Location = new System.Drawing.Point(1, 8);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(24, 16);
            this.label32.TabIndex = 0;
            this.label32.Text = "Kl.";
            this.label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // buttonAudioConsole
            // 
            this.buttonAudioConsole.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonAudioConsole.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonAudioConsole.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonAudioConsole.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonAudioConsole.Location = new System.Drawing.Point(286, 225);
            this.buttonAudioConsole.Name = "buttonAudioConsole";
            this.buttonAudioConsole.Size = new System.Drawing.Size(88, 20);
            this.buttonAudioConsole.TabIndex = 0;
            this.buttonAudioConsole.Text = "&Audiogram";
            this.buttonAudioConsole.UseVisualStyleBackColor = false;
            this.buttonAudioConsole.Click += new System.EventHandler(this.buttonAudioConsole_Click);
            // 
            // panel59
            // 
            this.panel59.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel59.BackColor2 = System.Drawing.Color.White;
            this.panel59.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel59.Controls.Add(this.label33);
            this.panel59.Location = new System.Drawing.Point(406, 16);
            this.panel59.Name = "panel59";
            this.panel59.Size = new System.Drawing.Size(36, 32);
            this.panel59.TabIndex = 4;
            // 
            // label33
            // 
            this.label33.BackColor = System.Drawing.Color.Transparent;
            this.label33.Font = new System.Drawing.Font("Verdana", 7F);
            this.label33.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label33.Location = new System.Drawing.Point(0, 6);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(34, 24);
            this.label33.TabIndex = 0;
            this.label33.Text = "Ingen bem.";
            this.label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelR2
            // 
            this.panelR2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelR2.BackColor2 = System.Drawing.Color.White;
            this.panelR2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelR2.Controls.Add(this.label34);
            this.panelR2.Location = new System.Drawing.Point(23, 16);
            this.panelR2.Name = "panelR2";
            this.panelR2.Size = new System.Drawing.Size(62, 32);
            this.panelR2.TabIndex = 1;
            // 
            // label34
            // 
            this.label34.BackColor = System.Drawing.Color.Transparent;
            this.label34.Font = new System.Drawing.Font("Verdana", 7F);
            this.label34.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label34.Location = new System.Drawing.Point(15, 8);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(32, 16);
            this.label34.TabIndex = 0;
            this.label34.Text = "Dato";
            this.label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel61
            // 
            this.panel61.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel61.BackColor2 = System.Drawing.Color.White;
            this.panel61.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel61.Controls.Add(this.label35);
            this.panel61.Location = new System.Drawing.Point(126, 16);
            this.panel61.Name = "panel61";
            this.panel61.Size = new System.Drawing.Size(40, 32);
            this.panel61.TabIndex = 4;
            // 
            // label35
            // 
            this.label35.BackColor = System.Drawing.Color.Transparent;
            this.label35.Font = new System.Drawing.Font("Verdana", 7F);
            this.label35.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label35.Location = new System.Drawing.Point(6, 8);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(30, 16);
            this.label35.TabIndex = 0;
            this.label35.Text = "250";
            this.label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel62
            // 
            this.panel62.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel62.BackColor2 = System.Drawing.Color.White;
            this.panel62.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel62.Controls.Add(this.label36);
            this.panel62.Location = new System.Drawing.Point(206, 16);
            this.panel62.Name = "panel62";
            this.panel62.Size = new System.Drawing.Size(40, 32);
            this.panel62.TabIndex = 5;
            // 
            // label36
            // 
            this.label36.BackColor = System.Drawing.Color.Transparent;
            this.label36.Font = new System.Drawing.Font("Verdana", 7F);
            this.label36.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label36.Location = new System.Drawing.Point(6, 8);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(30, 16);
            this.label36.TabIndex = 0;
            this.label36.Text = "1000";
            this.label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel63
            // 
            this.panel63.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel63.BackColor2 = System.Drawing.Color.White;
            this.panel63.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel63.Controls.Add(this.label37);
            this.panel63.Location = new System.Drawing.Point(246, 16);
            this.panel63.Name = "panel63";
            this.panel63.Size = new System.Drawing.Size(40, 32);
            this.panel63.TabIndex = 6;
            // 
            // label37
            // 
            this.label37.BackColor = System.Drawing.Color.Transparent;
            this.label37.Font = new System.Drawing.Font("Verdana", 7F);
            this.label37.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label37.Location = new System.Drawing.Point(6, 8);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(30, 16);
            this.label37.TabIndex = 0;
            this.label37.Text = "2000";
            this.label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel64
            // 
            this.panel64.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel64.BackColor2 = System.Drawing.Color.White;
            this.panel64.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel64.Controls.Add(this.label38);
            this.panel64.Location = new System.Drawing.Point(286, 16);
            this.panel64.Name = "panel64";
            this.panel64.Size = new System.Drawing.Size(40, 32);
            this.panel64.TabIndex = 3;
            // 
            // label38
            // 
            this.label38.BackColor = System.Drawing.Color.Transparent;
            this.label38.Font = new System.Drawing.Font("Verdana", 7F);
            this.label38.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label38.Location = new System.Drawing.Point(6, 8);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(30, 16);
            this.label38.TabIndex = 0;
            this.label38.Text = "4000";
            this.label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel65
            // 
            this.panel65.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel65.BackColor2 = System.Drawing.Color.White;
            this.panel65.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel65.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel65.Controls.Add(this.label39);
            this.panel65.Location = new System.Drawing.Point(326, 16);
            this.panel65.Name = "panel65";
            this.panel65.Size = new System.Drawing.Size(40, 32);
            this.panel65.TabIndex = 3;
            // 
            // label39
            // 
            this.label39.BackColor = System.Drawing.Color.Transparent;
            this.label39.Font = new System.Drawing.Font("Verdana", 7F);
            this.label39.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label39.Location = new System.Drawing.Point(5, 8);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(30, 16);
            this.label39.TabIndex = 0;
            this.label39.Text = "6000";
            this.label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel66
            // 
            this.panel66.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel66.BackColor2 = System.Drawing.Color.White;
            this.panel66.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel66.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel66.Controls.Add(this.label40);
            this.panel66.Location = new System.Drawing.Point(366, 16);
            this.panel66.Name = "panel66";
            this.panel66.Size = new System.Drawing.Size(40, 32);
            this.panel66.TabIndex = 3;
            // 
            // label40
            // 
            this.label40.BackColor = System.Drawing.Color.Transparent;
            this.label40.Font = new System.Drawing.Font("Verdana", 7F);
            this.label40.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label40.Location = new System.Drawing.Point(5, 8);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(30, 16);
            this.label40.TabIndex = 0;
            this.label40.Text = "8000";
            this.label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // controlHolderHearingEntries
            // 
            this.controlHolderHearingEntries.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.controlHolderHearingEntries.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.controlHolderHearingEntries.HeaderControl = null;
            this.controlHolderHearingEntries.Location = new System.Drawing.Point(1, 50);
            this.controlHolderHearingEntries.Margin = new System.Windows.Forms.Padding(0);
            this.controlHolderHearingEntries.Name = "controlHolderHearingEntries";
            this.controlHolderHearingEntries.Size = new System.Drawing.Size(499, 154);
            this.controlHolderHearingEntries.TabIndex = 6;
            // 
            // groupBoxSightAnamnesis
            // 
            this.groupBoxSightAnamnesis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSightOther);
            this.groupBoxSightAnamnesis.Controls.Add(this.textBoxSightProblemsComments);
            this.groupBoxSightAnamnesis.Controls.Add(this.labelSightProblemsComments);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSightProblemsSiblings);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSightProblemsFather);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSightProblemsMother);
            this.groupBoxSightAnamnesis.Controls.Add(this.labelSightProblems);
            this.groupBoxSightAnamnesis.Controls.Add(this.labelParentsAndSiblings);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxUsesGlasses);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSquintingWhenTired);
            this.groupBoxSightAnamnesis.Controls.Add(this.checkBoxSquintingConstantly);
            this.groupBoxSightAnamnesis.Controls.Add(this.labelChild);
            this.groupBoxSightAnamnesis.Controls.Add(this.textBoxSightAnamnesisComments);
            this.groupBoxSightAnamnesis.Controls.Add(this.labelChildComments);
            this.groupBoxSightAnamnesis.Location = new System.Drawing.Point(0, 0);
            this.groupBoxSightAnamnesis.Name = "groupBoxSightAnamnesis";
            this.groupBoxSightAnamnesis.Size = new System.Drawing.Size(361, 161);
            this.groupBoxSightAnamnesis.TabIndex = 0;
            this.groupBoxSightAnamnesis.TabStop = false;
            this.groupBoxSightAnamnesis.Text = "Synsanamnese";
            // 
            // checkBoxSightOther
            // 
            this.checkBoxSightOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSightOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSightOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSightOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSightOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSightOther.Location = new System.Drawing.Point(216, 44);
            this.checkBoxSightOther.Name = "checkBoxSightOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSightOther, true);
            this.checkBoxSightOther.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSightOther.TabIndex = 4;
            this.checkBoxSightOther.Text = "Andet";
            this.checkBoxSightOther.UseVisualStyleBackColor = false;
            this.checkBoxSightOther.Value = choices.undetermined;
            this.checkBoxSightOther.CheckedChanged += new System.EventHandler(this.checkBoxSightOther_CheckedChanged);
            // 
            // textBoxSightProblemsComments
            // 
            this.textBoxSightProblemsComments.Enabled = false;
            this.textBoxSightProblemsComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSightProblemsComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSightProblemsComments.Location = new System.Drawing.Point(95, 122);
            this.textBoxSightProblemsComments.MaxLength = 255;
            this.textBoxSightProblemsComments.Name = "textBoxSightProblemsComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSightProblemsComments, true);
            this.textBoxSightProblemsComments.Size = new System.Drawing.Size(257, 19);
            this.textBoxSightProblemsComments.TabIndex = 12;
            // 
            // labelSightProblemsComments
            // 
            this.labelSightProblemsComments.BackColor = System.Drawing.Color.Transparent;
            this.labelSightProblemsComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSightProblemsComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSightProblemsComments.Location = new System.Drawing.Point(7, 122);
            this.labelSightProblemsComments.Name = "labelSightProblemsComments";
            this.labelSightProblemsComments.Size = new System.Drawing.Size(80, 16);
            this.labelSightProblemsComments.TabIndex = 11;
            this.labelSightProblemsComments.Text = "Bemærkninger";
            // 
            // checkBoxSightProblemsSiblings
            // 
            this.checkBoxSightProblemsSiblings.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSightProblemsSiblings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSightProblemsSiblings.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSightProblemsSiblings.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSightProblemsSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSightProblemsSiblings.Location = new System.Drawing.Point(255, 106);
            this.checkBoxSightProblemsSiblings.Name = "checkBoxSightProblemsSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSightProblemsSiblings, true);
            this.checkBoxSightProblemsSiblings.Size = new System.Drawing.Size(78, 16);
            this.checkBoxSightProblemsSiblings.TabIndex = 10;
            this.checkBoxSightProblemsSiblings.Text = "Søskende";
            this.checkBoxSightProblemsSiblings.UseVisualStyleBackColor = false;
            this.checkBoxSightProblemsSiblings.Value = choices.undetermined;
            this.checkBoxSightProblemsSiblings.CheckedChanged += new System.EventHandler(this.checkBoxSightProblems_CheckedChanged);
            // 
            // checkBoxSightProblemsFather
            // 
            this.checkBoxSightProblemsFather.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSightProblemsFather.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSightProblemsFather.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSightProblemsFather.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSightProblemsFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSightProblemsFather.Location = new System.Drawing.Point(152, 106);
            this.checkBoxSightProblemsFather.Name = "checkBoxSightProblemsFather";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSightProblemsFather, true);
            this.checkBoxSightProblemsFather.Size = new System.Drawing.Size(97, 16);
            this.checkBoxSightProblemsFather.TabIndex = 9;
            this.checkBoxSightProblemsFather.Text = "Far/partner";
            this.checkBoxSightProblemsFather.UseVisualStyleBackColor = false;
            this.checkBoxSightProblemsFather.Value = choices.undetermined;
            this.checkBoxSightProblemsFather.CheckedChanged += new System.EventHandler(this.checkBoxSightProblems_CheckedChanged);
            // 
            // checkBoxSightProblemsMother
            // 
            this.checkBoxSightProblemsMother.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSightProblemsMother.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSightProblemsMother.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSightProblemsMother.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSightProblemsMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSightProblemsMother.Location = new System.Drawing.Point(95, 106);
            this.checkBoxSightProblemsMother.Name = "checkBoxSightProblemsMother";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSightProblemsMother, true);
            this.checkBoxSightProblemsMother.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSightProblemsMother.TabIndex = 8;
            this.checkBoxSightProblemsMother.Text = "Mor";
            this.checkBoxSightProblemsMother.UseVisualStyleBackColor = false;
            this.checkBoxSightProblemsMother.Value = choices.undetermined;
            this.checkBoxSightProblemsMother.CheckedChanged += new System.EventHandler(this.checkBoxSightProblems_CheckedChanged);
            // 
            // labelSightProblems
            // 
            this.labelSightProblems.BackColor = System.Drawing.Color.Transparent;
            this.labelSightProblems.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSightProblems.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSightProblems.Location = new System.Drawing.Point(7, 106);
            this.labelSightProblems.Name = "labelSightProblems";
            this.labelSightProblems.Size = new System.Drawing.Size(80, 16);
            this.labelSightProblems.TabIndex = 7;
            this.labelSightProblems.Text = "Synsproblemer";
            // 
            // labelParentsAndSiblings
            // 
            this.labelParentsAndSiblings.BackColor = System.Drawing.Color.Transparent;
            this.labelParentsAndSiblings.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentsAndSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentsAndSiblings.Location = new System.Drawing.Point(7, 90);
            this.labelParentsAndSiblings.Name = "labelParentsAndSiblings";
            this.labelParentsAndSiblings.Size = new System.Drawing.Size(128, 16);
            this.labelParentsAndSiblings.TabIndex = 6;
            this.labelParentsAndSiblings.Text = "Forældre og søskende";
            // 
            // checkBoxUsesGlasses
            // 
            this.checkBoxUsesGlasses.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxUsesGlasses.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxUsesGlasses.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxUsesGlasses.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxUsesGlasses.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxUsesGlasses.Location = new System.Drawing.Point(96, 44);
            this.checkBoxUsesGlasses.Name = "checkBoxUsesGlasses";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxUsesGlasses, true);
            this.checkBoxUsesGlasses.Size = new System.Drawing.Size(64, 16);
            this.checkBoxUsesGlasses.TabIndex = 3;
            this.checkBoxUsesGlasses.Text = "Briller";
            this.checkBoxUsesGlasses.UseVisualStyleBackColor = false;
            this.checkBoxUsesGlasses.Value = choices.undetermined;
            this.checkBoxUsesGlasses.CheckedChanged += new System.EventHandler(this.checkBoxUsesGlasses_CheckedChanged);
            // 
            // checkBoxSquintingWhenTired
            // 
            this.checkBoxSquintingWhenTired.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSquintingWhenTired.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSquintingWhenTired.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSquintingWhenTired.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSquintingWhenTired.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSquintingWhenTired.Location = new System.Drawing.Point(216, 24);
            this.checkBoxSquintingWhenTired.Name = "checkBoxSquintingWhenTired";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSquintingWhenTired, true);
            this.checkBoxSquintingWhenTired.Size = new System.Drawing.Size(136, 16);
            this.checkBoxSquintingWhenTired.TabIndex = 2;
            this.checkBoxSquintingWhenTired.Text = "Skeler ved træthed";
            this.checkBoxSquintingWhenTired.UseVisualStyleBackColor = false;
            this.checkBoxSquintingWhenTired.Value = choices.undetermined;
            this.checkBoxSquintingWhenTired.CheckedChanged += new System.EventHandler(this.checkBoxSquinting_CheckedChanged);
            // 
            // checkBoxSquintingConstantly
            // 
            this.checkBoxSquintingConstantly.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSquintingConstantly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSquintingConstantly.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSquintingConstantly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSquintingConstantly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSquintingConstantly.Location = new System.Drawing.Point(96, 24);
            this.checkBoxSquintingConstantly.Name = "checkBoxSquintingConstantly";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSquintingConstantly, true);
            this.checkBoxSquintingConstantly.Size = new System.Drawing.Size(114, 16);
            this.checkBoxSquintingConstantly.TabIndex = 1;
            this.checkBoxSquintingConstantly.Text = "Skeler konstant";
            this.checkBoxSquintingConstantly.UseVisualStyleBackColor = false;
            this.checkBoxSquintingConstantly.Value = choices.undetermined;
            this.checkBoxSquintingConstantly.CheckedChanged += new System.EventHandler(this.checkBoxSquinting_CheckedChanged);
            // 
            // labelChild
            // 
            this.labelChild.BackColor = System.Drawing.Color.Transparent;
            this.labelChild.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChild.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChild.Location = new System.Drawing.Point(8, 24);
            this.labelChild.Name = "labelChild";
            this.labelChild.Size = new System.Drawing.Size(48, 16);
            this.labelChild.TabIndex = 0;
            this.labelChild.Text = "Barnet";
            // 
            // textBoxSightAnamnesisComments
            // 
            this.textBoxSightAnamnesisComments.Enabled = false;
            this.textBoxSightAnamnesisComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSightAnamnesisComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxSightAnamnesisComments.Location = new System.Drawing.Point(95, 66);
            this.textBoxSightAnamnesisComments.MaxLength = 255;
            this.textBoxSightAnamnesisComments.Name = "textBoxSightAnamnesisComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSightAnamnesisComments, true);
            this.textBoxSightAnamnesisComments.Size = new System.Drawing.Size(257, 19);
            this.textBoxSightAnamnesisComments.TabIndex = 5;
            // 
            // labelChildComments
            // 
            this.labelChildComments.BackColor = System.Drawing.Color.Transparent;
            this.labelChildComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildComments.Location = new System.Drawing.Point(7, 66);
            this.labelChildComments.Name = "labelChildComments";
            this.labelChildComments.Size = new System.Drawing.Size(80, 16);
            this.labelChildComments.TabIndex = 4;
            this.labelChildComments.Text = "Bemærkninger";
            // 
            // groupBoxHearingAnamnesis
            // 
            this.groupBoxHearingAnamnesis.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxHearingAnamnesis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxHearingOther);
            this.groupBoxHearingAnamnesis.Controls.Add(this.textBoxHearingProblemsComments);
            this.groupBoxHearingAnamnesis.Controls.Add(this.label1);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxHearingProblemsSiblings);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxHearingProblemsFather);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxHearingProblemsMother);
            this.groupBoxHearingAnamnesis.Controls.Add(this.label2);
            this.groupBoxHearingAnamnesis.Controls.Add(this.label3);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxHearingAid);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxEarDrain);
            this.groupBoxHearingAnamnesis.Controls.Add(this.checkBoxMiddleEarInflamation);
            this.groupBoxHearingAnamnesis.Controls.Add(this.label5);
            this.groupBoxHearingAnamnesis.Controls.Add(this.textBoxHearingAnamnesisComments);
            this.groupBoxHearingAnamnesis.Controls.Add(this.label6);
            this.groupBoxHearingAnamnesis.Location = new System.Drawing.Point(360, 0);
            this.groupBoxHearingAnamnesis.Name = "groupBoxHearingAnamnesis";
            this.groupBoxHearingAnamnesis.Size = new System.Drawing.Size(501, 161);
            this.groupBoxHearingAnamnesis.TabIndex = 3;
            this.groupBoxHearingAnamnesis.TabStop = false;
            this.groupBoxHearingAnamnesis.Text = "Høreanamnese";
            // 
            // checkBoxHearingOther
            // 
            this.checkBoxHearingOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHearingOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHearingOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHearingOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxHearingOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHearingOther.Location = new System.Drawing.Point(353, 44);
            this.checkBoxHearingOther.Name = "checkBoxHearingOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingOther, true);
            this.checkBoxHearingOther.Size = new System.Drawing.Size(79, 16);
            this.checkBoxHearingOther.TabIndex = 4;
            this.checkBoxHearingOther.Text = "Andet";
            this.checkBoxHearingOther.UseVisualStyleBackColor = false;
            this.checkBoxHearingOther.Value = choices.undetermined;
            this.checkBoxHearingOther.CheckedChanged += new System.EventHandler(this.checkBoxHearingAnamnesis_CheckedChanged);
            // 
            // textBoxHearingProblemsComments
            // 
            this.textBoxHearingProblemsComments.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxHearingProblemsComments.Enabled = false;
            this.textBoxHearingProblemsComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxHearingProblemsComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxHearingProblemsComments.Location = new System.Drawing.Point(97, 122);
            this.textBoxHearingProblemsComments.MaxLength = 255;
            this.textBoxHearingProblemsComments.Name = "textBoxHearingProblemsComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHearingProblemsComments, true);
            this.textBoxHearingProblemsComments.Size = new System.Drawing.Size(399, 19);
            this.textBoxHearingProblemsComments.TabIndex = 12;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(9, 122);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(80, 16);
            this.label1.TabIndex = 11;
            this.label1.Text = "Bemærkninger";
            // 
            // checkBoxHearingProblemsSiblings
            // 
            this.checkBoxHearingProblemsSiblings.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHearingProblemsSiblings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHearingProblemsSiblings.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHearingProblemsSiblings.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxHearingProblemsSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHearingProblemsSiblings.Location = new System.Drawing.Point(353, 106);
            this.checkBoxHearingProblemsSiblings.Name = "checkBoxHearingProblemsSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingProblemsSiblings, true);
            this.checkBoxHearingProblemsSiblings.Size = new System.Drawing.Size(80, 16);
            this.checkBoxHearingProblemsSiblings.TabIndex = 10;
            this.checkBoxHearingProblemsSiblings.Text = "Søskende";
            this.checkBoxHearingProblemsSiblings.UseVisualStyleBackColor = false;
            this.checkBoxHearingProblemsSiblings.Value = choices.undetermined;
            this.checkBoxHearingProblemsSiblings.CheckedChanged += new System.EventHandler(this.checkBoxHearingProblems_CheckedChanged);
            // 
            // checkBoxHearingProblemsFather
            // 
            this.checkBoxHearingProblemsFather.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHearingProblemsFather.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHearingProblemsFather.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHearingProblemsFather.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxHearingProblemsFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHearingProblemsFather.Location = new System.Drawing.Point(217, 106);
            this.checkBoxHearingProblemsFather.Name = "checkBoxHearingProblemsFather";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingProblemsFather, true);
            this.checkBoxHearingProblemsFather.Size = new System.Drawing.Size(97, 16);
            this.checkBoxHearingProblemsFather.TabIndex = 9;
            this.checkBoxHearingProblemsFather.Text = "Far/partner";
            this.checkBoxHearingProblemsFather.UseVisualStyleBackColor = false;
            this.checkBoxHearingProblemsFather.Value = choices.undetermined;
            this.checkBoxHearingProblemsFather.CheckedChanged += new System.EventHandler(this.checkBoxHearingProblems_CheckedChanged);
            // 
            // checkBoxHearingProblemsMother
            // 
            this.checkBoxHearingProblemsMother.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHearingProblemsMother.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHearingProblemsMother.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHearingProblemsMother.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxHearingProblemsMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHearingProblemsMother.Location = new System.Drawing.Point(97, 106);
            this.checkBoxHearingProblemsMother.Name = "checkBoxHearingProblemsMother";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingProblemsMother, true);
            this.checkBoxHearingProblemsMother.Size = new System.Drawing.Size(54, 16);
            this.checkBoxHearingProblemsMother.TabIndex = 8;
            this.checkBoxHearingProblemsMother.Text = "Mor";
            this.checkBoxHearingProblemsMother.UseVisualStyleBackColor = false;
            this.checkBoxHearingProblemsMother.Value = choices.undetermined;
            this.checkBoxHearingProblemsMother.CheckedChanged += new System.EventHandler(this.checkBoxHearingProblems_CheckedChanged);
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(9, 106);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(80, 16);
            this.label2.TabIndex = 7;
            this.label2.Text = "Høreproblemer";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(9, 90);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(128, 16);
            this.label3.TabIndex = 6;
            this.label3.Text = "Forældre og søskende";
            // 
            // checkBoxHearingAid
            // 
            this.checkBoxHearingAid.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHearingAid.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHearingAid.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxHearingAid.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxHearingAid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHearingAid.Location = new System.Drawing.Point(217, 44);
            this.checkBoxHearingAid.Name = "checkBoxHearingAid";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingAid, true);
            this.checkBoxHearingAid.Size = new System.Drawing.Size(97, 16);
            this.checkBoxHearingAid.TabIndex = 3;
            this.checkBoxHearingAid.Text = "Høreapparat";
            this.checkBoxHearingAid.UseVisualStyleBackColor = false;
            this.checkBoxHearingAid.Value = choices.undetermined;
            this.checkBoxHearingAid.CheckedChanged += new System.EventHandler(this.checkBoxHearingAnamnesis_CheckedChanged);
            // 
            // checkBoxEarDrain
            // 
            this.checkBoxEarDrain.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEarDrain.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEarDrain.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEarDrain.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEarDrain.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEarDrain.Location = new System.Drawing.Point(97, 44);
            this.checkBoxEarDrain.Name = "checkBoxEarDrain";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEarDrain, true);
            this.checkBoxEarDrain.Size = new System.Drawing.Size(54, 16);
            this.checkBoxEarDrain.TabIndex = 2;
            this.checkBoxEarDrain.Text = "Dræn";
            this.checkBoxEarDrain.UseVisualStyleBackColor = false;
            this.checkBoxEarDrain.Value = choices.undetermined;
            this.checkBoxEarDrain.CheckedChanged += new System.EventHandler(this.checkBoxHearingAnamnesis_CheckedChanged);
            // 
            // checkBoxMiddleEarInflamation
            // 
            this.checkBoxMiddleEarInflamation.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMiddleEarInflamation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMiddleEarInflamation.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMiddleEarInflamation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMiddleEarInflamation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMiddleEarInflamation.Location = new System.Drawing.Point(97, 22);
            this.checkBoxMiddleEarInflamation.Name = "checkBoxMiddleEarInflamation";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMiddleEarInflamation, true);
            this.checkBoxMiddleEarInflamation.Size = new System.Drawing.Size(289, 16);
            this.checkBoxMiddleEarInflamation.TabIndex = 1;
            this.checkBoxMiddleEarInflamation.Text = "Mellemørebetændelse indenfor det sidste år";
            this.checkBoxMiddleEarInflamation.UseVisualStyleBackColor = false;
            this.checkBoxMiddleEarInflamation.Value = choices.undetermined;
            this.checkBoxMiddleEarInflamation.CheckedChanged += new System.EventHandler(this.checkBoxHearingAnamnesis_CheckedChanged);
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(8, 24);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(48, 16);
            this.label5.TabIndex = 0;
            this.label5.Text = "Barnet";
            // 
            // textBoxHearingAnamnesisComments
            // 
            this.textBoxHearingAnamnesisComments.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxHearingAnamnesisComments.Enabled = false;
            this.textBoxHearingAnamnesisComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxHearingAnamnesisComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxHearingAnamnesisComments.Location = new System.Drawing.Point(97, 66);
            this.textBoxHearingAnamnesisComments.MaxLength = 255;
            this.textBoxHearingAnamnesisComments.Name = "textBoxHearingAnamnesisComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHearingAnamnesisComments, true);
            this.textBoxHearingAnamnesisComments.Size = new System.Drawing.Size(399, 19);
            this.textBoxHearingAnamnesisComments.TabIndex = 5;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(9, 66);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(80, 16);
            this.label6.TabIndex = 4;
            this.label6.Text = "Bemærkninger";
            // 
            // buttonCancelSchemaEditing
            // 
            this.buttonCancelSchemaEditing.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancelSchemaEditing.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancelSchemaEditing.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancelSchemaEditing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancelSchemaEditing.Location = new System.Drawing.Point(765, 478);
            this.buttonCancelSchemaEditing.Name = "buttonCancelSchemaEditing";
            this.buttonCancelSchemaEditing.Size = new System.Drawing.Size(88, 20);
            this.buttonCancelSchemaEditing.TabIndex = 4;
            this.buttonCancelSchemaEditing.Text = "&Annuller";
            this.buttonCancelSchemaEditing.UseVisualStyleBackColor = false;
            this.buttonCancelSchemaEditing.Click += new System.EventHandler(this.buttonCancelSchemaEditing_Click);
            // 
            // groupBoxColourVision
            // 
            this.groupBoxColourVision.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxColourVision.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxColourVision.Controls.Add(this.panel32);
            this.groupBoxColourVision.Controls.Add(this.panel27);
            this.groupBoxColourVision.Controls.Add(this.panel28);
            this.groupBoxColourVision.Controls.Add(this.panel29);
            this.groupBoxColourVision.Controls.Add(this.panel30);
            this.groupBoxColourVision.Controls.Add(this.panel31);
            this.groupBoxColourVision.Controls.Add(this.LabelHealthCreateDateToDay);
            this.groupBoxColourVision.Controls.Add(this.LabelHealthCreateByHealthVisitor);
            this.groupBoxColourVision.Controls.Add(this.panel38);
            this.groupBoxColourVision.Controls.Add(this.panel33);
            this.groupBoxColourVision.Controls.Add(this.panel35);
            this.groupBoxColourVision.Controls.Add(this.panel34);
            this.groupBoxColourVision.Controls.Add(this.panel36);
            this.groupBoxColourVision.Controls.Add(this.panel37);
            this.groupBoxColourVision.Controls.Add(this.labelLastChangedByValue);
            this.groupBoxColourVision.Controls.Add(this.labelLastChangedDateValue);
            this.groupBoxColourVision.Location = new System.Drawing.Point(0, 384);
            this.groupBoxColourVision.Name = "groupBoxColourVision";
            this.groupBoxColourVision.Size = new System.Drawing.Size(440, 128);
            this.groupBoxColourVision.TabIndex = 2;
            this.groupBoxColourVision.TabStop = false;
            this.groupBoxColourVision.Text = "Farvesyn";
            // 
            // panel32
            // 
            this.panel32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel32.BackColor2 = System.Drawing.Color.White;
            this.panel32.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel32.Controls.Add(this.labelCVExaminationResult);
            this.panel32.Location = new System.Drawing.Point(96, 16);
            this.panel32.Name = "panel32";
            this.panel32.Size = new System.Drawing.Size(120, 32);
            this.panel32.TabIndex = 2;
            // 
            // labelCVExaminationResult
            // 
            this.labelCVExaminationResult.BackColor = System.Drawing.Color.Transparent;
            this.labelCVExaminationResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCVExaminationResult.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCVExaminationResult.Location = new System.Drawing.Point(8, 5);
            this.labelCVExaminationResult.Name = "labelCVExaminationResult";
            this.labelCVExaminationResult.Size = new System.Drawing.Size(104, 24);
            this.labelCVExaminationResult.TabIndex = 0;
            this.labelCVExaminationResult.Text = "Resultat af undersøgelse";
            this.labelCVExaminationResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel27
            // 
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.simpleDateTimePickerCV1Date);
            this.panel27.Location = new System.Drawing.Point(24, 48);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(72, 32);
            this.panel27.TabIndex = 7;
            // 
            // simpleDateTimePickerCV1Date
            // 
            this.simpleDateTimePickerCV1Date.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerCV1Date.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerCV1Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerCV1Date.DateTime = new System.DateTime(2014, 8, 11, 0, 0, 0, 0);
            this.simpleDateTimePickerCV1Date.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerCV1Date.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerCV1Date.FourDigitYear = false;
            this.simpleDateTimePickerCV1Date.Location = new System.Drawing.Point(8, 8);
            this.simpleDateTimePickerCV1Date.Name = "simpleDateTimePickerCV1Date";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerCV1Date, true);
            this.simpleDateTimePickerCV1Date.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerCV1Date.TabIndex = 0;
            this.simpleDateTimePickerCV1Date.Value = new System.DateTime(2014, 8, 11, 0, 0, 0, 0);
            // 
            // panel28
            // 
            this.panel28.BackColor = System.Drawing.Color.White;
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxCV1ExaminationResultUncertain);
            this.panel28.Controls.Add(this.checkBoxCV1ExaminationResultNormal);
            this.panel28.Location = new System.Drawing.Point(96, 48);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(120, 32);
            this.panel28.TabIndex = 8;
            // 
            // checkBoxCV1ExaminationResultUncertain
            // 
            this.checkBoxCV1ExaminationResultUncertain.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCV1ExaminationResultUncertain.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCV1ExaminationResultUncertain.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCV1ExaminationResultUncertain.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxCV1ExaminationResultUncertain.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCV1ExaminationResultUncertain.Location = new System.Drawing.Point(64, 8);
            this.checkBoxCV1ExaminationResultUncertain.Name = "checkBoxCV1ExaminationResultUncertain";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCV1ExaminationResultUncertain, true);
            this.checkBoxCV1ExaminationResultUncertain.Size = new System.Drawing.Size(62, 16);
            this.checkBoxCV1ExaminationResultUncertain.TabIndex = 1;
            this.checkBoxCV1ExaminationResultUncertain.Text = "Usikker";
            this.checkBoxCV1ExaminationResultUncertain.UseVisualStyleBackColor = false;
            this.checkBoxCV1ExaminationResultUncertain.Value = choices.undetermined;
            this.checkBoxCV1ExaminationResultUncertain.CheckedChanged += new System.EventHandler(this.checkBoxCV1ExaminationResult_CheckedChanged);
            // 
            // checkBoxCV1ExaminationResultNormal
            // 
            this.checkBoxCV1ExaminationResultNormal.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCV1ExaminationResultNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCV1ExaminationResultNormal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCV1ExaminationResultNormal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxCV1ExaminationResultNormal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCV1ExaminationResultNormal.Location = new System.Drawing.Point(8, 8);
            this.checkBoxCV1ExaminationResultNormal.Name = "checkBoxCV1ExaminationResultNormal";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCV1ExaminationResultNormal, true);
            this.checkBoxCV1ExaminationResultNormal.Size = new System.Drawing.Size(56, 16);
            this.checkBoxCV1ExaminationResultNormal.TabIndex = 0;
            this.checkBoxCV1ExaminationResultNormal.Text = "Normal";
            this.checkBoxCV1ExaminationResultNormal.UseVisualStyleBackColor = false;
            this.checkBoxCV1ExaminationResultNormal.Value = choices.undetermined;
            this.checkBoxCV1ExaminationResultNormal.CheckedChanged += new System.EventHandler(this.checkBoxCV1ExaminationResult_CheckedChanged);
            // 
            // panel29
            // 
            this.panel29.BackColor = System.Drawing.Color.White;
            this.panel29.BackColor2 = System.Drawing.Color.White;
            this.panel29.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel29.Controls.Add(this.textBoxCV1ClassName);
            this.panel29.Location = new System.Drawing.Point(0, 48);
            this.panel29.Name = "panel29";
            this.panel29.Size = new System.Drawing.Size(24, 32);
            this.panel29.TabIndex = 6;
            // 
            // textBoxCV1ClassName
            // 
            this.textBoxCV1ClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCV1ClassName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxCV1ClassName.Location = new System.Drawing.Point(4, 8);
            this.textBoxCV1ClassName.MaxLength = 3;
            this.textBoxCV1ClassName.Name = "textBoxCV1ClassName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxCV1ClassName, true);
            this.textBoxCV1ClassName.Size = new System.Drawing.Size(16, 19);
            this.textBoxCV1ClassName.TabIndex = 0;
            // 
            // panel30
            // 
            this.panel30.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel30.BackColor2 = System.Drawing.Color.White;
            this.panel30.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel30.Controls.Add(this.labelCVClassName);
            this.panel30.Location = new System.Drawing.Point(0, 16);
            this.panel30.Name = "panel30";
            this.panel30.Size = new System.Drawing.Size(24, 32);
            this.panel30.TabIndex = 0;
            // 
            // labelCVClassName
            // 
            this.labelCVClassName.BackColor = System.Drawing.Color.Transparent;
            this.labelCVClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCVClassName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCVClassName.Location = new System.Drawing.Point(0, 8);
            this.labelCVClassName.Name = "labelCVClassName";
            this.labelCVClassName.Size = new System.Drawing.Size(24, 16);
            this.labelCVClassName.TabIndex = 0;
            this.labelCVClassName.Text = "Kl.";
            this.labelCVClassName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel31
            // 
            this.panel31.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel31.BackColor2 = System.Drawing.Color.White;
            this.panel31.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel31.Controls.Add(this.labelCVSightEntryDate);
            this.panel31.Location = new System.Drawing.Point(24, 16);
            this.panel31.Name = "panel31";
            this.panel31.Size = new System.Drawing.Size(72, 32);
            this.panel31.TabIndex = 1;
            // 
            // labelCVSightEntryDate
            // 
            this.labelCVSightEntryDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCVSightEntryDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCVSightEntryDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCVSightEntryDate.Location = new System.Drawing.Point(9, 8);
            this.labelCVSightEntryDate.Name = "labelCVSightEntryDate";
            this.labelCVSightEntryDate.Size = new System.Drawing.Size(32, 16);
            this.labelCVSightEntryDate.TabIndex = 0;
            this.labelCVSightEntryDate.Text = "Dato";
            this.labelCVSightEntryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // LabelHealthCreateDateToDay
            // 
            this.LabelHealthCreateDateToDay.BackColor = System.Drawing.Color.Transparent;
            this.LabelHealthCreateDateToDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCreateDateToDay.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelHealthCreateDateToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCreateDateToDay.Location = new System.Drawing.Point(336, 144);
            this.LabelHealthCreateDateToDay.Name = "LabelHealthCreateDateToDay";
            this.LabelHealthCreateDateToDay.Size = new System.Drawing.Size(80, 16);
            this.LabelHealthCreateDateToDay.TabIndex = 32;
            // 
            // LabelHealthCreateByHealthVisitor
            // 
            this.LabelHealthCreateByHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.LabelHealthCreateByHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelHealthCreateByHealthVisitor.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.LabelHealthCreateByHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelHealthCreateByHealthVisitor.Location = new System.Drawing.Point(80, 144);
            this.LabelHealthCreateByHealthVisitor.Name = "LabelHealthCreateByHealthVisitor";
            this.LabelHealthCreateByHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.LabelHealthCreateByHealthVisitor.TabIndex = 28;
            // 
            // panel38
            // 
            this.panel38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel38.BackColor2 = System.Drawing.Color.White;
            this.panel38.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel38.Controls.Add(this.labelCV2SightEntryDate);
            this.panel38.Location = new System.Drawing.Point(248, 16);
            this.panel38.Name = "panel38";
            this.panel38.Size = new System.Drawing.Size(72, 32);
            this.panel38.TabIndex = 4;
            // 
            // labelCV2SightEntryDate
            // 
            this.labelCV2SightEntryDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCV2SightEntryDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCV2SightEntryDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCV2SightEntryDate.Location = new System.Drawing.Point(10, 8);
            this.labelCV2SightEntryDate.Name = "labelCV2SightEntryDate";
            this.labelCV2SightEntryDate.Size = new System.Drawing.Size(32, 16);
            this.labelCV2SightEntryDate.TabIndex = 0;
            this.labelCV2SightEntryDate.Text = "Dato";
            this.labelCV2SightEntryDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel33
            // 
            this.panel33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel33.BackColor2 = System.Drawing.Color.White;
            this.panel33.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel33.Controls.Add(this.labelCV2ExaminationResult);
            this.panel33.Location = new System.Drawing.Point(320, 16);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(120, 32);
            this.panel33.TabIndex = 5;
            // 
            // labelCV2ExaminationResult
            // 
            this.labelCV2ExaminationResult.BackColor = System.Drawing.Color.Transparent;
            this.labelCV2ExaminationResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCV2ExaminationResult.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCV2ExaminationResult.Location = new System.Drawing.Point(8, 5);
            this.labelCV2ExaminationResult.Name = "labelCV2ExaminationResult";
            this.labelCV2ExaminationResult.Size = new System.Drawing.Size(104, 24);
            this.labelCV2ExaminationResult.TabIndex = 0;
            this.labelCV2ExaminationResult.Text = "Resultat af undersøgelse";
            this.labelCV2ExaminationResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel35
            // 
            this.panel35.BackColor = System.Drawing.Color.White;
            this.panel35.BackColor2 = System.Drawing.Color.White;
            this.panel35.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel35.Controls.Add(this.checkBoxCV2ExaminationResultUncertain);
            this.panel35.Controls.Add(this.checkBoxCV2ExaminationResultNormal);
            this.panel35.Location = new System.Drawing.Point(320, 48);
            this.panel35.Name = "panel35";
            this.panel35.Size = new System.Drawing.Size(120, 32);
            this.panel35.TabIndex = 11;
            // 
            // checkBoxCV2ExaminationResultUncertain
            // 
            this.checkBoxCV2ExaminationResultUncertain.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCV2ExaminationResultUncertain.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCV2ExaminationResultUncertain.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCV2ExaminationResultUncertain.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxCV2ExaminationResultUncertain.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCV2ExaminationResultUncertain.Location = new System.Drawing.Point(64, 8);
            this.checkBoxCV2ExaminationResultUncertain.Name = "checkBoxCV2ExaminationResultUncertain";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCV2ExaminationResultUncertain, true);
            this.checkBoxCV2ExaminationResultUncertain.Size = new System.Drawing.Size(62, 16);
            this.checkBoxCV2ExaminationResultUncertain.TabIndex = 1;
            this.checkBoxCV2ExaminationResultUncertain.Text = "Usikker";
            this.checkBoxCV2ExaminationResultUncertain.UseVisualStyleBackColor = false;
            this.checkBoxCV2ExaminationResultUncertain.Value = choices.undetermined;
            this.checkBoxCV2ExaminationResultUncertain.CheckedChanged += new System.EventHandler(this.checkBoxCV2ExaminationResult_CheckedChanged);
            // 
            // checkBoxCV2ExaminationResultNormal
            // 
            this.checkBoxCV2ExaminationResultNormal.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCV2ExaminationResultNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCV2ExaminationResultNormal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCV2ExaminationResultNormal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxCV2ExaminationResultNormal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCV2ExaminationResultNormal.Location = new System.Drawing.Point(8, 8);
            this.checkBoxCV2ExaminationResultNormal.Name = "checkBoxCV2ExaminationResultNormal";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCV2ExaminationResultNormal, true);
            this.checkBoxCV2ExaminationResultNormal.Size = new System.Drawing.Size(56, 16);
            this.checkBoxCV2ExaminationResultNormal.TabIndex = 0;
            this.checkBoxCV2ExaminationResultNormal.Text = "Normal";
            this.checkBoxCV2ExaminationResultNormal.UseVisualStyleBackColor = false;
            this.checkBoxCV2ExaminationResultNormal.Value = choices.undetermined;
            this.checkBoxCV2ExaminationResultNormal.CheckedChanged += new System.EventHandler(this.checkBoxCV2ExaminationResult_CheckedChanged);
            // 
            // panel34
            // 
            this.panel34.BackColor = System.Drawing.Color.White;
            this.panel34.BackColor2 = System.Drawing.Color.White;
            this.panel34.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel34.Controls.Add(this.simpleDateTimePickerCV2Date);
            this.panel34.Location = new System.Drawing.Point(248, 48);
            this.panel34.Name = "panel34";
            this.panel34.Size = new System.Drawing.Size(72, 32);
            this.panel34.TabIndex = 10;
            // 
            // simpleDateTimePickerCV2Date
            // 
            this.simpleDateTimePickerCV2Date.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerCV2Date.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerCV2Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerCV2Date.DateTime = new System.DateTime(2014, 8, 11, 0, 0, 0, 0);
            this.simpleDateTimePickerCV2Date.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerCV2Date.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerCV2Date.FourDigitYear = false;
            this.simpleDateTimePickerCV2Date.Location = new System.Drawing.Point(8, 8);
            this.simpleDateTimePickerCV2Date.Name = "simpleDateTimePickerCV2Date";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerCV2Date, true);
            this.simpleDateTimePickerCV2Date.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerCV2Date.TabIndex = 0;
            this.simpleDateTimePickerCV2Date.Value = new System.DateTime(2014, 8, 11, 0, 0, 0, 0);
            // 
            // panel36
            // 
            this.panel36.BackColor = System.Drawing.Color.White;
            this.panel36.BackColor2 = System.Drawing.Color.White;
            this.panel36.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel36.Controls.Add(this.textBoxCV2ClassName);
            this.panel36.Location = new System.Drawing.Point(216, 48);
            this.panel36.Name = "panel36";
            this.panel36.Size = new System.Drawing.Size(32, 32);
            this.panel36.TabIndex = 9;
            // 
            // textBoxCV2ClassName
            // 
            this.textBoxCV2ClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCV2ClassName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxCV2ClassName.Location = new System.Drawing.Point(8, 8);
            this.textBoxCV2ClassName.MaxLength = 3;
            this.textBoxCV2ClassName.Name = "textBoxCV2ClassName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxCV2ClassName, true);
            this.textBoxCV2ClassName.Size = new System.Drawing.Size(16, 19);
            this.textBoxCV2ClassName.TabIndex = 0;
            // 
            // panel37
            // 
            this.panel37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel37.BackColor2 = System.Drawing.Color.White;
            this.panel37.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel37.Controls.Add(this.labelCV2ClassName);
            this.panel37.Location = new System.Drawing.Point(216, 16);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(32, 32);
            this.panel37.TabIndex = 3;
            // 
            // labelCV2ClassName
            // 
            this.labelCV2ClassName.BackColor = System.Drawing.Color.Transparent;
            this.labelCV2ClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCV2ClassName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCV2ClassName.Location = new System.Drawing.Point(5, 8);
            this.labelCV2ClassName.Name = "labelCV2ClassName";
            this.labelCV2ClassName.Size = new System.Drawing.Size(24, 16);
            this.labelCV2ClassName.TabIndex = 0;
            this.labelCV2ClassName.Text = "Kl.";
            this.labelCV2ClassName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelLastChangedByValue
            // 
            this.labelLastChangedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelLastChangedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLastChangedByValue.ForeColor = System.Drawing.Color.Black;
            this.labelLastChangedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLastChangedByValue.Location = new System.Drawing.Point(104, 112);
            this.labelLastChangedByValue.Name = "labelLastChangedByValue";
            this.labelLastChangedByValue.Size = new System.Drawing.Size(64, 16);
            this.labelLastChangedByValue.TabIndex = 17;
            this.labelLastChangedByValue.Text = "YYY";
            // 
            // labelLastChangedDateValue
            // 
            this.labelLastChangedDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelLastChangedDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLastChangedDateValue.ForeColor = System.Drawing.Color.Black;
            this.labelLastChangedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLastChangedDateValue.Location = new System.Drawing.Point(280, 112);
            this.labelLastChangedDateValue.Name = "labelLastChangedDateValue";
            this.labelLastChangedDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelLastChangedDateValue.TabIndex = 19;
            this.labelLastChangedDateValue.Text = "DD-MM-YYYY";
            // 
            // labelSightComments
            // 
            this.labelSightComments.BackColor = System.Drawing.Color.Transparent;
            this.labelSightComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSightComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSightComments.Location = new System.Drawing.Point(8, 6);
            this.labelSightComments.Name = "labelSightComments";
            this.labelSightComments.Size = new System.Drawing.Size(56, 24);
            this.labelSightComments.TabIndex = 0;
            this.labelSightComments.Text = "Bemærk-ninger";
            this.labelSightComments.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // textBox1
            // 
            this.textBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBox1.Location = new System.Drawing.Point(0, 0);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(100, 19);
            this.textBox1.TabIndex = 0;
            // 
            // checkBox3
            // 
            this.checkBox3.BackColor = System.Drawing.Color.Transparent;
            this.checkBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox3.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBox3.Location = new System.Drawing.Point(0, 0);
            this.checkBox3.Name = "checkBox3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox3, true);
            this.checkBox3.Size = new System.Drawing.Size(104, 24);
            this.checkBox3.TabIndex = 0;
            this.checkBox3.UseVisualStyleBackColor = false;
            this.checkBox3.Value = choices.undetermined;
            // 
            // checkBox4
            // 
            this.checkBox4.BackColor = System.Drawing.Color.Transparent;
            this.checkBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox4.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBox4.Location = new System.Drawing.Point(0, 0);
            this.checkBox4.Name = "checkBox4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox4, true);
            this.checkBox4.Size = new System.Drawing.Size(104, 24);
            this.checkBox4.TabIndex = 0;
            this.checkBox4.UseVisualStyleBackColor = false;
            this.checkBox4.Value = choices.undetermined;
            // 
            // checkBox5
            // 
            this.checkBox5.BackColor = System.Drawing.Color.Transparent;
            this.checkBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox5.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBox5.Location = new System.Drawing.Point(0, 0);
            this.checkBox5.Name = "checkBox5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox5, true);
            this.checkBox5.Size = new System.Drawing.Size(104, 24);
            this.checkBox5.TabIndex = 0;
            this.checkBox5.UseVisualStyleBackColor = false;
            this.checkBox5.Value = choices.undetermined;
            // 
            // checkBox2
            // 
            this.checkBox2.BackColor = System.Drawing.Color.Transparent;
            this.checkBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox2.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBox2.Location = new System.Drawing.Point(0, 0);
            this.checkBox2.Name = "checkBox2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox2, true);
            this.checkBox2.Size = new System.Drawing.Size(104, 24);
            this.checkBox2.TabIndex = 0;
            this.checkBox2.UseVisualStyleBackColor = false;
            this.checkBox2.Value = choices.undetermined;
            // 
            // checkBox1
            // 
            this.checkBox1.BackColor = System.Drawing.Color.Transparent;
            this.checkBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox1.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBox1.Location = new System.Drawing.Point(0, 0);
            this.checkBox1.Name = "checkBox1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox1, true);
            this.checkBox1.Size = new System.Drawing.Size(104, 24);
            this.checkBox1.TabIndex = 0;
            this.checkBox1.UseVisualStyleBackColor = false;
            this.checkBox1.Value = choices.undetermined;
            // 
            // checkBoxPregnancyIA
            // 
            this.checkBoxPregnancyIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPregnancyIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPregnancyIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPregnancyIA.ForeColor = System.Drawing.SystemColors.ControlText;
            this.checkBoxPregnancyIA.Location = new System.Drawing.Point(0, 0);
            this.checkBoxPregnancyIA.Name = "checkBoxPregnancyIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPregnancyIA, true);
            this.checkBoxPregnancyIA.Size = new System.Drawing.Size(104, 24);
            this.checkBoxPregnancyIA.TabIndex = 0;
            this.checkBoxPregnancyIA.UseVisualStyleBackColor = false;
            this.checkBoxPregnancyIA.Value = choices.undetermined;
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // PreSchoolSightHearingControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.Controls.Add(this.labelCreatedByValue);
            this.Controls.Add(this.labelChangedByValue);
            this.Controls.Add(this.labelCreatedBy);
            this.Controls.Add(this.labelChangedBy);
            this.Controls.Add(this.labelChangeDateValue);
            this.Controls.Add(this.labelChangeDate);
            this.Controls.Add(this.labelCreateDate);
            this.Controls.Add(this.labelCreateDateValue);
            this.Controls.Add(this.buttonSaveSchema);
            this.Controls.Add(this.groupBoxPanelDetail);
            this.Controls.Add(this.buttonCancelSchemaEditing);
            this.Name = "PreSchoolSightHearingControl";
            this.Padding = new System.Windows.Forms.Padding(0, 16, 0, 0);
            this.Size = new System.Drawing.Size(862, 512);
            this.groupBoxPanelDetail.ResumeLayout(false);
            this.groupBoxSightComments.ResumeLayout(false);
            this.groupBoxSightComments.PerformLayout();
            this.groupBoxHearingComments.ResumeLayout(false);
            this.groupBoxHearingComments.PerformLayout();
            this.groupBoxSightEntries.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panelL2.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panelL1.ResumeLayout(false);
            this.groupBox3.ResumeLayout(false);
            this.panelR4.ResumeLayout(false);
            this.panel53.ResumeLayout(false);
            this.panel55.ResumeLayout(false);
            this.panelR3.ResumeLayout(false);
            this.panelR1.ResumeLayout(false);
            this.panel59.ResumeLayout(false);
            this.panelR2.ResumeLayout(false);
            this.panel61.ResumeLayout(false);
            this.panel62.ResumeLayout(false);
            this.panel63.ResumeLayout(false);
            this.panel64.ResumeLayout(false);
            this.panel65.ResumeLayout(false);
            this.panel66.ResumeLayout(false);
            this.groupBoxSightAnamnesis.ResumeLayout(false);
            this.groupBoxSightAnamnesis.PerformLayout();
            this.groupBoxHearingAnamnesis.ResumeLayout(false);
            this.groupBoxHearingAnamnesis.PerformLayout();
            this.groupBoxColourVision.ResumeLayout(false);
            this.panel32.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel29.ResumeLayout(false);
            this.panel29.PerformLayout();
            this.panel30.ResumeLayout(false);
            this.panel31.ResumeLayout(false);
            this.panel38.ResumeLayout(false);
            this.panel33.ResumeLayout(false);
            this.panel35.ResumeLayout(false);
            this.panel34.ResumeLayout(false);
            this.panel36.ResumeLayout(false);
            this.panel36.PerformLayout();
            this.panel37.ResumeLayout(false);
            this.ResumeLayout(false);

        }


    }
}
