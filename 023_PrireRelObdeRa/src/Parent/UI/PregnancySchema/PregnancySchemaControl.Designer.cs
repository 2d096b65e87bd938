using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaControl : UserControl
    {
		/// <summary>
		/// Builds the form; detail panel starts hidden until Opret is pressed elsewhere.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.panelPregnancySchema = new System.Windows.Forms.Panel();
            this.panelPregnancySchemaDetail = new System.Windows.Forms.Panel();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.DateTimePickerPersonalRelationPregnancyVisitDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.LabelPersonalRelationPregnancyCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreator = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPersonalRelationPregnancPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyVisitDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyVisit = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyCreationDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.panelPregSchemaMain = new System.Windows.Forms.Panel();
            this.panel30 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelPersonalRelationPregnancyBirthPlace = new PrireRel.ObdeRa.Controls.Label();
            this.panel31 = new PrireRel.ObdeRa.Controls.Panel();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic = new PrireRel.ObdeRa.Controls.CheckBox();
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected = new PrireRel.ObdeRa.Controls.ComboBox();
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.LabelPersonalRelationPregnancyBirthPlaceTerm = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyBirthPlaceExpected = new PrireRel.ObdeRa.Controls.Label();
            this.panel36 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregContactsLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyContacts = new PrireRel.ObdeRa.Controls.Label();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyContactsClass = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxPersonalRelationPregnancyContactsOthers = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxPersonalRelationPregnancyContactSpecialist = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyContactDoctor = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyContactsMidwife = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyContactsOthers = new PrireRel.ObdeRa.Controls.CheckBox();
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregFamilyLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyFamily = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyfamilyNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregExpecLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyExpectations = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPersonalRelationPregnancyExpectations = new PrireRel.ObdeRa.Controls.Label();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregMotherLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyMotherNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelpersonalRelationPregnangcyMother = new PrireRel.ObdeRa.Controls.Label();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyFamilyNetwork = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyFamilyChildCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyFamilyOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPersonalRelationPregnancyFamilyComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPersonalRelationPregnancyFamilyComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelPersonalrelationPregnancyExpectationsComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPersonalRelationPregnancyExpectationsComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxPersonalRelationPregnancyExpectationsForChild = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationExpectationsParentRole = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationExpectationsOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.TextBoxPersonalRelationPregnancyMotherComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelPersonalRelationPregnancyMotherComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyMotherOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyMotherSad = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyMotherlAnxious = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyMotherSleep = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyMotherFear = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel29 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyFamilyRefeered = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyExperienceRefeered = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyMotherRefeered = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel26 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyCurPregReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.CheckBoxPersonalRelationPregnancyCurPregExperience = new PrireRel.ObdeRa.Controls.CheckBox();
            this.CheckBoxPersonalRelationPregnancyCurPregComplication = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyCurPregOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPersonalRelationPregnancyCurPregComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPersonalRelationPregnancyCurPregComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregCurPregLabel = new PrireRel.ObdeRa.Controls.Label();
            this.LabelPersonalRelationPregnancyCurPreg = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyCurPregNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxPersonalRelationPregnancyPreBirComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelPersonalRelationPregnancyPreBirComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyPreBirOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPreBirComplications = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregPreBirth2Label = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.LabelPersonalRelationPregnancyPreBir2 = new PrireRel.ObdeRa.Controls.Label();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.CheckBoxPersonalRelationPregnancyPreBirNo = new PrireRel.ObdeRa.Controls.CheckBox();
            this.CheckBoxPersonalRelationPregnancyPreBirYes = new PrireRel.ObdeRa.Controls.CheckBox();
            this.CheckBoxPersonalRelationPregnancyPreBirNA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregPreBirthLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelPersonalRelationPregnancyPreBir = new PrireRel.ObdeRa.Controls.Label();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxPersonalRelationPregnancyPrePregComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelPersonalRelationPregnancyPrePregComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPregnancyPrePregOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPrePreg2Label = new PrireRel.ObdeRa.Controls.Label();
            this.LabelPersonalRelationPregnancyPrePreg2 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPersonalRelationPragnancyPrePregNoCom = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPersonalRelationPregnancyPrePregNo = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPrePregYes = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPersonalRelationPregnancyPrePregNA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPrePregLabel = new PrireRel.ObdeRa.Controls.Label();
            this.LabelPersonalRelationPrePreg = new PrireRel.ObdeRa.Controls.Label();
            this.panel35 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel34 = new PrireRel.ObdeRa.Controls.Panel();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxPersonalRelationPregnancyConclusion = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonPersonalRelationPregnancySave = new PrireRel.ObdeRa.Controls.Button();
            this.labelPersonalRelationPregnancyConclusion = new PrireRel.ObdeRa.Controls.Label();
            this.pregnancyErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.buttonPersonalRelationPregnancyCreate = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelPregnancySchema.SuspendLayout();
            this.panelPregnancySchemaDetail.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.panelPregSchemaMain.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel31.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel29.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel26.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel34.SuspendLayout();
            this.panelBottom.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pregnancyErrorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // panelPregnancySchema
            // 
            this.panelPregnancySchema.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelPregnancySchema.Controls.Add(this.panelPregnancySchemaDetail);
            this.panelPregnancySchema.Controls.Add(this.panelBottom);
            this.panelPregnancySchema.Location = new System.Drawing.Point(0, 0);
            this.panelPregnancySchema.Name = "panelPregnancySchema";
            this.panelPregnancySchema.Size = new System.Drawing.Size(736, 696);
            this.panelPregnancySchema.TabIndex = 1;
            // 
            // panelPregnancySchemaDetail
            // 
            this.panelPregnancySchemaDetail.AutoScroll = true;
            this.panelPregnancySchemaDetail.Controls.Add(this.panelTop);
            this.panelPregnancySchemaDetail.Controls.Add(this.panelPregSchemaMain);
            this.panelPregnancySchemaDetail.Location = new System.Drawing.Point(0, 0);
            this.panelPregnancySchemaDetail.Name = "panelPregnancySchemaDetail";
            this.panelPregnancySchemaDetail.Size = new System.Drawing.Size(736, 648);
            this.panelPregnancySchemaDetail.TabIndex = 2;
            this.panelPregnancySchemaDetail.Visible = false;
            // 
            // panelTop
            // 
            this.panelTop.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.validatingPresentLabel);
            this.panelTop.Controls.Add(this.DateTimePickerPersonalRelationPregnancyVisitDate);
            this.panelTop.Controls.Add(this.LabelPersonalRelationPregnancyCreateDate);
            this.panelTop.Controls.Add(this.labelCreator);
            this.panelTop.Controls.Add(this.checkBoxPersonalRelationPregnancyOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxPersonalRelationPregnancyFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherPresent);
            this.panelTop.Controls.Add(this.labelPersonalRelationPregnancPresent);
            this.panelTop.Controls.Add(this.labelPersonalRelationPregnancyVisitDate);
            this.panelTop.Controls.Add(this.labelPersonalRelationPregnancyVisit);
            this.panelTop.Controls.Add(this.labelPersonalRelationPregnancyCreationDateValue);
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(744, 48);
            this.panelTop.TabIndex = 2;
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(62, 26);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPresentLabel.TabIndex = 17;
            this.validatingPresentLabel.Text = "A";
            this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // DateTimePickerPersonalRelationPregnancyVisitDate
            // 
            this.DateTimePickerPersonalRelationPregnancyVisitDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.DateTimePickerPersonalRelationPregnancyVisitDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.DateTimePickerPersonalRelationPregnancyVisitDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.DateTimePickerPersonalRelationPregnancyVisitDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Location = new System.Drawing.Point(496, 8);
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Name = "DateTimePickerPersonalRelationPregnancyVisitDate";
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Size = new System.Drawing.Size(120, 20);
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Blue;
            this.DateTimePickerPersonalRelationPregnancyVisitDate.TabIndex = 5;
            // 
            // LabelPersonalRelationPregnancyCreateDate
            // 
            this.LabelPersonalRelationPregnancyCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyCreateDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyCreateDate.Location = new System.Drawing.Point(248, 8);
            this.LabelPersonalRelationPregnancyCreateDate.Name = "LabelPersonalRelationPregnancyCreateDate";
            this.LabelPersonalRelationPregnancyCreateDate.Size = new System.Drawing.Size(88, 16);
            this.LabelPersonalRelationPregnancyCreateDate.TabIndex = 2;
            this.LabelPersonalRelationPregnancyCreateDate.Text = "Opretdato";
            // 
            // labelCreator
            // 
            this.labelCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreator.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreator.Location = new System.Drawing.Point(80, 3);
            this.labelCreator.Name = "labelCreator";
            this.labelCreator.Size = new System.Drawing.Size(160, 16);
            this.labelCreator.TabIndex = 1;
            this.labelCreator.Text = "Login-navn";
            // 
            // checkBoxPersonalRelationPregnancyOthersPresent
            // 
            this.checkBoxPersonalRelationPregnancyOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Location = new System.Drawing.Point(248, 24);
            this.checkBoxPersonalRelationPregnancyOthersPresent.Name = "checkBoxPersonalRelationPregnancyOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyOthersPresent, true);
            this.checkBoxPersonalRelationPregnancyOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxPersonalRelationPregnancyOthersPresent.TabIndex = 9;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Text = "Andre";
            this.checkBoxPersonalRelationPregnancyOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyFatherPresent
            // 
            this.checkBoxPersonalRelationPregnancyFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Location = new System.Drawing.Point(160, 24);
            this.checkBoxPersonalRelationPregnancyFatherPresent.Name = "checkBoxPersonalRelationPregnancyFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFatherPresent, true);
            this.checkBoxPersonalRelationPregnancyFatherPresent.Size = new System.Drawing.Size(88, 16);
            this.checkBoxPersonalRelationPregnancyFatherPresent.TabIndex = 8;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Text = "Far/partner";
            this.checkBoxPersonalRelationPregnancyFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyMotherPresent
            // 
            this.checkBoxPersonalRelationPregnancyMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Location = new System.Drawing.Point(104, 24);
            this.checkBoxPersonalRelationPregnancyMotherPresent.Name = "checkBoxPersonalRelationPregnancyMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherPresent, true);
            this.checkBoxPersonalRelationPregnancyMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxPersonalRelationPregnancyMotherPresent.TabIndex = 7;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Text = "Mor";
            this.checkBoxPersonalRelationPregnancyMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelPersonalRelationPregnancPresent
            // 
            this.labelPersonalRelationPregnancPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancPresent.Location = new System.Drawing.Point(8, 24);
            this.labelPersonalRelationPregnancPresent.Name = "labelPersonalRelationPregnancPresent";
            this.labelPersonalRelationPregnancPresent.Size = new System.Drawing.Size(88, 16);
            this.labelPersonalRelationPregnancPresent.TabIndex = 6;
            this.labelPersonalRelationPregnancPresent.Text = "Til stede";
            // 
            // labelPersonalRelationPregnancyVisitDate
            // 
            this.labelPersonalRelationPregnancyVisitDate.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyVisitDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyVisitDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyVisitDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyVisitDate.Location = new System.Drawing.Point(424, 8);
            this.labelPersonalRelationPregnancyVisitDate.Name = "labelPersonalRelationPregnancyVisitDate";
            this.labelPersonalRelationPregnancyVisitDate.Size = new System.Drawing.Size(72, 16);
            this.labelPersonalRelationPregnancyVisitDate.TabIndex = 4;
            this.labelPersonalRelationPregnancyVisitDate.Text = "Besøgsdato";
            // 
            // labelPersonalRelationPregnancyVisit
            // 
            this.labelPersonalRelationPregnancyVisit.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyVisit.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyVisit.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyVisit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyVisit.Location = new System.Drawing.Point(8, 3);
            this.labelPersonalRelationPregnancyVisit.Name = "labelPersonalRelationPregnancyVisit";
            this.labelPersonalRelationPregnancyVisit.Size = new System.Drawing.Size(64, 16);
            this.labelPersonalRelationPregnancyVisit.TabIndex = 0;
            this.labelPersonalRelationPregnancyVisit.Text = "Besøg af";
            // 
            // labelPersonalRelationPregnancyCreationDateValue
            // 
            this.labelPersonalRelationPregnancyCreationDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyCreationDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyCreationDateValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyCreationDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyCreationDateValue.Location = new System.Drawing.Point(336, 8);
            this.labelPersonalRelationPregnancyCreationDateValue.Name = "labelPersonalRelationPregnancyCreationDateValue";
            this.labelPersonalRelationPregnancyCreationDateValue.Size = new System.Drawing.Size(88, 16);
            this.labelPersonalRelationPregnancyCreationDateValue.TabIndex = 2;
            this.labelPersonalRelationPregnancyCreationDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // panelPregSchemaMain
            // 
            this.panelPregSchemaMain.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelPregSchemaMain.AutoScrollMargin = new System.Drawing.Size(16, 0);
            this.panelPregSchemaMain.Controls.Add(this.panel30);
            this.panelPregSchemaMain.Controls.Add(this.panel15);
            this.panelPregSchemaMain.Controls.Add(this.panel31);
            this.panelPregSchemaMain.Controls.Add(this.panel14);
            this.panelPregSchemaMain.Controls.Add(this.panel36);
            this.panelPregSchemaMain.Controls.Add(this.panel18);
            this.panelPregSchemaMain.Controls.Add(this.panel16);
            this.panelPregSchemaMain.Controls.Add(this.panel17);
            this.panelPregSchemaMain.Controls.Add(this.panel19);
            this.panelPregSchemaMain.Controls.Add(this.panel11);
            this.panelPregSchemaMain.Controls.Add(this.panel25);
            this.panelPregSchemaMain.Controls.Add(this.panel21);
            this.panelPregSchemaMain.Controls.Add(this.panel1);
            this.panelPregSchemaMain.Controls.Add(this.panel24);
            this.panelPregSchemaMain.Controls.Add(this.panel23);
            this.panelPregSchemaMain.Controls.Add(this.panel29);
            this.panelPregSchemaMain.Controls.Add(this.panel28);
            this.panelPregSchemaMain.Controls.Add(this.panel27);
            this.panelPregSchemaMain.Controls.Add(this.panel26);
            this.panelPregSchemaMain.Controls.Add(this.panel22);
            this.panelPregSchemaMain.Controls.Add(this.panel20);
            this.panelPregSchemaMain.Controls.Add(this.panel32);
            this.panelPregSchemaMain.Controls.Add(this.panel2);
            this.panelPregSchemaMain.Controls.Add(this.panel8);
            this.panelPregSchemaMain.Controls.Add(this.panel4);
            this.panelPregSchemaMain.Controls.Add(this.panel13);
            this.panelPregSchemaMain.Controls.Add(this.panel3);
            this.panelPregSchemaMain.Controls.Add(this.panel10);
            this.panelPregSchemaMain.Controls.Add(this.panel6);
            this.panelPregSchemaMain.Controls.Add(this.panel5);
            this.panelPregSchemaMain.Controls.Add(this.panel9);
            this.panelPregSchemaMain.Controls.Add(this.panel7);
            this.panelPregSchemaMain.Controls.Add(this.panel12);
            this.panelPregSchemaMain.Controls.Add(this.panel35);
            this.panelPregSchemaMain.Controls.Add(this.panel34);
            this.panelPregSchemaMain.Controls.Add(this.panel33);
            this.panelPregSchemaMain.Location = new System.Drawing.Point(0, 48);
            this.panelPregSchemaMain.Name = "panelPregSchemaMain";
            this.panelPregSchemaMain.Size = new System.Drawing.Size(736, 592);
            this.panelPregSchemaMain.TabIndex = 3;
            // 
            // panel30
            // 
            this.panel30.BackColor = System.Drawing.Color.White;
            this.panel30.BackColor2 = System.Drawing.Color.White;
            this.panel30.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel30.Location = new System.Drawing.Point(0, 200);
            this.panel30.Name = "panel30";
            this.panel30.Size = new System.Drawing.Size(152, 32);
            this.panel30.TabIndex = 15;
            // 
            // panel15
            // 
            this.panel15.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.labelPersonalRelationPregnancyBirthPlace);
            this.panel15.Location = new System.Drawing.Point(0, 232);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(152, 56);
            this.panel15.TabIndex = 18;
            // 
            // labelPersonalRelationPregnancyBirthPlace
            // 
            this.labelPersonalRelationPregnancyBirthPlace.AutoSize = true;
            this.labelPersonalRelationPregnancyBirthPlace.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyBirthPlace.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyBirthPlace.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyBirthPlace.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyBirthPlace.Location = new System.Drawing.Point(9, 32);
            this.labelPersonalRelationPregnancyBirthPlace.Name = "labelPersonalRelationPregnancyBirthPlace";
            this.labelPersonalRelationPregnancyBirthPlace.Size = new System.Drawing.Size(120, 12);
            this.labelPersonalRelationPregnancyBirthPlace.TabIndex = 1;
            this.labelPersonalRelationPregnancyBirthPlace.Text = "Fødsel og fødested  ";
            //
            // panel31
            // 
            this.panel31.BackColor = System.Drawing.Color.White;
            this.panel31.BackColor2 = System.Drawing.Color.White;
            this.panel31.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel31.Controls.Add(this.label3);
            this.panel31.Location = new System.Drawing.Point(152, 200);
            this.panel31.Name = "panel31";
            this.panel31.Size = new System.Drawing.Size(456, 32);
            this.panel31.TabIndex = 16;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(8, 16);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(440, 16);
            this.label3.TabIndex = 0;
            this.label3.Text = "A K T U E L   G R A V I D I T E T";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.checkBoxPersonalRelationPregnancyBirthPlaceHome);
            this.panel14.Controls.Add(this.checkBoxPersonalRelationPregnancyBirthPlaceClinic);
            this.panel14.Controls.Add(this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected);
            this.panel14.Controls.Add(this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate);
            this.panel14.Controls.Add(this.LabelPersonalRelationPregnancyBirthPlaceTerm);
            this.panel14.Controls.Add(this.labelPersonalRelationPregnancyBirthPlaceExpected);
            this.panel14.Location = new System.Drawing.Point(152, 232);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(456, 56);
            this.panel14.TabIndex = 19;
            // 
            // checkBoxPersonalRelationPregnancyBirthPlaceHome
            // 
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Location = new System.Drawing.Point(342, 30);
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Name = "checkBoxPersonalRelationPregnancyBirthPlaceHome";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyBirthPlaceHome, true);
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Size = new System.Drawing.Size(102, 16);
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.TabIndex = 5;
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Text = "Hjemmefødsel";
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyBirthPlaceClinic
            // 
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Location = new System.Drawing.Point(285, 26);
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Name = "checkBoxPersonalRelationPregnancyBirthPlaceClinic";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyBirthPlaceClinic, true);
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Size = new System.Drawing.Size(51, 24);
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.TabIndex = 4;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Text = "Klinik";
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // ComboBoxPersonalRelationPregnancyBirthPlaceExpected
            // 
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.ItemHeight = 12;
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.Location = new System.Drawing.Point(317, 5);
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.MaxDropDownItems = 25;
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.Name = "ComboBoxPersonalRelationPregnancyBirthPlaceExpected";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected, true);
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.Size = new System.Drawing.Size(121, 19);
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.TabIndex = 3;
            // 
            // DateTimePickerPersonalRelationPregnancyBirthPlaceDate
            // 
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.CalendarForeColor = System.Drawing.Color.LightGreen;
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.CalendarMonthBackground = System.Drawing.Color.White;
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.CalendarTitleBackColor = System.Drawing.Color.Green;
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.CalendarTitleForeColor = System.Drawing.Color.Black;
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Location = new System.Drawing.Point(55, 8);
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Name = "DateTimePickerPersonalRelationPregnancyBirthPlaceDate";
            this.guiWatcher1.SetNotifyOnChange(this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate, true);
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Size = new System.Drawing.Size(120, 20);
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Blue;
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.TabIndex = 1;
            // 
            // LabelPersonalRelationPregnancyBirthPlaceTerm
            // 
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.Location = new System.Drawing.Point(8, 8);
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.Name = "LabelPersonalRelationPregnancyBirthPlaceTerm";
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.Size = new System.Drawing.Size(44, 16);
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.TabIndex = 0;
            this.LabelPersonalRelationPregnancyBirthPlaceTerm.Text = "Termin";
            // 
            // labelPersonalRelationPregnancyBirthPlaceExpected
            // 
            this.labelPersonalRelationPregnancyBirthPlaceExpected.AutoSize = true;
            this.labelPersonalRelationPregnancyBirthPlaceExpected.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyBirthPlaceExpected.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyBirthPlaceExpected.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyBirthPlaceExpected.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyBirthPlaceExpected.Location = new System.Drawing.Point(189, 8);
            this.labelPersonalRelationPregnancyBirthPlaceExpected.Name = "labelPersonalRelationPregnancyBirthPlaceExpected";
            this.labelPersonalRelationPregnancyBirthPlaceExpected.Size = new System.Drawing.Size(103, 12);
            this.labelPersonalRelationPregnancyBirthPlaceExpected.TabIndex = 2;
            this.labelPersonalRelationPregnancyBirthPlaceExpected.Text = "Planlagt fødested";
            // 
            // panel36
            // 
            this.panel36.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel36.BackColor = System.Drawing.Color.White;
            this.panel36.BackColor2 = System.Drawing.Color.White;
            this.panel36.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel36.Location = new System.Drawing.Point(608, 200);
            this.panel36.Name = "panel36";
            this.panel36.Size = new System.Drawing.Size(128, 32);
            this.panel36.TabIndex = 17;
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Location = new System.Drawing.Point(608, 232);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(128, 56);
            this.panel18.TabIndex = 20;
            // 
            // panel16
            // 
            this.panel16.BackColor = System.Drawing.Color.White;
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.validatingPregContactsLabel);
            this.panel16.Controls.Add(this.labelPersonalRelationPregnancyContacts);
            this.panel16.Location = new System.Drawing.Point(0, 288);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(152, 48);
            this.panel16.TabIndex = 21;
            // 
            // validatingPregContactsLabel
            // 
            this.validatingPregContactsLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregContactsLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregContactsLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregContactsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregContactsLabel.Location = new System.Drawing.Point(118, 27);
            this.validatingPregContactsLabel.Name = "validatingPregContactsLabel";
            this.validatingPregContactsLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregContactsLabel.TabIndex = 18;
            this.validatingPregContactsLabel.Text = "A";
            this.validatingPregContactsLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelPersonalRelationPregnancyContacts
            // 
            this.labelPersonalRelationPregnancyContacts.AutoSize = true;
            this.labelPersonalRelationPregnancyContacts.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyContacts.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyContacts.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyContacts.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyContacts.Location = new System.Drawing.Point(8, 8);
            this.labelPersonalRelationPregnancyContacts.Name = "labelPersonalRelationPregnancyContacts";
            this.labelPersonalRelationPregnancyContacts.Size = new System.Drawing.Size(136, 12);
            this.labelPersonalRelationPregnancyContacts.TabIndex = 0;
            this.labelPersonalRelationPregnancyContacts.Text = "Kontakter i graviditeten";
            // 
            // panel17
            // 
            this.panel17.BackColor = System.Drawing.Color.White;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.checkBoxPersonalRelationPregnancyContactsClass);
            this.panel17.Controls.Add(this.textBoxPersonalRelationPregnancyContactsOthers);
            this.panel17.Controls.Add(this.checkBoxPersonalRelationPregnancyContactSpecialist);
            this.panel17.Controls.Add(this.checkBoxPersonalRelationPregnancyContactDoctor);
            this.panel17.Controls.Add(this.checkBoxPersonalRelationPregnancyContactsMidwife);
            this.panel17.Controls.Add(this.checkBoxPersonalRelationPregnancyContactsOthers);
            this.panel17.Controls.Add(this.CheckBoxPersonalRelationPregnancyContactsSocWorker);
            this.panel17.Location = new System.Drawing.Point(152, 288);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(456, 48);
            this.panel17.TabIndex = 22;
            // 
            // checkBoxPersonalRelationPregnancyContactsClass
            // 
            this.checkBoxPersonalRelationPregnancyContactsClass.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyContactsClass.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyContactsClass.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyContactsClass.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyContactsClass.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyContactsClass.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyContactsClass.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPersonalRelationPregnancyContactsClass.Name = "checkBoxPersonalRelationPregnancyContactsClass";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyContactsClass, true);
            this.checkBoxPersonalRelationPregnancyContactsClass.Size = new System.Drawing.Size(195, 16);
            this.checkBoxPersonalRelationPregnancyContactsClass.TabIndex = 4;
            this.checkBoxPersonalRelationPregnancyContactsClass.Text = "Deltaget i forældreforberedelse";
            this.checkBoxPersonalRelationPregnancyContactsClass.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyContactsClass.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxPersonalRelationPregnancyContactsOthers
            // 
            this.textBoxPersonalRelationPregnancyContactsOthers.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyContactsOthers.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyContactsOthers.Location = new System.Drawing.Point(280, 24);
            this.textBoxPersonalRelationPregnancyContactsOthers.Name = "textBoxPersonalRelationPregnancyContactsOthers";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyContactsOthers, true);
            this.textBoxPersonalRelationPregnancyContactsOthers.Size = new System.Drawing.Size(168, 19);
            this.textBoxPersonalRelationPregnancyContactsOthers.TabIndex = 6;
            // 
            // checkBoxPersonalRelationPregnancyContactSpecialist
            // 
            this.checkBoxPersonalRelationPregnancyContactSpecialist.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyContactSpecialist.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyContactSpecialist.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Location = new System.Drawing.Point(184, 8);
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Name = "checkBoxPersonalRelationPregnancyContactSpecialist";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyContactSpecialist, true);
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Size = new System.Drawing.Size(87, 16);
            this.checkBoxPersonalRelationPregnancyContactSpecialist.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Text = "Speciallæge";
            this.checkBoxPersonalRelationPregnancyContactSpecialist.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyContactDoctor
            // 
            this.checkBoxPersonalRelationPregnancyContactDoctor.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyContactDoctor.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyContactDoctor.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyContactDoctor.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyContactDoctor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Location = new System.Drawing.Point(97, 8);
            this.checkBoxPersonalRelationPregnancyContactDoctor.Name = "checkBoxPersonalRelationPregnancyContactDoctor";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyContactDoctor, true);
            this.checkBoxPersonalRelationPregnancyContactDoctor.Size = new System.Drawing.Size(79, 16);
            this.checkBoxPersonalRelationPregnancyContactDoctor.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Text = "Egen læge";
            this.checkBoxPersonalRelationPregnancyContactDoctor.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyContactsMidwife
            // 
            this.checkBoxPersonalRelationPregnancyContactsMidwife.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyContactsMidwife.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyContactsMidwife.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Name = "checkBoxPersonalRelationPregnancyContactsMidwife";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyContactsMidwife, true);
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Size = new System.Drawing.Size(87, 16);
            this.checkBoxPersonalRelationPregnancyContactsMidwife.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Text = "Jordemoder";
            this.checkBoxPersonalRelationPregnancyContactsMidwife.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyContactsOthers
            // 
            this.checkBoxPersonalRelationPregnancyContactsOthers.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyContactsOthers.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyContactsOthers.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyContactsOthers.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyContactsOthers.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Location = new System.Drawing.Point(184, 24);
            this.checkBoxPersonalRelationPregnancyContactsOthers.Name = "checkBoxPersonalRelationPregnancyContactsOthers";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyContactsOthers, true);
            this.checkBoxPersonalRelationPregnancyContactsOthers.Size = new System.Drawing.Size(92, 16);
            this.checkBoxPersonalRelationPregnancyContactsOthers.TabIndex = 5;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Text = "Andre, hvem";
            this.checkBoxPersonalRelationPregnancyContactsOthers.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxPersonalRelationPregnancyContactsSocWorker
            // 
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Location = new System.Drawing.Point(280, 8);
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Name = "CheckBoxPersonalRelationPregnancyContactsSocWorker";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyContactsSocWorker, true);
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Size = new System.Drawing.Size(104, 16);
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.TabIndex = 3;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Text = "Sagsbehandler";
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel19
            // 
            this.panel19.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel19.BackColor = System.Drawing.Color.White;
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Location = new System.Drawing.Point(608, 288);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(128, 48);
            this.panel19.TabIndex = 23;
            // 
            // panel11
            // 
            this.panel11.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panel11.BackColor = System.Drawing.Color.White;
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.validatingPregFamilyLabel);
            this.panel11.Controls.Add(this.labelPersonalRelationPregnancyFamily);
            this.panel11.Controls.Add(this.checkBoxPersonalRelationPregnancyfamilyNoComments);
            this.panel11.Location = new System.Drawing.Point(0, 504);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(152, 88);
            this.panel11.TabIndex = 34;
            // 
            // validatingPregFamilyLabel
            // 
            this.validatingPregFamilyLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregFamilyLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregFamilyLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregFamilyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregFamilyLabel.Location = new System.Drawing.Point(118, 8);
            this.validatingPregFamilyLabel.Name = "validatingPregFamilyLabel";
            this.validatingPregFamilyLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregFamilyLabel.TabIndex = 18;
            this.validatingPregFamilyLabel.Text = "A";
            this.validatingPregFamilyLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelPersonalRelationPregnancyFamily
            // 
            this.labelPersonalRelationPregnancyFamily.AutoSize = true;
            this.labelPersonalRelationPregnancyFamily.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyFamily.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyFamily.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyFamily.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyFamily.Location = new System.Drawing.Point(8, 8);
            this.labelPersonalRelationPregnancyFamily.Name = "labelPersonalRelationPregnancyFamily";
            this.labelPersonalRelationPregnancyFamily.Size = new System.Drawing.Size(84, 12);
            this.labelPersonalRelationPregnancyFamily.TabIndex = 0;
            this.labelPersonalRelationPregnancyFamily.Text = "Familieforhold";
            // 
            // checkBoxPersonalRelationPregnancyfamilyNoComments
            // 
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Name = "checkBoxPersonalRelationPregnancyfamilyNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyfamilyNoComments, true);
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Size = new System.Drawing.Size(139, 16);
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Text = "Ingen bemærkninger";
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.CheckedChanged += new System.EventHandler(this.checkBoxPersonalRelationPregnancyfamilyNoComments_CheckedChanged);
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.validatingPregExpecLabel);
            this.panel25.Controls.Add(this.checkBoxPersonalRelationPregnancyExpectations);
            this.panel25.Controls.Add(this.labelPersonalRelationPregnancyExpectations);
            this.panel25.Location = new System.Drawing.Point(0, 440);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(152, 64);
            this.panel25.TabIndex = 30;
            // 
            // validatingPregExpecLabel
            // 
            this.validatingPregExpecLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregExpecLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregExpecLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregExpecLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregExpecLabel.Location = new System.Drawing.Point(118, 8);
            this.validatingPregExpecLabel.Name = "validatingPregExpecLabel";
            this.validatingPregExpecLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregExpecLabel.TabIndex = 18;
            this.validatingPregExpecLabel.Text = "A";
            this.validatingPregExpecLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxPersonalRelationPregnancyExpectations
            // 
            this.checkBoxPersonalRelationPregnancyExpectations.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyExpectations.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyExpectations.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyExpectations.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyExpectations.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyExpectations.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyExpectations.Location = new System.Drawing.Point(8, 40);
            this.checkBoxPersonalRelationPregnancyExpectations.Name = "checkBoxPersonalRelationPregnancyExpectations";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyExpectations, true);
            this.checkBoxPersonalRelationPregnancyExpectations.Size = new System.Drawing.Size(139, 16);
            this.checkBoxPersonalRelationPregnancyExpectations.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyExpectations.Text = "Ingen bemærkninger";
            this.checkBoxPersonalRelationPregnancyExpectations.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyExpectations.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyExpectations.CheckedChanged += new System.EventHandler(this.checkBoxPersonalRelationPregnancyExpectations_CheckedChanged);
            // 
            // labelPersonalRelationPregnancyExpectations
            // 
            this.labelPersonalRelationPregnancyExpectations.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyExpectations.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyExpectations.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyExpectations.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyExpectations.Location = new System.Drawing.Point(8, 8);
            this.labelPersonalRelationPregnancyExpectations.Name = "labelPersonalRelationPregnancyExpectations";
            this.labelPersonalRelationPregnancyExpectations.Size = new System.Drawing.Size(96, 24);
            this.labelPersonalRelationPregnancyExpectations.TabIndex = 0;
            this.labelPersonalRelationPregnancyExpectations.Text = "Forventninger til forældrerollen";
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.validatingPregMotherLabel);
            this.panel21.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherNoComments);
            this.panel21.Controls.Add(this.labelpersonalRelationPregnangcyMother);
            this.panel21.Location = new System.Drawing.Point(0, 384);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(152, 56);
            this.panel21.TabIndex = 27;
            // 
            // validatingPregMotherLabel
            // 
            this.validatingPregMotherLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregMotherLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregMotherLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregMotherLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregMotherLabel.Location = new System.Drawing.Point(120, 10);
            this.validatingPregMotherLabel.Name = "validatingPregMotherLabel";
            this.validatingPregMotherLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregMotherLabel.TabIndex = 801;
            this.validatingPregMotherLabel.Text = "A";
            this.validatingPregMotherLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxPersonalRelationPregnancyMotherNoComments
            // 
            this.checkBoxPersonalRelationPregnancyMotherNoComments.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Location = new System.Drawing.Point(10, 22);
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Name = "checkBoxPersonalRelationPregnancyMotherNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherNoComments, true);
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Size = new System.Drawing.Size(139, 16);
            this.checkBoxPersonalRelationPregnancyMotherNoComments.TabIndex = 800;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Text = "Ingen bemærkninger";
            this.checkBoxPersonalRelationPregnancyMotherNoComments.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyMotherNoComments.CheckedChanged += new System.EventHandler(this.checkBoxPersonalRelationPregnancyMotherNoComments_CheckedChanged);
            // 
            // labelpersonalRelationPregnangcyMother
            // 
            this.labelpersonalRelationPregnangcyMother.AutoSize = true;
            this.labelpersonalRelationPregnangcyMother.BackColor = System.Drawing.Color.Transparent;
            this.labelpersonalRelationPregnangcyMother.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelpersonalRelationPregnangcyMother.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelpersonalRelationPregnangcyMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelpersonalRelationPregnangcyMother.Location = new System.Drawing.Point(8, 8);
            this.labelpersonalRelationPregnangcyMother.Name = "labelpersonalRelationPregnangcyMother";
            this.labelpersonalRelationPregnangcyMother.Size = new System.Drawing.Size(129, 12);
            this.labelpersonalRelationPregnangcyMother.TabIndex = 5;
            this.labelpersonalRelationPregnangcyMother.Text = "Mors psykiske tilstand";
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.BackColor2 = System.Drawing.Color.White;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances);
            this.panel1.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilyNetwork);
            this.panel1.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilyChildCare);
            this.panel1.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilyLostRelative);
            this.panel1.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilyOther);
            this.panel1.Controls.Add(this.labelPersonalRelationPregnancyFamilyComments);
            this.panel1.Controls.Add(this.textBoxPersonalRelationPregnancyFamilyComments);
            this.panel1.Location = new System.Drawing.Point(152, 504);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(456, 88);
            this.panel1.TabIndex = 35;
            // 
            // checkBoxPersonalRelationPregnancyFamilySpecialCircumstances
            // 
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Location = new System.Drawing.Point(203, 24);
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Name = "checkBoxPersonalRelationPregnancyFamilySpecialCircumstances";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances, true);
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Size = new System.Drawing.Size(115, 16);
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.TabIndex = 3;
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Text = "Særlige livsvilkår";
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyFamilyNetwork
            // 
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Location = new System.Drawing.Point(131, 24);
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Name = "checkBoxPersonalRelationPregnancyFamilyNetwork";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilyNetwork, true);
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Size = new System.Drawing.Size(66, 16);
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Text = "Netværk";
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyFamilyChildCare
            // 
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Name = "checkBoxPersonalRelationPregnancyFamilyChildCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilyChildCare, true);
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Size = new System.Drawing.Size(116, 16);
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Text = "Har anbragt barn";
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyFamilyLostRelative
            // 
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Name = "checkBoxPersonalRelationPregnancyFamilyLostRelative";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilyLostRelative, true);
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Size = new System.Drawing.Size(303, 16);
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Text = "Mistet nærtstående (forældre, søskende, kæreste)";
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyFamilyOther
            // 
            this.checkBoxPersonalRelationPregnancyFamilyOther.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyFamilyOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilyOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilyOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilyOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Location = new System.Drawing.Point(408, 24);
            this.checkBoxPersonalRelationPregnancyFamilyOther.Name = "checkBoxPersonalRelationPregnancyFamilyOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilyOther, true);
            this.checkBoxPersonalRelationPregnancyFamilyOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationPregnancyFamilyOther.TabIndex = 4;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Text = "Andet";
            this.checkBoxPersonalRelationPregnancyFamilyOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelPersonalRelationPregnancyFamilyComments
            // 
            this.labelPersonalRelationPregnancyFamilyComments.AutoSize = true;
            this.labelPersonalRelationPregnancyFamilyComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyFamilyComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyFamilyComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyFamilyComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyFamilyComments.Location = new System.Drawing.Point(8, 48);
            this.labelPersonalRelationPregnancyFamilyComments.Name = "labelPersonalRelationPregnancyFamilyComments";
            this.labelPersonalRelationPregnancyFamilyComments.Size = new System.Drawing.Size(86, 12);
            this.labelPersonalRelationPregnancyFamilyComments.TabIndex = 3;
            this.labelPersonalRelationPregnancyFamilyComments.Text = "Bemærkninger";
            // 
            // textBoxPersonalRelationPregnancyFamilyComments
            // 
            this.textBoxPersonalRelationPregnancyFamilyComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyFamilyComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyFamilyComments.Location = new System.Drawing.Point(104, 48);
            this.textBoxPersonalRelationPregnancyFamilyComments.MaxLength = 255;
            this.textBoxPersonalRelationPregnancyFamilyComments.Name = "textBoxPersonalRelationPregnancyFamilyComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyFamilyComments, true);
            this.textBoxPersonalRelationPregnancyFamilyComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPersonalRelationPregnancyFamilyComments.TabIndex = 5;
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel24.BackColor2 = System.Drawing.Color.White;
            this.panel24.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel24.Controls.Add(this.labelPersonalrelationPregnancyExpectationsComments);
            this.panel24.Controls.Add(this.textBoxPersonalRelationPregnancyExpectationsComments);
            this.panel24.Controls.Add(this.checkBoxPersonalRelationPregnancyExpectationsForChild);
            this.panel24.Controls.Add(this.checkBoxPersonalRelationPregnancyExpectationsChildhood);
            this.panel24.Controls.Add(this.checkBoxPersonalRelationExpectationsParentRole);
            this.panel24.Controls.Add(this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding);
            this.panel24.Controls.Add(this.checkBoxPersonalRelationExpectationsOther);
            this.panel24.Location = new System.Drawing.Point(152, 440);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(456, 64);
            this.panel24.TabIndex = 31;
            // 
            // labelPersonalrelationPregnancyExpectationsComments
            // 
            this.labelPersonalrelationPregnancyExpectationsComments.AutoSize = true;
            this.labelPersonalrelationPregnancyExpectationsComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalrelationPregnancyExpectationsComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalrelationPregnancyExpectationsComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalrelationPregnancyExpectationsComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalrelationPregnancyExpectationsComments.Location = new System.Drawing.Point(8, 40);
            this.labelPersonalrelationPregnancyExpectationsComments.Name = "labelPersonalrelationPregnancyExpectationsComments";
            this.labelPersonalrelationPregnancyExpectationsComments.Size = new System.Drawing.Size(86, 12);
            this.labelPersonalrelationPregnancyExpectationsComments.TabIndex = 5;
            this.labelPersonalrelationPregnancyExpectationsComments.Text = "Bemærkninger";
            // 
            // textBoxPersonalRelationPregnancyExpectationsComments
            // 
            this.textBoxPersonalRelationPregnancyExpectationsComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyExpectationsComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyExpectationsComments.Location = new System.Drawing.Point(104, 40);
            this.textBoxPersonalRelationPregnancyExpectationsComments.MaxLength = 255;
            this.textBoxPersonalRelationPregnancyExpectationsComments.Name = "textBoxPersonalRelationPregnancyExpectationsComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyExpectationsComments, true);
            this.textBoxPersonalRelationPregnancyExpectationsComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPersonalRelationPregnancyExpectationsComments.TabIndex = 6;
            // 
            // checkBoxPersonalRelationPregnancyExpectationsForChild
            // 
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Name = "checkBoxPersonalRelationPregnancyExpectationsForChild";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyExpectationsForChild, true);
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Size = new System.Drawing.Size(151, 16);
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Text = "Forventninger til barnet";
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyExpectationsChildhood
            // 
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Location = new System.Drawing.Point(216, 8);
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Name = "checkBoxPersonalRelationPregnancyExpectationsChildhood";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyExpectationsChildhood, true);
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Size = new System.Drawing.Size(140, 16);
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Text = "Forældrenes opvækst";
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationExpectationsParentRole
            // 
            this.checkBoxPersonalRelationExpectationsParentRole.AutoSize = true;
            this.checkBoxPersonalRelationExpectationsParentRole.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationExpectationsParentRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationExpectationsParentRole.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationExpectationsParentRole.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationExpectationsParentRole.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationExpectationsParentRole.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationExpectationsParentRole.Name = "checkBoxPersonalRelationExpectationsParentRole";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationExpectationsParentRole, true);
            this.checkBoxPersonalRelationExpectationsParentRole.Size = new System.Drawing.Size(206, 16);
            this.checkBoxPersonalRelationExpectationsParentRole.TabIndex = 0;
            this.checkBoxPersonalRelationExpectationsParentRole.Text = "Forventningerne til forældrerollen";
            this.checkBoxPersonalRelationExpectationsParentRole.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationExpectationsParentRole.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyExpectationsBreastfeeding
            // 
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Location = new System.Drawing.Point(216, 24);
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Name = "checkBoxPersonalRelationPregnancyExpectationsBreastfeeding";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding, true);
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Size = new System.Drawing.Size(63, 16);
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.TabIndex = 3;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Text = "Amning";
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationExpectationsOther
            // 
            this.checkBoxPersonalRelationExpectationsOther.AutoSize = true;
            this.checkBoxPersonalRelationExpectationsOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationExpectationsOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationExpectationsOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationExpectationsOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationExpectationsOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationExpectationsOther.Location = new System.Drawing.Point(408, 24);
            this.checkBoxPersonalRelationExpectationsOther.Name = "checkBoxPersonalRelationExpectationsOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationExpectationsOther, true);
            this.checkBoxPersonalRelationExpectationsOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationExpectationsOther.TabIndex = 4;
            this.checkBoxPersonalRelationExpectationsOther.Text = "Andet";
            this.checkBoxPersonalRelationExpectationsOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationExpectationsOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.White;
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.TextBoxPersonalRelationPregnancyMotherComments);
            this.panel23.Controls.Add(this.LabelPersonalRelationPregnancyMotherComments);
            this.panel23.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherOther);
            this.panel23.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherSad);
            this.panel23.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherlAnxious);
            this.panel23.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherSleep);
            this.panel23.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherFear);
            this.panel23.Location = new System.Drawing.Point(152, 384);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(456, 56);
            this.panel23.TabIndex = 28;
            // 
            // TextBoxPersonalRelationPregnancyMotherComments
            // 
            this.TextBoxPersonalRelationPregnancyMotherComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxPersonalRelationPregnancyMotherComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxPersonalRelationPregnancyMotherComments.Location = new System.Drawing.Point(104, 32);
            this.TextBoxPersonalRelationPregnancyMotherComments.MaxLength = 255;
            this.TextBoxPersonalRelationPregnancyMotherComments.Name = "TextBoxPersonalRelationPregnancyMotherComments";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxPersonalRelationPregnancyMotherComments, true);
            this.TextBoxPersonalRelationPregnancyMotherComments.Size = new System.Drawing.Size(344, 19);
            this.TextBoxPersonalRelationPregnancyMotherComments.TabIndex = 6;
            // 
            // LabelPersonalRelationPregnancyMotherComments
            // 
            this.LabelPersonalRelationPregnancyMotherComments.AutoSize = true;
            this.LabelPersonalRelationPregnancyMotherComments.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyMotherComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyMotherComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyMotherComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyMotherComments.Location = new System.Drawing.Point(8, 32);
            this.LabelPersonalRelationPregnancyMotherComments.Name = "LabelPersonalRelationPregnancyMotherComments";
            this.LabelPersonalRelationPregnancyMotherComments.Size = new System.Drawing.Size(86, 12);
            this.LabelPersonalRelationPregnancyMotherComments.TabIndex = 5;
            this.LabelPersonalRelationPregnancyMotherComments.Text = "Bemærkninger";
            // 
            // checkBoxPersonalRelationPregnancyMotherOther
            // 
            this.checkBoxPersonalRelationPregnancyMotherOther.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxPersonalRelationPregnancyMotherOther.Name = "checkBoxPersonalRelationPregnancyMotherOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherOther, true);
            this.checkBoxPersonalRelationPregnancyMotherOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationPregnancyMotherOther.TabIndex = 4;
            this.checkBoxPersonalRelationPregnancyMotherOther.Text = "Andet";
            this.checkBoxPersonalRelationPregnancyMotherOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyMotherSad
            // 
            this.checkBoxPersonalRelationPregnancyMotherSad.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherSad.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherSad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherSad.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherSad.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherSad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherSad.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyMotherSad.Name = "checkBoxPersonalRelationPregnancyMotherSad";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherSad, true);
            this.checkBoxPersonalRelationPregnancyMotherSad.Size = new System.Drawing.Size(105, 16);
            this.checkBoxPersonalRelationPregnancyMotherSad.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyMotherSad.Text = "Ked af det/trist";
            this.checkBoxPersonalRelationPregnancyMotherSad.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyMotherlAnxious
            // 
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Location = new System.Drawing.Point(116, 8);
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Name = "checkBoxPersonalRelationPregnancyMotherlAnxious";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherlAnxious, true);
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Size = new System.Drawing.Size(52, 16);
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Text = "Angst";
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyMotherSleep
            // 
            this.checkBoxPersonalRelationPregnancyMotherSleep.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherSleep.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherSleep.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherSleep.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Location = new System.Drawing.Point(177, 8);
            this.checkBoxPersonalRelationPregnancyMotherSleep.Name = "checkBoxPersonalRelationPregnancyMotherSleep";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherSleep, true);
            this.checkBoxPersonalRelationPregnancyMotherSleep.Size = new System.Drawing.Size(105, 16);
            this.checkBoxPersonalRelationPregnancyMotherSleep.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Text = "Søvnproblemer";
            this.checkBoxPersonalRelationPregnancyMotherSleep.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyMotherFear
            // 
            this.checkBoxPersonalRelationPregnancyMotherFear.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherFear.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherFear.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherFear.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherFear.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherFear.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherFear.Location = new System.Drawing.Point(288, 8);
            this.checkBoxPersonalRelationPregnancyMotherFear.Name = "checkBoxPersonalRelationPregnancyMotherFear";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherFear, true);
            this.checkBoxPersonalRelationPregnancyMotherFear.Size = new System.Drawing.Size(120, 16);
            this.checkBoxPersonalRelationPregnancyMotherFear.TabIndex = 3;
            this.checkBoxPersonalRelationPregnancyMotherFear.Text = "Bange for fødslen";
            this.checkBoxPersonalRelationPregnancyMotherFear.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherFear.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel29
            // 
            this.panel29.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel29.BackColor = System.Drawing.Color.White;
            this.panel29.BackColor2 = System.Drawing.Color.White;
            this.panel29.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel29.Controls.Add(this.checkBoxPersonalRelationPregnancyFamilyRefeered);
            this.panel29.Location = new System.Drawing.Point(608, 504);
            this.panel29.Name = "panel29";
            this.panel29.Size = new System.Drawing.Size(128, 88);
            this.panel29.TabIndex = 36;
            // 
            // checkBoxPersonalRelationPregnancyFamilyRefeered
            // 
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Location = new System.Drawing.Point(8, 16);
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Name = "checkBoxPersonalRelationPregnancyFamilyRefeered";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyFamilyRefeered, true);
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Size = new System.Drawing.Size(62, 16);
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Text = "Henvist";
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxPersonalRelationPregnancyExperienceRefeered);
            this.panel28.Location = new System.Drawing.Point(608, 440);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(128, 64);
            this.panel28.TabIndex = 32;
            // 
            // checkBoxPersonalRelationPregnancyExperienceRefeered
            // 
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Location = new System.Drawing.Point(8, 16);
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Name = "checkBoxPersonalRelationPregnancyExperienceRefeered";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyExperienceRefeered, true);
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Size = new System.Drawing.Size(62, 16);
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Text = "Henvist";
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxPersonalRelationPregnancyMotherRefeered);
            this.panel27.Location = new System.Drawing.Point(608, 384);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(128, 56);
            this.panel27.TabIndex = 29;
            // 
            // checkBoxPersonalRelationPregnancyMotherRefeered
            // 
            this.checkBoxPersonalRelationPregnancyMotherRefeered.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyMotherRefeered.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyMotherRefeered.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Location = new System.Drawing.Point(8, 16);
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Name = "checkBoxPersonalRelationPregnancyMotherRefeered";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyMotherRefeered, true);
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Size = new System.Drawing.Size(62, 16);
            this.checkBoxPersonalRelationPregnancyMotherRefeered.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Text = "Henvist";
            this.checkBoxPersonalRelationPregnancyMotherRefeered.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel26
            // 
            this.panel26.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel26.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel26.BackColor2 = System.Drawing.Color.White;
            this.panel26.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel26.Controls.Add(this.checkBoxPersonalRelationPregnancyCurPregReferred);
            this.panel26.Location = new System.Drawing.Point(608, 336);
            this.panel26.Name = "panel26";
            this.panel26.Size = new System.Drawing.Size(128, 48);
            this.panel26.TabIndex = 26;
            // 
            // checkBoxPersonalRelationPregnancyCurPregReferred
            // 
            this.checkBoxPersonalRelationPregnancyCurPregReferred.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyCurPregReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyCurPregReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Name = "checkBoxPersonalRelationPregnancyCurPregReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyCurPregReferred, true);
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxPersonalRelationPregnancyCurPregReferred.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Text = "Henvist";
            this.checkBoxPersonalRelationPregnancyCurPregReferred.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel22
            // 
            this.panel22.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.CheckBoxPersonalRelationPregnancyCurPregExperience);
            this.panel22.Controls.Add(this.CheckBoxPersonalRelationPregnancyCurPregComplication);
            this.panel22.Controls.Add(this.checkBoxPersonalRelationPregnancyCurPregOther);
            this.panel22.Controls.Add(this.labelPersonalRelationPregnancyCurPregComments);
            this.panel22.Controls.Add(this.textBoxPersonalRelationPregnancyCurPregComments);
            this.panel22.Location = new System.Drawing.Point(152, 336);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(456, 48);
            this.panel22.TabIndex = 25;
            // 
            // CheckBoxPersonalRelationPregnancyCurPregExperience
            // 
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Location = new System.Drawing.Point(104, 8);
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Name = "CheckBoxPersonalRelationPregnancyCurPregExperience";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyCurPregExperience, true);
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Size = new System.Drawing.Size(231, 16);
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.TabIndex = 1;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Text = "Forældrenes oplevelse af graviditeten";
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxPersonalRelationPregnancyCurPregComplication
            // 
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Location = new System.Drawing.Point(8, 8);
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Name = "CheckBoxPersonalRelationPregnancyCurPregComplication";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyCurPregComplication, true);
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Size = new System.Drawing.Size(105, 16);
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.TabIndex = 0;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Text = "Komplikationer";
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyCurPregOther
            // 
            this.checkBoxPersonalRelationPregnancyCurPregOther.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyCurPregOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyCurPregOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyCurPregOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyCurPregOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxPersonalRelationPregnancyCurPregOther.Name = "checkBoxPersonalRelationPregnancyCurPregOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyCurPregOther, true);
            this.checkBoxPersonalRelationPregnancyCurPregOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationPregnancyCurPregOther.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Text = "Andet";
            this.checkBoxPersonalRelationPregnancyCurPregOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelPersonalRelationPregnancyCurPregComments
            // 
            this.labelPersonalRelationPregnancyCurPregComments.AutoSize = true;
            this.labelPersonalRelationPregnancyCurPregComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyCurPregComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyCurPregComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyCurPregComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyCurPregComments.Location = new System.Drawing.Point(6, 25);
            this.labelPersonalRelationPregnancyCurPregComments.Name = "labelPersonalRelationPregnancyCurPregComments";
            this.labelPersonalRelationPregnancyCurPregComments.Size = new System.Drawing.Size(86, 12);
            this.labelPersonalRelationPregnancyCurPregComments.TabIndex = 3;
            this.labelPersonalRelationPregnancyCurPregComments.Text = "Bemærkninger";
            // 
            // textBoxPersonalRelationPregnancyCurPregComments
            // 
            this.textBoxPersonalRelationPregnancyCurPregComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyCurPregComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyCurPregComments.Location = new System.Drawing.Point(100, 25);
            this.textBoxPersonalRelationPregnancyCurPregComments.MaxLength = 255;
            this.textBoxPersonalRelationPregnancyCurPregComments.Name = "textBoxPersonalRelationPregnancyCurPregComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyCurPregComments, true);
            this.textBoxPersonalRelationPregnancyCurPregComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPersonalRelationPregnancyCurPregComments.TabIndex = 4;
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.validatingPregCurPregLabel);
            this.panel20.Controls.Add(this.LabelPersonalRelationPregnancyCurPreg);
            this.panel20.Controls.Add(this.checkBoxPersonalRelationPregnancyCurPregNoComments);
            this.panel20.Location = new System.Drawing.Point(0, 336);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(152, 48);
            this.panel20.TabIndex = 24;
            // 
            // validatingPregCurPregLabel
            // 
            this.validatingPregCurPregLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregCurPregLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregCurPregLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregCurPregLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregCurPregLabel.Location = new System.Drawing.Point(118, 10);
            this.validatingPregCurPregLabel.Name = "validatingPregCurPregLabel";
            this.validatingPregCurPregLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregCurPregLabel.TabIndex = 702;
            this.validatingPregCurPregLabel.Text = "A";
            this.validatingPregCurPregLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // LabelPersonalRelationPregnancyCurPreg
            // 
            this.LabelPersonalRelationPregnancyCurPreg.AutoSize = true;
            this.LabelPersonalRelationPregnancyCurPreg.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyCurPreg.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyCurPreg.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyCurPreg.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyCurPreg.Location = new System.Drawing.Point(8, 8);
            this.LabelPersonalRelationPregnancyCurPreg.Name = "LabelPersonalRelationPregnancyCurPreg";
            this.LabelPersonalRelationPregnancyCurPreg.Size = new System.Drawing.Size(58, 12);
            this.LabelPersonalRelationPregnancyCurPreg.TabIndex = 701;
            this.LabelPersonalRelationPregnancyCurPreg.Text = "Graviditet";
            // 
            // checkBoxPersonalRelationPregnancyCurPregNoComments
            // 
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Location = new System.Drawing.Point(10, 24);
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Name = "checkBoxPersonalRelationPregnancyCurPregNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyCurPregNoComments, true);
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Size = new System.Drawing.Size(139, 16);
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.TabIndex = 700;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Text = "Ingen bemærkninger";
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.CheckedChanged += new System.EventHandler(this.checkBoxPersonalRelationPregnancyCurPregNoComments_CheckedChanged);
            // 
            // panel32
            // 
            this.panel32.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel32.BackColor = System.Drawing.Color.White;
            this.panel32.BackColor2 = System.Drawing.Color.White;
            this.panel32.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel32.Location = new System.Drawing.Point(608, 152);
            this.panel32.Name = "panel32";
            this.panel32.Size = new System.Drawing.Size(128, 48);
            this.panel32.TabIndex = 14;
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.White;
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.textBoxPersonalRelationPregnancyPreBirComments);
            this.panel2.Controls.Add(this.labelPersonalRelationPregnancyPreBirComments);
            this.panel2.Controls.Add(this.checkBoxPersonalRelationPregnancyPreBirOther);
            this.panel2.Controls.Add(this.checkBoxPersonalRelationPregnancyPreBirComplications);
            this.panel2.Controls.Add(this.checkBoxPersonalRelationPregnancyPreBirHasLostChild);
            this.panel2.Location = new System.Drawing.Point(152, 152);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(456, 48);
            this.panel2.TabIndex = 13;
            // 
            // textBoxPersonalRelationPregnancyPreBirComments
            // 
            this.textBoxPersonalRelationPregnancyPreBirComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyPreBirComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyPreBirComments.Location = new System.Drawing.Point(104, 24);
            this.textBoxPersonalRelationPregnancyPreBirComments.MaxLength = 255;
            this.textBoxPersonalRelationPregnancyPreBirComments.Name = "textBoxPersonalRelationPregnancyPreBirComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyPreBirComments, true);
            this.textBoxPersonalRelationPregnancyPreBirComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPersonalRelationPregnancyPreBirComments.TabIndex = 4;
            // 
            // labelPersonalRelationPregnancyPreBirComments
            // 
            this.labelPersonalRelationPregnancyPreBirComments.AutoSize = true;
            this.labelPersonalRelationPregnancyPreBirComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyPreBirComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyPreBirComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyPreBirComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyPreBirComments.Location = new System.Drawing.Point(8, 26);
            this.labelPersonalRelationPregnancyPreBirComments.Name = "labelPersonalRelationPregnancyPreBirComments";
            this.labelPersonalRelationPregnancyPreBirComments.Size = new System.Drawing.Size(86, 12);
            this.labelPersonalRelationPregnancyPreBirComments.TabIndex = 3;
            this.labelPersonalRelationPregnancyPreBirComments.Text = "Bemærkninger";
            // 
            // checkBoxPersonalRelationPregnancyPreBirOther
            // 
            this.checkBoxPersonalRelationPregnancyPreBirOther.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPreBirOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPreBirOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPreBirOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPreBirOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxPersonalRelationPregnancyPreBirOther.Name = "checkBoxPersonalRelationPregnancyPreBirOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPreBirOther, true);
            this.checkBoxPersonalRelationPregnancyPreBirOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationPregnancyPreBirOther.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Text = "Andet";
            this.checkBoxPersonalRelationPregnancyPreBirOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyPreBirComplications
            // 
            this.checkBoxPersonalRelationPregnancyPreBirComplications.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPreBirComplications.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPreBirComplications.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Name = "checkBoxPersonalRelationPregnancyPreBirComplications";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPreBirComplications, true);
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Size = new System.Drawing.Size(105, 16);
            this.checkBoxPersonalRelationPregnancyPreBirComplications.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Text = "Komplikationer";
            this.checkBoxPersonalRelationPregnancyPreBirComplications.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyPreBirHasLostChild
            // 
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Location = new System.Drawing.Point(184, 7);
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Name = "checkBoxPersonalRelationPregnancyPreBirHasLostChild";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPreBirHasLostChild, true);
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Size = new System.Drawing.Size(108, 16);
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Text = "Har mistet barn";
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.White;
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.validatingPregPreBirth2Label);
            this.panel8.Controls.Add(this.CheckBoxPersonalRelationPregnancyPreBirNoComments);
            this.panel8.Controls.Add(this.LabelPersonalRelationPregnancyPreBir2);
            this.panel8.Location = new System.Drawing.Point(0, 152);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(152, 48);
            this.panel8.TabIndex = 12;
            // 
            // validatingPregPreBirth2Label
            // 
            this.validatingPregPreBirth2Label.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregPreBirth2Label.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregPreBirth2Label.ForeColor = System.Drawing.Color.Black;
            this.validatingPregPreBirth2Label.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregPreBirth2Label.Location = new System.Drawing.Point(118, 8);
            this.validatingPregPreBirth2Label.Name = "validatingPregPreBirth2Label";
            this.validatingPregPreBirth2Label.Size = new System.Drawing.Size(10, 10);
            this.validatingPregPreBirth2Label.TabIndex = 18;
            this.validatingPregPreBirth2Label.Text = "A";
            this.validatingPregPreBirth2Label.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // CheckBoxPersonalRelationPregnancyPreBirNoComments
            // 
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Location = new System.Drawing.Point(8, 24);
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Name = "CheckBoxPersonalRelationPregnancyPreBirNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyPreBirNoComments, true);
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Size = new System.Drawing.Size(139, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.TabIndex = 1;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Text = "Ingen bemærkninger";
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPreBirNoComments_CheckedChanged);
            // 
            // LabelPersonalRelationPregnancyPreBir2
            // 
            this.LabelPersonalRelationPregnancyPreBir2.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyPreBir2.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyPreBir2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyPreBir2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyPreBir2.Location = new System.Drawing.Point(8, 8);
            this.LabelPersonalRelationPregnancyPreBir2.Name = "LabelPersonalRelationPregnancyPreBir2";
            this.LabelPersonalRelationPregnancyPreBir2.Size = new System.Drawing.Size(88, 16);
            this.LabelPersonalRelationPregnancyPreBir2.TabIndex = 0;
            this.LabelPersonalRelationPregnancyPreBir2.Text = "Tidligere fødsler";
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel4.BackColor2 = System.Drawing.Color.White;
            this.panel4.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel4.Controls.Add(this.CheckBoxPersonalRelationPregnancyPreBirNo);
            this.panel4.Controls.Add(this.CheckBoxPersonalRelationPregnancyPreBirYes);
            this.panel4.Controls.Add(this.CheckBoxPersonalRelationPregnancyPreBirNA);
            this.panel4.Location = new System.Drawing.Point(152, 112);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(456, 40);
            this.panel4.TabIndex = 10;
            // 
            // CheckBoxPersonalRelationPregnancyPreBirNo
            // 
            this.CheckBoxPersonalRelationPregnancyPreBirNo.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyPreBirNo.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyPreBirNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Location = new System.Drawing.Point(72, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Name = "CheckBoxPersonalRelationPregnancyPreBirNo";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyPreBirNo, true);
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Size = new System.Drawing.Size(38, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirNo.TabIndex = 1;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Text = "Nej";
            this.CheckBoxPersonalRelationPregnancyPreBirNo.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged);
            // 
            // CheckBoxPersonalRelationPregnancyPreBirYes
            // 
            this.CheckBoxPersonalRelationPregnancyPreBirYes.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyPreBirYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyPreBirYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Location = new System.Drawing.Point(8, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Name = "CheckBoxPersonalRelationPregnancyPreBirYes";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyPreBirYes, true);
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Size = new System.Drawing.Size(33, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirYes.TabIndex = 0;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Text = "Ja";
            this.CheckBoxPersonalRelationPregnancyPreBirYes.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxPersonalRelationPregnancyPreBirYes.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged);
            // 
            // CheckBoxPersonalRelationPregnancyPreBirNA
            // 
            this.CheckBoxPersonalRelationPregnancyPreBirNA.AutoSize = true;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Font = new System.Drawing.Font("Verdana", 7F);
            this.CheckBoxPersonalRelationPregnancyPreBirNA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.CheckBoxPersonalRelationPregnancyPreBirNA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Location = new System.Drawing.Point(144, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Name = "CheckBoxPersonalRelationPregnancyPreBirNA";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxPersonalRelationPregnancyPreBirNA, true);
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Size = new System.Drawing.Size(84, 16);
            this.CheckBoxPersonalRelationPregnancyPreBirNA.TabIndex = 1;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Text = "Ikke oplyst";
            this.CheckBoxPersonalRelationPregnancyPreBirNA.UseVisualStyleBackColor = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged);
            // 
            // panel13
            // 
            this.panel13.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel13.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Location = new System.Drawing.Point(608, 112);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(128, 40);
            this.panel13.TabIndex = 11;
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.validatingPregPreBirthLabel);
            this.panel3.Controls.Add(this.labelPersonalRelationPregnancyPreBir);
            this.panel3.Location = new System.Drawing.Point(0, 112);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(152, 40);
            this.panel3.TabIndex = 9;
            // 
            // validatingPregPreBirthLabel
            // 
            this.validatingPregPreBirthLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregPreBirthLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregPreBirthLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregPreBirthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregPreBirthLabel.Location = new System.Drawing.Point(118, 8);
            this.validatingPregPreBirthLabel.Name = "validatingPregPreBirthLabel";
            this.validatingPregPreBirthLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPregPreBirthLabel.TabIndex = 18;
            this.validatingPregPreBirthLabel.Text = "A";
            this.validatingPregPreBirthLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelPersonalRelationPregnancyPreBir
            // 
            this.labelPersonalRelationPregnancyPreBir.AutoSize = true;
            this.labelPersonalRelationPregnancyPreBir.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyPreBir.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyPreBir.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyPreBir.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyPreBir.Location = new System.Drawing.Point(8, 8);
            this.labelPersonalRelationPregnancyPreBir.Name = "labelPersonalRelationPregnancyPreBir";
            this.labelPersonalRelationPregnancyPreBir.Size = new System.Drawing.Size(95, 12);
            this.labelPersonalRelationPregnancyPreBir.TabIndex = 0;
            this.labelPersonalRelationPregnancyPreBir.Text = "Tidligere fødsler";
            // 
            // panel10
            // 
            this.panel10.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Location = new System.Drawing.Point(608, 64);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(128, 48);
            this.panel10.TabIndex = 8;
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.textBoxPersonalRelationPregnancyPrePregComments);
            this.panel6.Controls.Add(this.labelPersonalRelationPregnancyPrePregComments);
            this.panel6.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregOther);
            this.panel6.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregMentalCom);
            this.panel6.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom);
            this.panel6.Location = new System.Drawing.Point(152, 64);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(456, 48);
            this.panel6.TabIndex = 7;
            // 
            // textBoxPersonalRelationPregnancyPrePregComments
            // 
            this.textBoxPersonalRelationPregnancyPrePregComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyPrePregComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyPrePregComments.Location = new System.Drawing.Point(104, 24);
            this.textBoxPersonalRelationPregnancyPrePregComments.MaxLength = 255;
            this.textBoxPersonalRelationPregnancyPrePregComments.Name = "textBoxPersonalRelationPregnancyPrePregComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPersonalRelationPregnancyPrePregComments, true);
            this.textBoxPersonalRelationPregnancyPrePregComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPersonalRelationPregnancyPrePregComments.TabIndex = 4;
            // 
            // labelPersonalRelationPregnancyPrePregComments
            // 
            this.labelPersonalRelationPregnancyPrePregComments.AutoSize = true;
            this.labelPersonalRelationPregnancyPrePregComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyPrePregComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyPrePregComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyPrePregComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyPrePregComments.Location = new System.Drawing.Point(8, 26);
            this.labelPersonalRelationPregnancyPrePregComments.Name = "labelPersonalRelationPregnancyPrePregComments";
            this.labelPersonalRelationPregnancyPrePregComments.Size = new System.Drawing.Size(86, 12);
            this.labelPersonalRelationPregnancyPrePregComments.TabIndex = 3;
            this.labelPersonalRelationPregnancyPrePregComments.Text = "Bemærkninger";
            // 
            // checkBoxPersonalRelationPregnancyPrePregOther
            // 
            this.checkBoxPersonalRelationPregnancyPrePregOther.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxPersonalRelationPregnancyPrePregOther.Name = "checkBoxPersonalRelationPregnancyPrePregOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregOther, true);
            this.checkBoxPersonalRelationPregnancyPrePregOther.Size = new System.Drawing.Size(53, 16);
            this.checkBoxPersonalRelationPregnancyPrePregOther.TabIndex = 2;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Text = "Andet";
            this.checkBoxPersonalRelationPregnancyPrePregOther.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyPrePregMentalCom
            // 
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Name = "checkBoxPersonalRelationPregnancyPrePregMentalCom";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregMentalCom, true);
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Size = new System.Drawing.Size(158, 16);
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Text = "Psykiske komplikationer";
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPersonalRelationPregnancyPrePregPhysicalCom
            // 
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Location = new System.Drawing.Point(184, 7);
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Name = "checkBoxPersonalRelationPregnancyPrePregPhysicalCom";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom, true);
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Size = new System.Drawing.Size(150, 16);
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Text = "Fysiske komplikationer";
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.White;
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.validatingPrePreg2Label);
            this.panel5.Controls.Add(this.LabelPersonalRelationPregnancyPrePreg2);
            this.panel5.Controls.Add(this.checkBoxPersonalRelationPragnancyPrePregNoCom);
            this.panel5.Location = new System.Drawing.Point(0, 64);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(152, 48);
            this.panel5.TabIndex = 6;
            // 
            // validatingPrePreg2Label
            // 
            this.validatingPrePreg2Label.BackColor = System.Drawing.Color.Transparent;
            this.validatingPrePreg2Label.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPrePreg2Label.ForeColor = System.Drawing.Color.Black;
            this.validatingPrePreg2Label.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPrePreg2Label.Location = new System.Drawing.Point(120, 8);
            this.validatingPrePreg2Label.Name = "validatingPrePreg2Label";
            this.validatingPrePreg2Label.Size = new System.Drawing.Size(10, 10);
            this.validatingPrePreg2Label.TabIndex = 18;
            this.validatingPrePreg2Label.Text = "A";
            this.validatingPrePreg2Label.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // LabelPersonalRelationPregnancyPrePreg2
            // 
            this.LabelPersonalRelationPregnancyPrePreg2.AutoSize = true;
            this.LabelPersonalRelationPregnancyPrePreg2.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPregnancyPrePreg2.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPregnancyPrePreg2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPregnancyPrePreg2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPregnancyPrePreg2.Location = new System.Drawing.Point(8, 8);
            this.LabelPersonalRelationPregnancyPrePreg2.Name = "LabelPersonalRelationPregnancyPrePreg2";
            this.LabelPersonalRelationPregnancyPrePreg2.Size = new System.Drawing.Size(128, 12);
            this.LabelPersonalRelationPregnancyPrePreg2.TabIndex = 0;
            this.LabelPersonalRelationPregnancyPrePreg2.Text = "Tidligere graviditeter  ";
            // 
            // checkBoxPersonalRelationPragnancyPrePregNoCom
            // 
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.AutoSize = true;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Location = new System.Drawing.Point(11, 24);
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Name = "checkBoxPersonalRelationPragnancyPrePregNoCom";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPragnancyPrePregNoCom, true);
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Size = new System.Drawing.Size(139, 16);
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.TabIndex = 1;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Text = "Ingen bemærkninger";
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.CheckedChanged += new System.EventHandler(this.checkBoxpersoanlRelationPragnancyPrePregNoCom_CheckedChanged);
            // 
            // panel9
            // 
            this.panel9.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Location = new System.Drawing.Point(608, 32);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(128, 32);
            this.panel9.TabIndex = 5;
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregNo);
            this.panel7.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregYes);
            this.panel7.Controls.Add(this.checkBoxPersonalRelationPregnancyPrePregNA);
            this.panel7.Location = new System.Drawing.Point(152, 32);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(456, 32);
            this.panel7.TabIndex = 4;
            // 
            // checkBoxPersonalRelationPregnancyPrePregNo
            // 
            this.checkBoxPersonalRelationPregnancyPrePregNo.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregNo.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregNo.Location = new System.Drawing.Point(72, 8);
            this.checkBoxPersonalRelationPregnancyPrePregNo.Name = "checkBoxPersonalRelationPregnancyPrePregNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregNo, true);
            this.checkBoxPersonalRelationPregnancyPrePregNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxPersonalRelationPregnancyPrePregNo.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyPrePregNo.Text = "Nej";
            this.checkBoxPersonalRelationPregnancyPrePregNo.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyPrePregNo.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged);
            // 
            // checkBoxPersonalRelationPregnancyPrePregYes
            // 
            this.checkBoxPersonalRelationPregnancyPrePregYes.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregYes.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPersonalRelationPregnancyPrePregYes.Name = "checkBoxPersonalRelationPregnancyPrePregYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregYes, true);
            this.checkBoxPersonalRelationPregnancyPrePregYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxPersonalRelationPregnancyPrePregYes.TabIndex = 0;
            this.checkBoxPersonalRelationPregnancyPrePregYes.Text = "Ja";
            this.checkBoxPersonalRelationPregnancyPrePregYes.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyPrePregYes.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged);
            // 
            // checkBoxPersonalRelationPregnancyPrePregNA
            // 
            this.checkBoxPersonalRelationPregnancyPrePregNA.AutoSize = true;
            this.checkBoxPersonalRelationPregnancyPrePregNA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPersonalRelationPregnancyPrePregNA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPersonalRelationPregnancyPrePregNA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPersonalRelationPregnancyPrePregNA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPersonalRelationPregnancyPrePregNA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPersonalRelationPregnancyPrePregNA.Location = new System.Drawing.Point(144, 8);
            this.checkBoxPersonalRelationPregnancyPrePregNA.Name = "checkBoxPersonalRelationPregnancyPrePregNA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPersonalRelationPregnancyPrePregNA, true);
            this.checkBoxPersonalRelationPregnancyPrePregNA.Size = new System.Drawing.Size(84, 16);
            this.checkBoxPersonalRelationPregnancyPrePregNA.TabIndex = 1;
            this.checkBoxPersonalRelationPregnancyPrePregNA.Text = "Ikke oplyst";
            this.checkBoxPersonalRelationPregnancyPrePregNA.UseVisualStyleBackColor = false;
            this.checkBoxPersonalRelationPregnancyPrePregNA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPersonalRelationPregnancyPrePregNA.CheckedChanged += new System.EventHandler(this.CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged);
            // 
            // panel12
            // 
            this.panel12.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.validatingPrePregLabel);
            this.panel12.Controls.Add(this.LabelPersonalRelationPrePreg);
            this.panel12.Location = new System.Drawing.Point(0, 32);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(152, 32);
            this.panel12.TabIndex = 3;
            // 
            // validatingPrePregLabel
            // 
            this.validatingPrePregLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPrePregLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPrePregLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPrePregLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPrePregLabel.Location = new System.Drawing.Point(120, 10);
            this.validatingPrePregLabel.Name = "validatingPrePregLabel";
            this.validatingPrePregLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingPrePregLabel.TabIndex = 18;
            this.validatingPrePregLabel.Text = "A";
            this.validatingPrePregLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // LabelPersonalRelationPrePreg
            // 
            this.LabelPersonalRelationPrePreg.AutoSize = true;
            this.LabelPersonalRelationPrePreg.BackColor = System.Drawing.Color.Transparent;
            this.LabelPersonalRelationPrePreg.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelPersonalRelationPrePreg.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.LabelPersonalRelationPrePreg.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelPersonalRelationPrePreg.Location = new System.Drawing.Point(8, 8);
            this.LabelPersonalRelationPrePreg.Name = "LabelPersonalRelationPrePreg";
            this.LabelPersonalRelationPrePreg.Size = new System.Drawing.Size(128, 12);
            this.LabelPersonalRelationPrePreg.TabIndex = 0;
            this.LabelPersonalRelationPrePreg.Text = "Tidligere graviditeter  ";
            // 
            // panel35
            // 
            this.panel35.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel35.BackColor = System.Drawing.Color.White;
            this.panel35.BackColor2 = System.Drawing.Color.White;
            this.panel35.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel35.Location = new System.Drawing.Point(608, 0);
            this.panel35.Name = "panel35";
            this.panel35.Size = new System.Drawing.Size(128, 32);
            this.panel35.TabIndex = 2;
            // 
            // panel34
            // 
            this.panel34.BackColor = System.Drawing.Color.White;
            this.panel34.BackColor2 = System.Drawing.Color.White;
            this.panel34.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel34.Controls.Add(this.label2);
            this.panel34.Location = new System.Drawing.Point(152, 0);
            this.panel34.Name = "panel34";
            this.panel34.Size = new System.Drawing.Size(456, 32);
            this.panel34.TabIndex = 1;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 16);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(440, 16);
            this.label2.TabIndex = 13;
            this.label2.Text = "T I D L I G E R E   G R A V I D I T E T E R / F Ø D S L E R";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel33
            // 
            this.panel33.BackColor = System.Drawing.Color.White;
            this.panel33.BackColor2 = System.Drawing.Color.White;
            this.panel33.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel33.Location = new System.Drawing.Point(0, 0);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(152, 32);
            this.panel33.TabIndex = 0;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.textBoxPersonalRelationPregnancyConclusion);
            this.panelBottom.Controls.Add(this.buttonPersonalRelationPregnancySave);
            this.panelBottom.Controls.Add(this.labelPersonalRelationPregnancyConclusion);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 648);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(736, 48);
            this.panelBottom.TabIndex = 100;
            // 
            // textBoxPersonalRelationPregnancyConclusion
            // 
            this.textBoxPersonalRelationPregnancyConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPersonalRelationPregnancyConclusion.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPersonalRelationPregnancyConclusion.Location = new System.Drawing.Point(312, 13);
            this.textBoxPersonalRelationPregnancyConclusion.Name = "textBoxPersonalRelationPregnancyConclusion";
            this.textBoxPersonalRelationPregnancyConclusion.Size = new System.Drawing.Size(72, 19);
            this.textBoxPersonalRelationPregnancyConclusion.TabIndex = 1000;
            // 
            // buttonPersonalRelationPregnancySave
            // 
            this.buttonPersonalRelationPregnancySave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonPersonalRelationPregnancySave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonPersonalRelationPregnancySave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPersonalRelationPregnancySave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPersonalRelationPregnancySave.Location = new System.Drawing.Point(632, 16);
            this.buttonPersonalRelationPregnancySave.Name = "buttonPersonalRelationPregnancySave";
            this.buttonPersonalRelationPregnancySave.Size = new System.Drawing.Size(88, 20);
            this.buttonPersonalRelationPregnancySave.TabIndex = 1100;
            this.buttonPersonalRelationPregnancySave.Text = "&Gem";
            this.buttonPersonalRelationPregnancySave.UseVisualStyleBackColor = false;
            this.buttonPersonalRelationPregnancySave.Click += new System.EventHandler(this.buttonPersonalRelationPregnancySave_Click);
            // 
            // labelPersonalRelationPregnancyConclusion
            // 
            this.labelPersonalRelationPregnancyConclusion.AutoSize = true;
            this.labelPersonalRelationPregnancyConclusion.BackColor = System.Drawing.Color.Transparent;
            this.labelPersonalRelationPregnancyConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPersonalRelationPregnancyConclusion.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelPersonalRelationPregnancyConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPersonalRelationPregnancyConclusion.Location = new System.Drawing.Point(8, 16);
            this.labelPersonalRelationPregnancyConclusion.Name = "labelPersonalRelationPregnancyConclusion";
            this.labelPersonalRelationPregnancyConclusion.Size = new System.Drawing.Size(308, 12);
            this.labelPersonalRelationPregnancyConclusion.TabIndex = 16;
            this.labelPersonalRelationPregnancyConclusion.Text = "Vejledning og konklusion - se kontinuationsnotat fra  ";
            // 
            // pregnancyErrorProvider
            // 
            this.pregnancyErrorProvider.ContainerControl = this;
            // 
            // buttonPersonalRelationPregnancyCreate
            // 
            this.buttonPersonalRelationPregnancyCreate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonPersonalRelationPregnancyCreate.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonPersonalRelationPregnancyCreate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPersonalRelationPregnancyCreate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPersonalRelationPregnancyCreate.Location = new System.Drawing.Point(8, 664);
            this.buttonPersonalRelationPregnancyCreate.Name = "buttonPersonalRelationPregnancyCreate";
            this.buttonPersonalRelationPregnancyCreate.Size = new System.Drawing.Size(120, 20);
            this.buttonPersonalRelationPregnancyCreate.TabIndex = 99;
            this.buttonPersonalRelationPregnancyCreate.Text = "&Opret";
            this.buttonPersonalRelationPregnancyCreate.UseVisualStyleBackColor = false;
            this.buttonPersonalRelationPregnancyCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // PregnancySchemaControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.Controls.Add(this.panelPregnancySchema);
            this.Controls.Add(this.buttonPersonalRelationPregnancyCreate);
            this.Name = "PregnancySchemaControl";
            this.Padding = new System.Windows.Forms.Padding(0, 16, 0, 0);
            this.Size = new System.Drawing.Size(880, 704);
            this.panelPregnancySchema.ResumeLayout(false);
            this.panelPregnancySchemaDetail.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.panelPregSchemaMain.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel15.PerformLayout();
            this.panel31.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel14.PerformLayout();
            this.panel16.ResumeLayout(false);
            this.panel16.PerformLayout();
            this.panel17.ResumeLayout(false);
            this.panel17.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.panel11.PerformLayout();
            this.panel25.ResumeLayout(false);
            this.panel25.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel21.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel24.ResumeLayout(false);
            this.panel24.PerformLayout();
            this.panel23.ResumeLayout(false);
            this.panel23.PerformLayout();
            this.panel29.ResumeLayout(false);
            this.panel29.PerformLayout();
            this.panel28.ResumeLayout(false);
            this.panel28.PerformLayout();
            this.panel27.ResumeLayout(false);
            this.panel27.PerformLayout();
            this.panel26.ResumeLayout(false);
            this.panel26.PerformLayout();
            this.panel22.ResumeLayout(false);
            this.panel22.PerformLayout();
            this.panel20.ResumeLayout(false);
            this.panel20.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel4.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel34.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.panelBottom.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pregnancyErrorProvider)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
