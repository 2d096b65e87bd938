namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolQuestion
{
	partial class PreSchoolQuestionControl
	{
		#region Windows.Forms initialisering
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
			this.labelValidateClass = new PrireRel.ObdeRa.Controls.Label();
			this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxChildAlone = new PrireRel.ObdeRa.Controls.CheckBox();
			this.simpleDateTimePickerVisitationDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.labelPreSchoolQuestionDocumentedBy = new PrireRel.ObdeRa.Controls.Label();
			this.labelPreSchoolQuestionCreateDate = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label3 = new PrireRel.ObdeRa.Controls.Label();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.label1 = new PrireRel.ObdeRa.Controls.Label();
			this.labelPreSchoolQuestionCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelPreSchoolQuestionDocumentedByValue = new PrireRel.ObdeRa.Controls.Label();
			this.TextBoxClassLevel = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelClassLevel = new PrireRel.ObdeRa.Controls.Label();
			this.panelMid = new System.Windows.Forms.Panel();
			this.panelEstablishingSchemaDetail = new System.Windows.Forms.Panel();
			this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxTurnToGrownUpsTrue = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxTurnToGrownUpsPartly = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxTurnToGrownUpsFalse = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelTurnToGrownUps = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxBulliedTrue = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxBulliedPartly = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxBulliedFalse = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelBullied = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxPopularTrue = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxPopularPartly = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxPopularFalse = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelPopular = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxAtLeastOneFriendTrue = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxAtLeastOneFriendPartly = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxAtLeastOneFriendFalse = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelAtLeastOneFriend = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxLonerTrue = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxLonerPartly = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxLonerFalse = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelLoner = new PrireRel.ObdeRa.Controls.Label();
			this.labelPartners = new PrireRel.Controls.Label();
			this.labelSurveyControl = new PrireRel.Controls.Label();
			this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingPartnerAfterLabel = new PrireRel.ObdeRa.Controls.Label();
			this.validatingPartnerBeforeLabel = new PrireRel.ObdeRa.Controls.Label();
			this.labelWhoPartnerContactAfter = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxWhoPartnerContactAfter = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxYesPartnerContactAfter = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxNoPartnerContactAfter = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label6 = new PrireRel.ObdeRa.Controls.Label();
			this.labelWhoPartnerContactPrior = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxWhoPartnerContactPrior = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxYesPartnerContactPrior = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxNoPartnerContactPrior = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelPregnancyComments = new PrireRel.ObdeRa.Controls.Label();
			this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxReferral = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxSurveyControlFamilyAllergies = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlGrowth = new PrireRel.ObdeRa.Controls.CheckBox();
			this.textBoxSurveyControlComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelSurveyControlComments = new PrireRel.ObdeRa.Controls.Label();
			this.label9 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxSurveyControlOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlIncontinence = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlHearing = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlSight = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlMedicine = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlAllergies = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlFamilyDiseases = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlSmokingInHome = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlAdmissions = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlContactProfessionalGroup = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlRecreationScheme = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlFamily = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlChildDevelopmentObservation = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlVaccination = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSurveyControlChildHandicaps = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxSurveyControlNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelSurvey = new PrireRel.ObdeRa.Controls.Label();
			this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxChildPotential = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelBoxChildPotential = new PrireRel.ObdeRa.Controls.Label();
			this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxPartnerInformationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelPartnerInformation = new PrireRel.ObdeRa.Controls.Label();
			this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxPartnerInformationLanguage = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxPartnerInformationMotorFunction = new PrireRel.ObdeRa.Controls.CheckBox();
			this.textBoxPartnerInformationComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelPartnerInformationComments = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxPartnerInformationOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxPartnerInformationInteraction = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxPartnerInformationSchoolReadiness = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
			this.labelLastChangedBy = new PrireRel.ObdeRa.Controls.Label();
			this.labelCreatedBy = new PrireRel.ObdeRa.Controls.Label();
			this.labelLastChangedDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelCreatedDate = new PrireRel.ObdeRa.Controls.Label();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.labelCreatedByValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelSchemaLastChangedByValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelCreatedDateValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelSchemaLastChangedDateValue = new PrireRel.ObdeRa.Controls.Label();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.preschoolQuestionErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.panelTop.SuspendLayout();
			this.panelMid.SuspendLayout();
			this.panelEstablishingSchemaDetail.SuspendLayout();
			this.panel2.SuspendLayout();
			this.panel7.SuspendLayout();
			this.panel19.SuspendLayout();
			this.panel4.SuspendLayout();
			this.panel1.SuspendLayout();
			this.panel15.SuspendLayout();
			this.panel3.SuspendLayout();
			this.panel6.SuspendLayout();
			this.panelBottom.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.preschoolQuestionErrorProvider)).BeginInit();
			this.SuspendLayout();
			// 
			// panelTop
			// 
			this.panelTop.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelTop.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelTop.Controls.Add(this.labelValidateClass);
			this.panelTop.Controls.Add(this.validatingPresentLabel);
			this.panelTop.Controls.Add(this.checkBoxChildAlone);
			this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDate);
			this.panelTop.Controls.Add(this.labelPreSchoolQuestionDocumentedBy);
			this.panelTop.Controls.Add(this.labelPreSchoolQuestionCreateDate);
			this.panelTop.Controls.Add(this.checkBoxOthersPresent);
			this.panelTop.Controls.Add(this.checkBoxFatherPresent);
			this.panelTop.Controls.Add(this.checkBoxMotherPresent);
			this.panelTop.Controls.Add(this.label3);
			this.panelTop.Controls.Add(this.label2);
			this.panelTop.Controls.Add(this.label1);
			this.panelTop.Controls.Add(this.labelPreSchoolQuestionCreateDateValue);
			this.panelTop.Controls.Add(this.labelPreSchoolQuestionDocumentedByValue);
			this.panelTop.Controls.Add(this.TextBoxClassLevel);
			this.panelTop.Controls.Add(this.labelClassLevel);
			this.panelTop.Location = new System.Drawing.Point(0, 0);
			this.panelTop.Name = "panelTop";
			this.panelTop.Size = new System.Drawing.Size(680, 56);
			this.panelTop.TabIndex = 0;
			// 
			// labelValidateClass
			// 
			this.labelValidateClass.BackColor = System.Drawing.Color.Transparent;
			this.labelValidateClass.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelValidateClass.ForeColor = System.Drawing.Color.Black;
			this.labelValidateClass.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelValidateClass.Location = new System.Drawing.Point(534, 32);
			this.labelValidateClass.Name = "labelValidateClass";
			this.labelValidateClass.Size = new System.Drawing.Size(10, 16);
			this.labelValidateClass.TabIndex = 19;
			this.labelValidateClass.Text = "A";
			// 
			// validatingPresentLabel
			// 
			this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingPresentLabel.Location = new System.Drawing.Point(179, 32);
			this.validatingPresentLabel.Name = "validatingPresentLabel";
			this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingPresentLabel.TabIndex = 18;
			this.validatingPresentLabel.Text = "A";
			this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxChildAlone
			// 
			this.checkBoxChildAlone.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxChildAlone.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxChildAlone.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxChildAlone.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxChildAlone.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxChildAlone.Location = new System.Drawing.Point(448, 32);
			this.checkBoxChildAlone.Name = "checkBoxChildAlone";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAlone, true);
			this.checkBoxChildAlone.Size = new System.Drawing.Size(72, 16);
			this.checkBoxChildAlone.TabIndex = 11;
			this.checkBoxChildAlone.Text = "Barn alene";
			this.checkBoxChildAlone.UseVisualStyleBackColor = false;
			this.checkBoxChildAlone.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxChildAlone.CheckedChanged += new System.EventHandler(this.checkBoxChildAlone_CheckedChanged);
			// 
			// simpleDateTimePickerVisitationDate
			// 
			this.simpleDateTimePickerVisitationDate.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.simpleDateTimePickerVisitationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.simpleDateTimePickerVisitationDate.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDate.Location = new System.Drawing.Point(120, 32);
			this.simpleDateTimePickerVisitationDate.Name = "simpleDateTimePickerVisitationDate";
			this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVisitationDate, true);
			this.simpleDateTimePickerVisitationDate.Size = new System.Drawing.Size(62, 18);
			this.simpleDateTimePickerVisitationDate.TabIndex = 6;
			this.simpleDateTimePickerVisitationDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// labelPreSchoolQuestionDocumentedBy
			// 
			this.labelPreSchoolQuestionDocumentedBy.BackColor = System.Drawing.Color.Transparent;
			this.labelPreSchoolQuestionDocumentedBy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPreSchoolQuestionDocumentedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPreSchoolQuestionDocumentedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPreSchoolQuestionDocumentedBy.Location = new System.Drawing.Point(384, 8);
			this.labelPreSchoolQuestionDocumentedBy.Name = "labelPreSchoolQuestionDocumentedBy";
			this.labelPreSchoolQuestionDocumentedBy.Size = new System.Drawing.Size(16, 16);
			this.labelPreSchoolQuestionDocumentedBy.TabIndex = 3;
			this.labelPreSchoolQuestionDocumentedBy.Text = "Af";
			// 
			// labelPreSchoolQuestionCreateDate
			// 
			this.labelPreSchoolQuestionCreateDate.BackColor = System.Drawing.Color.Transparent;
			this.labelPreSchoolQuestionCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPreSchoolQuestionCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPreSchoolQuestionCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPreSchoolQuestionCreateDate.Location = new System.Drawing.Point(240, 8);
			this.labelPreSchoolQuestionCreateDate.Name = "labelPreSchoolQuestionCreateDate";
			this.labelPreSchoolQuestionCreateDate.Size = new System.Drawing.Size(56, 16);
			this.labelPreSchoolQuestionCreateDate.TabIndex = 1;
			this.labelPreSchoolQuestionCreateDate.Text = "Opret dato";
			// 
			// checkBoxOthersPresent
			// 
			this.checkBoxOthersPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxOthersPresent.Location = new System.Drawing.Point(398, 32);
			this.checkBoxOthersPresent.Name = "checkBoxOthersPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxOthersPresent, true);
			this.checkBoxOthersPresent.Size = new System.Drawing.Size(56, 16);
			this.checkBoxOthersPresent.TabIndex = 10;
			this.checkBoxOthersPresent.Text = "Andre";
			this.checkBoxOthersPresent.UseVisualStyleBackColor = false;
			this.checkBoxOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxOthersPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
			// 
			// checkBoxFatherPresent
			// 
			this.checkBoxFatherPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxFatherPresent.Location = new System.Drawing.Point(312, 32);
			this.checkBoxFatherPresent.Name = "checkBoxFatherPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxFatherPresent, true);
			this.checkBoxFatherPresent.Size = new System.Drawing.Size(97, 16);
			this.checkBoxFatherPresent.TabIndex = 9;
			this.checkBoxFatherPresent.Text = "Far/partner";
			this.checkBoxFatherPresent.UseVisualStyleBackColor = false;
			this.checkBoxFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxFatherPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
			// 
			// checkBoxMotherPresent
			// 
			this.checkBoxMotherPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMotherPresent.Location = new System.Drawing.Point(272, 32);
			this.checkBoxMotherPresent.Name = "checkBoxMotherPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherPresent, true);
			this.checkBoxMotherPresent.Size = new System.Drawing.Size(48, 16);
			this.checkBoxMotherPresent.TabIndex = 8;
			this.checkBoxMotherPresent.Text = "Mor";
			this.checkBoxMotherPresent.UseVisualStyleBackColor = false;
			this.checkBoxMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxMotherPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.Font = new System.Drawing.Font("Verdana", 7F);
			this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label3.Location = new System.Drawing.Point(208, 32);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(64, 16);
			this.label3.TabIndex = 7;
			this.label3.Text = "Til stede";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label2.Location = new System.Drawing.Point(8, 32);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(104, 16);
			this.label2.TabIndex = 5;
			this.label2.Text = "Undersøgelsesdato";
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 7F);
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(8, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(216, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "Indskolingsark - Sundhedsplejersken";
			// 
			// labelPreSchoolQuestionCreateDateValue
			// 
			this.labelPreSchoolQuestionCreateDateValue.BackColor = System.Drawing.Color.Transparent;
			this.labelPreSchoolQuestionCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPreSchoolQuestionCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPreSchoolQuestionCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPreSchoolQuestionCreateDateValue.Location = new System.Drawing.Point(304, 8);
			this.labelPreSchoolQuestionCreateDateValue.Name = "labelPreSchoolQuestionCreateDateValue";
			this.labelPreSchoolQuestionCreateDateValue.Size = new System.Drawing.Size(88, 16);
			this.labelPreSchoolQuestionCreateDateValue.TabIndex = 2;
			this.labelPreSchoolQuestionCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
			// 
			// labelPreSchoolQuestionDocumentedByValue
			// 
			this.labelPreSchoolQuestionDocumentedByValue.BackColor = System.Drawing.Color.Transparent;
			this.labelPreSchoolQuestionDocumentedByValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPreSchoolQuestionDocumentedByValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPreSchoolQuestionDocumentedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPreSchoolQuestionDocumentedByValue.Location = new System.Drawing.Point(416, 8);
			this.labelPreSchoolQuestionDocumentedByValue.Name = "labelPreSchoolQuestionDocumentedByValue";
			this.labelPreSchoolQuestionDocumentedByValue.Size = new System.Drawing.Size(96, 16);
			this.labelPreSchoolQuestionDocumentedByValue.TabIndex = 4;
			this.labelPreSchoolQuestionDocumentedByValue.Text = "Login-navn";
			// 
			// TextBoxClassLevel
			// 
			this.TextBoxClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
			this.TextBoxClassLevel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.TextBoxClassLevel.Location = new System.Drawing.Point(624, 32);
			this.TextBoxClassLevel.Name = "TextBoxClassLevel";
			this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassLevel, true);
			this.TextBoxClassLevel.Size = new System.Drawing.Size(40, 19);
			this.TextBoxClassLevel.TabIndex = 13;
			// 
			// labelClassLevel
			// 
			this.labelClassLevel.BackColor = System.Drawing.Color.Transparent;
			this.labelClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelClassLevel.Location = new System.Drawing.Point(584, 32);
			this.labelClassLevel.Name = "labelClassLevel";
			this.labelClassLevel.Size = new System.Drawing.Size(40, 16);
			this.labelClassLevel.TabIndex = 12;
			this.labelClassLevel.Text = "Klasse";
			// 
			// panelMid
			// 
			this.panelMid.AutoScroll = true;
			this.panelMid.AutoScrollMinSize = new System.Drawing.Size(680, 488);
			this.panelMid.Controls.Add(this.panelEstablishingSchemaDetail);
			this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelMid.Location = new System.Drawing.Point(0, 0);
			this.panelMid.Name = "panelMid";
			this.panelMid.Size = new System.Drawing.Size(680, 488);
			this.panelMid.TabIndex = 1;
			// 
			// panelEstablishingSchemaDetail
			// 
			this.panelEstablishingSchemaDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel2);
			this.panelEstablishingSchemaDetail.Controls.Add(this.labelPartners);
			this.panelEstablishingSchemaDetail.Controls.Add(this.labelSurveyControl);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel7);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel19);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel4);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel1);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel15);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel3);
			this.panelEstablishingSchemaDetail.Controls.Add(this.panel6);
			this.panelEstablishingSchemaDetail.Location = new System.Drawing.Point(0, 0);
			this.panelEstablishingSchemaDetail.Name = "panelEstablishingSchemaDetail";
			this.panelEstablishingSchemaDetail.Size = new System.Drawing.Size(680, 568);
			this.panelEstablishingSchemaDetail.TabIndex = 0;
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.White;
			this.panel2.BackColor2 = System.Drawing.Color.White;
			this.panel2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel2.Controls.Add(this.checkBoxTurnToGrownUpsTrue);
			this.panel2.Controls.Add(this.checkBoxTurnToGrownUpsPartly);
			this.panel2.Controls.Add(this.checkBoxTurnToGrownUpsFalse);
			this.panel2.Controls.Add(this.labelTurnToGrownUps);
			this.panel2.Controls.Add(this.checkBoxBulliedTrue);
			this.panel2.Controls.Add(this.checkBoxBulliedPartly);
			this.panel2.Controls.Add(this.checkBoxBulliedFalse);
			this.panel2.Controls.Add(this.labelBullied);
			this.panel2.Controls.Add(this.checkBoxPopularTrue);
			this.panel2.Controls.Add(this.checkBoxPopularPartly);
			this.panel2.Controls.Add(this.checkBoxPopularFalse);
			this.panel2.Controls.Add(this.labelPopular);
			this.panel2.Controls.Add(this.checkBoxAtLeastOneFriendTrue);
			this.panel2.Controls.Add(this.checkBoxAtLeastOneFriendPartly);
			this.panel2.Controls.Add(this.checkBoxAtLeastOneFriendFalse);
			this.panel2.Controls.Add(this.labelAtLeastOneFriend);
			this.panel2.Controls.Add(this.checkBoxLonerTrue);
			this.panel2.Controls.Add(this.checkBoxLonerPartly);
			this.panel2.Controls.Add(this.checkBoxLonerFalse);
			this.panel2.Controls.Add(this.labelLoner);
			this.panel2.Location = new System.Drawing.Point(0, 344);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(608, 96);
			this.panel2.TabIndex = 7;
			// 
			// checkBoxTurnToGrownUpsTrue
			// 
			this.checkBoxTurnToGrownUpsTrue.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxTurnToGrownUpsTrue.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxTurnToGrownUpsTrue.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxTurnToGrownUpsTrue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxTurnToGrownUpsTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxTurnToGrownUpsTrue.Location = new System.Drawing.Point(504, 72);
			this.checkBoxTurnToGrownUpsTrue.Name = "checkBoxTurnToGrownUpsTrue";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxTurnToGrownUpsTrue, true);
			this.checkBoxTurnToGrownUpsTrue.Size = new System.Drawing.Size(88, 16);
			this.checkBoxTurnToGrownUpsTrue.TabIndex = 19;
			this.checkBoxTurnToGrownUpsTrue.Text = "Passer godt";
			this.checkBoxTurnToGrownUpsTrue.UseVisualStyleBackColor = false;
			this.checkBoxTurnToGrownUpsTrue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxTurnToGrownUpsTrue.CheckedChanged += new System.EventHandler(this.checkBoxTurnToGrownUps_CheckedChanged);
			// 
			// checkBoxTurnToGrownUpsPartly
			// 
			this.checkBoxTurnToGrownUpsPartly.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxTurnToGrownUpsPartly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxTurnToGrownUpsPartly.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxTurnToGrownUpsPartly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxTurnToGrownUpsPartly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxTurnToGrownUpsPartly.Location = new System.Drawing.Point(408, 72);
			this.checkBoxTurnToGrownUpsPartly.Name = "checkBoxTurnToGrownUpsPartly";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxTurnToGrownUpsPartly, true);
			this.checkBoxTurnToGrownUpsPartly.Size = new System.Drawing.Size(88, 16);
			this.checkBoxTurnToGrownUpsPartly.TabIndex = 18;
			this.checkBoxTurnToGrownUpsPartly.Text = "Passer delvist";
			this.checkBoxTurnToGrownUpsPartly.UseVisualStyleBackColor = false;
			this.checkBoxTurnToGrownUpsPartly.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxTurnToGrownUpsPartly.CheckedChanged += new System.EventHandler(this.checkBoxTurnToGrownUps_CheckedChanged);
			// 
			// checkBoxTurnToGrownUpsFalse
			// 
			this.checkBoxTurnToGrownUpsFalse.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxTurnToGrownUpsFalse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxTurnToGrownUpsFalse.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxTurnToGrownUpsFalse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxTurnToGrownUpsFalse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxTurnToGrownUpsFalse.Location = new System.Drawing.Point(312, 72);
			this.checkBoxTurnToGrownUpsFalse.Name = "checkBoxTurnToGrownUpsFalse";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxTurnToGrownUpsFalse, true);
			this.checkBoxTurnToGrownUpsFalse.Size = new System.Drawing.Size(88, 16);
			this.checkBoxTurnToGrownUpsFalse.TabIndex = 17;
			this.checkBoxTurnToGrownUpsFalse.Text = "Passer ikke";
			this.checkBoxTurnToGrownUpsFalse.UseVisualStyleBackColor = false;
			this.checkBoxTurnToGrownUpsFalse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxTurnToGrownUpsFalse.CheckedChanged += new System.EventHandler(this.checkBoxTurnToGrownUps_CheckedChanged);
			// 
			// labelTurnToGrownUps
			// 
			this.labelTurnToGrownUps.BackColor = System.Drawing.Color.Transparent;
			this.labelTurnToGrownUps.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTurnToGrownUps.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTurnToGrownUps.Location = new System.Drawing.Point(8, 72);
			this.labelTurnToGrownUps.Name = "labelTurnToGrownUps";
			this.labelTurnToGrownUps.Size = new System.Drawing.Size(288, 16);
			this.labelTurnToGrownUps.TabIndex = 16;
			this.labelTurnToGrownUps.Text = "Kommer bedre ud af det med voksne end med andre børn";
			// 
			// checkBoxBulliedTrue
			// 
			this.checkBoxBulliedTrue.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBulliedTrue.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBulliedTrue.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBulliedTrue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxBulliedTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBulliedTrue.Location = new System.Drawing.Point(504, 56);
			this.checkBoxBulliedTrue.Name = "checkBoxBulliedTrue";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxBulliedTrue, true);
			this.checkBoxBulliedTrue.Size = new System.Drawing.Size(88, 16);
			this.checkBoxBulliedTrue.TabIndex = 15;
			this.checkBoxBulliedTrue.Text = "Passer godt";
			this.checkBoxBulliedTrue.UseVisualStyleBackColor = false;
			this.checkBoxBulliedTrue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxBulliedTrue.CheckedChanged += new System.EventHandler(this.checkBoxBullied_CheckedChanged);
			// 
			// checkBoxBulliedPartly
			// 
			this.checkBoxBulliedPartly.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBulliedPartly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBulliedPartly.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBulliedPartly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxBulliedPartly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBulliedPartly.Location = new System.Drawing.Point(408, 56);
			this.checkBoxBulliedPartly.Name = "checkBoxBulliedPartly";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxBulliedPartly, true);
			this.checkBoxBulliedPartly.Size = new System.Drawing.Size(88, 16);
			this.checkBoxBulliedPartly.TabIndex = 14;
			this.checkBoxBulliedPartly.Text = "Passer delvist";
			this.checkBoxBulliedPartly.UseVisualStyleBackColor = false;
			this.checkBoxBulliedPartly.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxBulliedPartly.CheckedChanged += new System.EventHandler(this.checkBoxBullied_CheckedChanged);
			// 
			// checkBoxBulliedFalse
			// 
			this.checkBoxBulliedFalse.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBulliedFalse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBulliedFalse.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBulliedFalse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxBulliedFalse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBulliedFalse.Location = new System.Drawing.Point(312, 56);
			this.checkBoxBulliedFalse.Name = "checkBoxBulliedFalse";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxBulliedFalse, true);
			this.checkBoxBulliedFalse.Size = new System.Drawing.Size(88, 16);
			this.checkBoxBulliedFalse.TabIndex = 13;
			this.checkBoxBulliedFalse.Text = "Passer ikke";
			this.checkBoxBulliedFalse.UseVisualStyleBackColor = false;
			this.checkBoxBulliedFalse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxBulliedFalse.CheckedChanged += new System.EventHandler(this.checkBoxBullied_CheckedChanged);
			// 
			// labelBullied
			// 
			this.labelBullied.BackColor = System.Drawing.Color.Transparent;
			this.labelBullied.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelBullied.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelBullied.Location = new System.Drawing.Point(8, 56);
			this.labelBullied.Name = "labelBullied";
			this.labelBullied.Size = new System.Drawing.Size(232, 16);
			this.labelBullied.TabIndex = 12;
			this.labelBullied.Text = "Bliver mobbet eller drillet af andre børn";
			// 
			// checkBoxPopularTrue
			// 
			this.checkBoxPopularTrue.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPopularTrue.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPopularTrue.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPopularTrue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPopularTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPopularTrue.Location = new System.Drawing.Point(504, 40);
			this.checkBoxPopularTrue.Name = "checkBoxPopularTrue";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPopularTrue, true);
			this.checkBoxPopularTrue.Size = new System.Drawing.Size(88, 16);
			this.checkBoxPopularTrue.TabIndex = 11;
			this.checkBoxPopularTrue.Text = "Passer godt";
			this.checkBoxPopularTrue.UseVisualStyleBackColor = false;
			this.checkBoxPopularTrue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxPopularTrue.CheckedChanged += new System.EventHandler(this.checkBoxPopular_CheckedChanged);
			// 
			// checkBoxPopularPartly
			// 
			this.checkBoxPopularPartly.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPopularPartly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPopularPartly.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPopularPartly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPopularPartly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPopularPartly.Location = new System.Drawing.Point(408, 40);
			this.checkBoxPopularPartly.Name = "checkBoxPopularPartly";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPopularPartly, true);
			this.checkBoxPopularPartly.Size = new System.Drawing.Size(88, 16);
			this.checkBoxPopularPartly.TabIndex = 10;
			this.checkBoxPopularPartly.Text = "Passer delvist";
			this.checkBoxPopularPartly.UseVisualStyleBackColor = false;
			this.checkBoxPopularPartly.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxPopularPartly.CheckedChanged += new System.EventHandler(this.checkBoxPopular_CheckedChanged);
			// 
			// checkBoxPopularFalse
			// 
			this.checkBoxPopularFalse.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPopularFalse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPopularFalse.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPopularFalse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPopularFalse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPopularFalse.Location = new System.Drawing.Point(312, 40);
			this.checkBoxPopularFalse.Name = "checkBoxPopularFalse";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPopularFalse, true);
			this.checkBoxPopularFalse.Size = new System.Drawing.Size(88, 16);
			this.checkBoxPopularFalse.TabIndex = 9;
			this.checkBoxPopularFalse.Text = "Passer ikke";
			this.checkBoxPopularFalse.UseVisualStyleBackColor = false;
			this.checkBoxPopularFalse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxPopularFalse.CheckedChanged += new System.EventHandler(this.checkBoxPopular_CheckedChanged);
			// 
			// labelPopular
			// 
			this.labelPopular.BackColor = System.Drawing.Color.Transparent;
			this.labelPopular.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPopular.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPopular.Location = new System.Drawing.Point(8, 40);
			this.labelPopular.Name = "labelPopular";
			this.labelPopular.Size = new System.Drawing.Size(232, 16);
			this.labelPopular.TabIndex = 8;
			this.labelPopular.Text = "Er generelt vellidt af andre børn";
			// 
			// checkBoxAtLeastOneFriendTrue
			// 
			this.checkBoxAtLeastOneFriendTrue.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAtLeastOneFriendTrue.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAtLeastOneFriendTrue.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxAtLeastOneFriendTrue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxAtLeastOneFriendTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxAtLeastOneFriendTrue.Location = new System.Drawing.Point(504, 24);
			this.checkBoxAtLeastOneFriendTrue.Name = "checkBoxAtLeastOneFriendTrue";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxAtLeastOneFriendTrue, true);
			this.checkBoxAtLeastOneFriendTrue.Size = new System.Drawing.Size(88, 16);
			this.checkBoxAtLeastOneFriendTrue.TabIndex = 7;
			this.checkBoxAtLeastOneFriendTrue.Text = "Passer godt";
			this.checkBoxAtLeastOneFriendTrue.UseVisualStyleBackColor = false;
			this.checkBoxAtLeastOneFriendTrue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxAtLeastOneFriendTrue.CheckedChanged += new System.EventHandler(this.checkBoxAtLeastOneFriend_CheckedChanged);
			// 
			// checkBoxAtLeastOneFriendPartly
			// 
			this.checkBoxAtLeastOneFriendPartly.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAtLeastOneFriendPartly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAtLeastOneFriendPartly.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxAtLeastOneFriendPartly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxAtLeastOneFriendPartly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxAtLeastOneFriendPartly.Location = new System.Drawing.Point(408, 24);
			this.checkBoxAtLeastOneFriendPartly.Name = "checkBoxAtLeastOneFriendPartly";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxAtLeastOneFriendPartly, true);
			this.checkBoxAtLeastOneFriendPartly.Size = new System.Drawing.Size(88, 16);
			this.checkBoxAtLeastOneFriendPartly.TabIndex = 6;
			this.checkBoxAtLeastOneFriendPartly.Text = "Passer delvist";
			this.checkBoxAtLeastOneFriendPartly.UseVisualStyleBackColor = false;
			this.checkBoxAtLeastOneFriendPartly.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxAtLeastOneFriendPartly.CheckedChanged += new System.EventHandler(this.checkBoxAtLeastOneFriend_CheckedChanged);
			// 
			// checkBoxAtLeastOneFriendFalse
			// 
			this.checkBoxAtLeastOneFriendFalse.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAtLeastOneFriendFalse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAtLeastOneFriendFalse.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxAtLeastOneFriendFalse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxAtLeastOneFriendFalse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxAtLeastOneFriendFalse.Location = new System.Drawing.Point(312, 24);
			this.checkBoxAtLeastOneFriendFalse.Name = "checkBoxAtLeastOneFriendFalse";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxAtLeastOneFriendFalse, true);
			this.checkBoxAtLeastOneFriendFalse.Size = new System.Drawing.Size(88, 16);
			this.checkBoxAtLeastOneFriendFalse.TabIndex = 5;
			this.checkBoxAtLeastOneFriendFalse.Text = "Passer ikke";
			this.checkBoxAtLeastOneFriendFalse.UseVisualStyleBackColor = false;
			this.checkBoxAtLeastOneFriendFalse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxAtLeastOneFriendFalse.CheckedChanged += new System.EventHandler(this.checkBoxAtLeastOneFriend_CheckedChanged);
			// 
			// labelAtLeastOneFriend
			// 
			this.labelAtLeastOneFriend.BackColor = System.Drawing.Color.Transparent;
			this.labelAtLeastOneFriend.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelAtLeastOneFriend.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelAtLeastOneFriend.Location = new System.Drawing.Point(8, 24);
			this.labelAtLeastOneFriend.Name = "labelAtLeastOneFriend";
			this.labelAtLeastOneFriend.Size = new System.Drawing.Size(232, 16);
			this.labelAtLeastOneFriend.TabIndex = 4;
			this.labelAtLeastOneFriend.Text = "Har mindst én god ven ";
			// 
			// checkBoxLonerTrue
			// 
			this.checkBoxLonerTrue.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxLonerTrue.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxLonerTrue.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxLonerTrue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxLonerTrue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxLonerTrue.Location = new System.Drawing.Point(504, 8);
			this.checkBoxLonerTrue.Name = "checkBoxLonerTrue";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxLonerTrue, true);
			this.checkBoxLonerTrue.Size = new System.Drawing.Size(88, 16);
			this.checkBoxLonerTrue.TabIndex = 3;
			this.checkBoxLonerTrue.Text = "Passer godt";
			this.checkBoxLonerTrue.UseVisualStyleBackColor = false;
			this.checkBoxLonerTrue.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxLonerTrue.CheckedChanged += new System.EventHandler(this.checkBoxLoner_CheckedChanged);
			// 
			// checkBoxLonerPartly
			// 
			this.checkBoxLonerPartly.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxLonerPartly.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxLonerPartly.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxLonerPartly.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxLonerPartly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxLonerPartly.Location = new System.Drawing.Point(408, 8);
			this.checkBoxLonerPartly.Name = "checkBoxLonerPartly";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxLonerPartly, true);
			this.checkBoxLonerPartly.Size = new System.Drawing.Size(88, 16);
			this.checkBoxLonerPartly.TabIndex = 2;
			this.checkBoxLonerPartly.Text = "Passer delvist";
			this.checkBoxLonerPartly.UseVisualStyleBackColor = false;
			this.checkBoxLonerPartly.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxLonerPartly.CheckedChanged += new System.EventHandler(this.checkBoxLoner_CheckedChanged);
			// 
			// checkBoxLonerFalse
			// 
			this.checkBoxLonerFalse.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxLonerFalse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxLonerFalse.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxLonerFalse.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxLonerFalse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxLonerFalse.Location = new System.Drawing.Point(312, 8);
			this.checkBoxLonerFalse.Name = "checkBoxLonerFalse";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxLonerFalse, true);
			this.checkBoxLonerFalse.Size = new System.Drawing.Size(88, 16);
			this.checkBoxLonerFalse.TabIndex = 1;
			this.checkBoxLonerFalse.Text = "Passer ikke";
			this.checkBoxLonerFalse.UseVisualStyleBackColor = false;
			this.checkBoxLonerFalse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxLonerFalse.CheckedChanged += new System.EventHandler(this.checkBoxLoner_CheckedChanged);
			// 
			// labelLoner
			// 
			this.labelLoner.BackColor = System.Drawing.Color.Transparent;
			this.labelLoner.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLoner.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLoner.Location = new System.Drawing.Point(8, 8);
			this.labelLoner.Name = "labelLoner";
			this.labelLoner.Size = new System.Drawing.Size(232, 16);
			this.labelLoner.TabIndex = 0;
			this.labelLoner.Text = "Er lidt af en enspænder leger mest alene";
			// 
			// labelPartners
			// 
			this.labelPartners.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.labelPartners.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.labelPartners.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPartners.Location = new System.Drawing.Point(0, 56);
			this.labelPartners.Name = "labelPartners";
			this.labelPartners.Size = new System.Drawing.Size(680, 16);
			this.labelPartners.TabIndex = 0;
			this.labelPartners.Text = "Samarbejdspartnere";
			this.labelPartners.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelSurveyControl
			// 
			this.labelSurveyControl.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.labelSurveyControl.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.labelSurveyControl.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelSurveyControl.Location = new System.Drawing.Point(0, 184);
			this.labelSurveyControl.Name = "labelSurveyControl";
			this.labelSurveyControl.Size = new System.Drawing.Size(680, 16);
			this.labelSurveyControl.TabIndex = 4;
			this.labelSurveyControl.Text = "Opfølgning på spørgeskema";
			this.labelSurveyControl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// panel7
			// 
			this.panel7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel7.BackColor2 = System.Drawing.Color.White;
			this.panel7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel7.Controls.Add(this.validatingPartnerAfterLabel);
			this.panel7.Controls.Add(this.validatingPartnerBeforeLabel);
			this.panel7.Controls.Add(this.labelWhoPartnerContactAfter);
			this.panel7.Controls.Add(this.textBoxWhoPartnerContactAfter);
			this.panel7.Controls.Add(this.checkBoxYesPartnerContactAfter);
			this.panel7.Controls.Add(this.checkBoxNoPartnerContactAfter);
			this.panel7.Controls.Add(this.label6);
			this.panel7.Controls.Add(this.labelWhoPartnerContactPrior);
			this.panel7.Controls.Add(this.textBoxWhoPartnerContactPrior);
			this.panel7.Controls.Add(this.checkBoxYesPartnerContactPrior);
			this.panel7.Controls.Add(this.checkBoxNoPartnerContactPrior);
			this.panel7.Controls.Add(this.labelPregnancyComments);
			this.panel7.Location = new System.Drawing.Point(0, 72);
			this.panel7.Name = "panel7";
			this.panel7.Size = new System.Drawing.Size(680, 56);
			this.panel7.TabIndex = 1;
			// 
			// validatingPartnerAfterLabel
			// 
			this.validatingPartnerAfterLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingPartnerAfterLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingPartnerAfterLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingPartnerAfterLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingPartnerAfterLabel.Location = new System.Drawing.Point(352, 32);
			this.validatingPartnerAfterLabel.Name = "validatingPartnerAfterLabel";
			this.validatingPartnerAfterLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingPartnerAfterLabel.TabIndex = 21;
			this.validatingPartnerAfterLabel.Text = "A";
			this.validatingPartnerAfterLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// validatingPartnerBeforeLabel
			// 
			this.validatingPartnerBeforeLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingPartnerBeforeLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingPartnerBeforeLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingPartnerBeforeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingPartnerBeforeLabel.Location = new System.Drawing.Point(352, 8);
			this.validatingPartnerBeforeLabel.Name = "validatingPartnerBeforeLabel";
			this.validatingPartnerBeforeLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingPartnerBeforeLabel.TabIndex = 20;
			this.validatingPartnerBeforeLabel.Text = "A";
			this.validatingPartnerBeforeLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// labelWhoPartnerContactAfter
			// 
			this.labelWhoPartnerContactAfter.BackColor = System.Drawing.Color.Transparent;
			this.labelWhoPartnerContactAfter.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelWhoPartnerContactAfter.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelWhoPartnerContactAfter.Location = new System.Drawing.Point(368, 32);
			this.labelWhoPartnerContactAfter.Name = "labelWhoPartnerContactAfter";
			this.labelWhoPartnerContactAfter.Size = new System.Drawing.Size(80, 16);
			this.labelWhoPartnerContactAfter.TabIndex = 8;
			this.labelWhoPartnerContactAfter.Text = "Hvis ja, hvem";
			// 
			// textBoxWhoPartnerContactAfter
			// 
			this.textBoxWhoPartnerContactAfter.Enabled = false;
			this.textBoxWhoPartnerContactAfter.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxWhoPartnerContactAfter.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxWhoPartnerContactAfter.Location = new System.Drawing.Point(448, 32);
			this.textBoxWhoPartnerContactAfter.Name = "textBoxWhoPartnerContactAfter";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxWhoPartnerContactAfter, true);
			this.textBoxWhoPartnerContactAfter.Size = new System.Drawing.Size(224, 19);
			this.textBoxWhoPartnerContactAfter.TabIndex = 9;
			// 
			// checkBoxYesPartnerContactAfter
			// 
			this.checkBoxYesPartnerContactAfter.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxYesPartnerContactAfter.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxYesPartnerContactAfter.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxYesPartnerContactAfter.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxYesPartnerContactAfter.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxYesPartnerContactAfter.Location = new System.Drawing.Point(272, 32);
			this.checkBoxYesPartnerContactAfter.Name = "checkBoxYesPartnerContactAfter";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxYesPartnerContactAfter, true);
			this.checkBoxYesPartnerContactAfter.Size = new System.Drawing.Size(32, 16);
			this.checkBoxYesPartnerContactAfter.TabIndex = 6;
			this.checkBoxYesPartnerContactAfter.Text = "Ja";
			this.checkBoxYesPartnerContactAfter.UseVisualStyleBackColor = false;
			this.checkBoxYesPartnerContactAfter.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxYesPartnerContactAfter.CheckedChanged += new System.EventHandler(this.checkBoxPartnerContactAfter_CheckedChanged);
			// 
			// checkBoxNoPartnerContactAfter
			// 
			this.checkBoxNoPartnerContactAfter.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxNoPartnerContactAfter.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxNoPartnerContactAfter.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxNoPartnerContactAfter.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxNoPartnerContactAfter.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxNoPartnerContactAfter.Location = new System.Drawing.Point(312, 32);
			this.checkBoxNoPartnerContactAfter.Name = "checkBoxNoPartnerContactAfter";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoPartnerContactAfter, true);
			this.checkBoxNoPartnerContactAfter.Size = new System.Drawing.Size(40, 16);
			this.checkBoxNoPartnerContactAfter.TabIndex = 7;
			this.checkBoxNoPartnerContactAfter.Text = "Nej";
			this.checkBoxNoPartnerContactAfter.UseVisualStyleBackColor = false;
			this.checkBoxNoPartnerContactAfter.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxNoPartnerContactAfter.CheckedChanged += new System.EventHandler(this.checkBoxPartnerContactAfter_CheckedChanged);
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.Font = new System.Drawing.Font("Verdana", 7F);
			this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label6.Location = new System.Drawing.Point(8, 32);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(264, 16);
			this.label6.TabIndex = 5;
			this.label6.Text = "Kontakt til samarbejdspartnere efter undersøgelsen";
			// 
			// labelWhoPartnerContactPrior
			// 
			this.labelWhoPartnerContactPrior.BackColor = System.Drawing.Color.Transparent;
			this.labelWhoPartnerContactPrior.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelWhoPartnerContactPrior.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelWhoPartnerContactPrior.Location = new System.Drawing.Point(368, 8);
			this.labelWhoPartnerContactPrior.Name = "labelWhoPartnerContactPrior";
			this.labelWhoPartnerContactPrior.Size = new System.Drawing.Size(80, 16);
			this.labelWhoPartnerContactPrior.TabIndex = 3;
			this.labelWhoPartnerContactPrior.Text = "Hvis ja, hvem";
			// 
			// textBoxWhoPartnerContactPrior
			// 
			this.textBoxWhoPartnerContactPrior.Enabled = false;
			this.textBoxWhoPartnerContactPrior.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxWhoPartnerContactPrior.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxWhoPartnerContactPrior.Location = new System.Drawing.Point(448, 8);
			this.textBoxWhoPartnerContactPrior.Name = "textBoxWhoPartnerContactPrior";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxWhoPartnerContactPrior, true);
			this.textBoxWhoPartnerContactPrior.Size = new System.Drawing.Size(224, 19);
			this.textBoxWhoPartnerContactPrior.TabIndex = 4;
			// 
			// checkBoxYesPartnerContactPrior
			// 
			this.checkBoxYesPartnerContactPrior.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxYesPartnerContactPrior.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxYesPartnerContactPrior.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxYesPartnerContactPrior.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxYesPartnerContactPrior.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxYesPartnerContactPrior.Location = new System.Drawing.Point(272, 8);
			this.checkBoxYesPartnerContactPrior.Name = "checkBoxYesPartnerContactPrior";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxYesPartnerContactPrior, true);
			this.checkBoxYesPartnerContactPrior.Size = new System.Drawing.Size(32, 16);
			this.checkBoxYesPartnerContactPrior.TabIndex = 1;
			this.checkBoxYesPartnerContactPrior.Text = "Ja";
			this.checkBoxYesPartnerContactPrior.UseVisualStyleBackColor = false;
			this.checkBoxYesPartnerContactPrior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxYesPartnerContactPrior.CheckedChanged += new System.EventHandler(this.checkBoxPartnerContactPrior_CheckedChanged);
			// 
			// checkBoxNoPartnerContactPrior
			// 
			this.checkBoxNoPartnerContactPrior.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxNoPartnerContactPrior.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxNoPartnerContactPrior.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxNoPartnerContactPrior.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxNoPartnerContactPrior.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxNoPartnerContactPrior.Location = new System.Drawing.Point(312, 8);
			this.checkBoxNoPartnerContactPrior.Name = "checkBoxNoPartnerContactPrior";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoPartnerContactPrior, true);
			this.checkBoxNoPartnerContactPrior.Size = new System.Drawing.Size(40, 16);
			this.checkBoxNoPartnerContactPrior.TabIndex = 2;
			this.checkBoxNoPartnerContactPrior.Text = "Nej";
			this.checkBoxNoPartnerContactPrior.UseVisualStyleBackColor = false;
			this.checkBoxNoPartnerContactPrior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxNoPartnerContactPrior.CheckedChanged += new System.EventHandler(this.checkBoxPartnerContactPrior_CheckedChanged);
			// 
			// labelPregnancyComments
			// 
			this.labelPregnancyComments.BackColor = System.Drawing.Color.Transparent;
			this.labelPregnancyComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPregnancyComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPregnancyComments.Location = new System.Drawing.Point(8, 8);
			this.labelPregnancyComments.Name = "labelPregnancyComments";
			this.labelPregnancyComments.Size = new System.Drawing.Size(264, 16);
			this.labelPregnancyComments.TabIndex = 0;
			this.labelPregnancyComments.Text = "Kontakt til samarbejdspartnere inden undersøgelsen";
			// 
			// panel19
			// 
			this.panel19.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel19.BackColor = System.Drawing.Color.White;
			this.panel19.BackColor2 = System.Drawing.Color.White;
			this.panel19.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel19.Controls.Add(this.checkBoxReferral);
			this.panel19.Location = new System.Drawing.Point(608, 344);
			this.panel19.Name = "panel19";
			this.panel19.Size = new System.Drawing.Size(72, 96);
			this.panel19.TabIndex = 8;
			// 
			// checkBoxReferral
			// 
			this.checkBoxReferral.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxReferral.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxReferral.Location = new System.Drawing.Point(8, 40);
			this.checkBoxReferral.Name = "checkBoxReferral";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxReferral, true);
			this.checkBoxReferral.Size = new System.Drawing.Size(80, 16);
			this.checkBoxReferral.TabIndex = 0;
			this.checkBoxReferral.Text = "Henvist";
			this.checkBoxReferral.UseVisualStyleBackColor = false;
			this.checkBoxReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel4
			// 
			this.panel4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel4.BackColor2 = System.Drawing.Color.White;
			this.panel4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel4.Controls.Add(this.checkBoxSurveyControlFamilyAllergies);
			this.panel4.Controls.Add(this.checkBoxSurveyControlGrowth);
			this.panel4.Controls.Add(this.textBoxSurveyControlComments);
			this.panel4.Controls.Add(this.labelSurveyControlComments);
			this.panel4.Controls.Add(this.label9);
			this.panel4.Controls.Add(this.checkBoxSurveyControlOther);
			this.panel4.Controls.Add(this.checkBoxSurveyControlIncontinence);
			this.panel4.Controls.Add(this.checkBoxSurveyControlHearing);
			this.panel4.Controls.Add(this.checkBoxSurveyControlSight);
			this.panel4.Controls.Add(this.checkBoxSurveyControlMedicine);
			this.panel4.Controls.Add(this.checkBoxSurveyControlAllergies);
			this.panel4.Controls.Add(this.checkBoxSurveyControlFamilyDiseases);
			this.panel4.Controls.Add(this.checkBoxSurveyControlSmokingInHome);
			this.panel4.Controls.Add(this.checkBoxSurveyControlAdmissions);
			this.panel4.Controls.Add(this.checkBoxSurveyControlContactProfessionalGroup);
			this.panel4.Controls.Add(this.checkBoxSurveyControlRecreationScheme);
			this.panel4.Controls.Add(this.checkBoxSurveyControlFamily);
			this.panel4.Controls.Add(this.checkBoxSurveyControlChildDevelopmentObservation);
			this.panel4.Controls.Add(this.checkBoxSurveyControlVaccination);
			this.panel4.Controls.Add(this.checkBoxSurveyControlChildHandicaps);
			this.panel4.Location = new System.Drawing.Point(144, 200);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(536, 144);
			this.panel4.TabIndex = 6;
			// 
			// checkBoxSurveyControlFamilyAllergies
			// 
			this.checkBoxSurveyControlFamilyAllergies.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlFamilyAllergies.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlFamilyAllergies.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlFamilyAllergies.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlFamilyAllergies.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlFamilyAllergies.Location = new System.Drawing.Point(168, 88);
			this.checkBoxSurveyControlFamilyAllergies.Name = "checkBoxSurveyControlFamilyAllergies";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlFamilyAllergies, true);
			this.checkBoxSurveyControlFamilyAllergies.Size = new System.Drawing.Size(152, 16);
			this.checkBoxSurveyControlFamilyAllergies.TabIndex = 16;
			this.checkBoxSurveyControlFamilyAllergies.Text = "Allergi forældre/søskende";
			this.checkBoxSurveyControlFamilyAllergies.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlFamilyAllergies.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlGrowth
			// 
			this.checkBoxSurveyControlGrowth.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlGrowth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlGrowth.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlGrowth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlGrowth.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlGrowth.Location = new System.Drawing.Point(392, 40);
			this.checkBoxSurveyControlGrowth.Name = "checkBoxSurveyControlGrowth";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlGrowth, true);
			this.checkBoxSurveyControlGrowth.Size = new System.Drawing.Size(56, 16);
			this.checkBoxSurveyControlGrowth.TabIndex = 8;
			this.checkBoxSurveyControlGrowth.Text = "Vækst";
			this.checkBoxSurveyControlGrowth.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlGrowth.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// textBoxSurveyControlComments
			// 
			this.textBoxSurveyControlComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxSurveyControlComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxSurveyControlComments.Location = new System.Drawing.Point(96, 120);
			this.textBoxSurveyControlComments.MaxLength = 255;
			this.textBoxSurveyControlComments.Name = "textBoxSurveyControlComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxSurveyControlComments, true);
			this.textBoxSurveyControlComments.Size = new System.Drawing.Size(432, 19);
			this.textBoxSurveyControlComments.TabIndex = 18;
			// 
			// labelSurveyControlComments
			// 
			this.labelSurveyControlComments.BackColor = System.Drawing.Color.Transparent;
			this.labelSurveyControlComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelSurveyControlComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelSurveyControlComments.Location = new System.Drawing.Point(8, 120);
			this.labelSurveyControlComments.Name = "labelSurveyControlComments";
			this.labelSurveyControlComments.Size = new System.Drawing.Size(80, 16);
			this.labelSurveyControlComments.TabIndex = 17;
			this.labelSurveyControlComments.Text = "Bemærkninger";
			// 
			// label9
			// 
			this.label9.BackColor = System.Drawing.Color.Transparent;
			this.label9.Font = new System.Drawing.Font("Verdana", 7F);
			this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label9.Location = new System.Drawing.Point(-68, -48);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(80, 16);
			this.label9.TabIndex = 0;
			this.label9.Text = "Bemærkninger";
			// 
			// checkBoxSurveyControlOther
			// 
			this.checkBoxSurveyControlOther.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlOther.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlOther.Location = new System.Drawing.Point(392, 72);
			this.checkBoxSurveyControlOther.Name = "checkBoxSurveyControlOther";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlOther, true);
			this.checkBoxSurveyControlOther.Size = new System.Drawing.Size(48, 16);
			this.checkBoxSurveyControlOther.TabIndex = 14;
			this.checkBoxSurveyControlOther.Text = "Andet";
			this.checkBoxSurveyControlOther.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlIncontinence
			// 
			this.checkBoxSurveyControlIncontinence.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlIncontinence.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlIncontinence.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlIncontinence.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlIncontinence.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlIncontinence.Location = new System.Drawing.Point(392, 24);
			this.checkBoxSurveyControlIncontinence.Name = "checkBoxSurveyControlIncontinence";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlIncontinence, true);
			this.checkBoxSurveyControlIncontinence.Size = new System.Drawing.Size(128, 16);
			this.checkBoxSurveyControlIncontinence.TabIndex = 5;
			this.checkBoxSurveyControlIncontinence.Text = "Ufrivillig vandladning";
			this.checkBoxSurveyControlIncontinence.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlIncontinence.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlHearing
			// 
			this.checkBoxSurveyControlHearing.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlHearing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlHearing.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlHearing.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlHearing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlHearing.Location = new System.Drawing.Point(168, 8);
			this.checkBoxSurveyControlHearing.Name = "checkBoxSurveyControlHearing";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlHearing, true);
			this.checkBoxSurveyControlHearing.Size = new System.Drawing.Size(56, 16);
			this.checkBoxSurveyControlHearing.TabIndex = 1;
			this.checkBoxSurveyControlHearing.Text = "Hørelse";
			this.checkBoxSurveyControlHearing.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlHearing.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlSight
			// 
			this.checkBoxSurveyControlSight.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlSight.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlSight.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlSight.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlSight.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlSight.Location = new System.Drawing.Point(392, 56);
			this.checkBoxSurveyControlSight.Name = "checkBoxSurveyControlSight";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlSight, true);
			this.checkBoxSurveyControlSight.Size = new System.Drawing.Size(40, 16);
			this.checkBoxSurveyControlSight.TabIndex = 11;
			this.checkBoxSurveyControlSight.Text = "Syn";
			this.checkBoxSurveyControlSight.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlSight.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlMedicine
			// 
			this.checkBoxSurveyControlMedicine.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlMedicine.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlMedicine.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlMedicine.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlMedicine.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlMedicine.Location = new System.Drawing.Point(392, 8);
			this.checkBoxSurveyControlMedicine.Name = "checkBoxSurveyControlMedicine";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlMedicine, true);
			this.checkBoxSurveyControlMedicine.Size = new System.Drawing.Size(56, 16);
			this.checkBoxSurveyControlMedicine.TabIndex = 2;
			this.checkBoxSurveyControlMedicine.Text = "Medicin";
			this.checkBoxSurveyControlMedicine.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlMedicine.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlAllergies
			// 
			this.checkBoxSurveyControlAllergies.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlAllergies.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlAllergies.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlAllergies.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlAllergies.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlAllergies.Location = new System.Drawing.Point(8, 88);
			this.checkBoxSurveyControlAllergies.Name = "checkBoxSurveyControlAllergies";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlAllergies, true);
			this.checkBoxSurveyControlAllergies.Size = new System.Drawing.Size(120, 16);
			this.checkBoxSurveyControlAllergies.TabIndex = 15;
			this.checkBoxSurveyControlAllergies.Text = "Allergi/eksem barn";
			this.checkBoxSurveyControlAllergies.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlAllergies.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlFamilyDiseases
			// 
			this.checkBoxSurveyControlFamilyDiseases.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlFamilyDiseases.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlFamilyDiseases.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlFamilyDiseases.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlFamilyDiseases.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlFamilyDiseases.Location = new System.Drawing.Point(8, 72);
			this.checkBoxSurveyControlFamilyDiseases.Name = "checkBoxSurveyControlFamilyDiseases";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlFamilyDiseases, true);
			this.checkBoxSurveyControlFamilyDiseases.Size = new System.Drawing.Size(128, 16);
			this.checkBoxSurveyControlFamilyDiseases.TabIndex = 12;
			this.checkBoxSurveyControlFamilyDiseases.Text = "Sygdomme i familien";
			this.checkBoxSurveyControlFamilyDiseases.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlFamilyDiseases.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlSmokingInHome
			// 
			this.checkBoxSurveyControlSmokingInHome.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlSmokingInHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlSmokingInHome.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlSmokingInHome.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlSmokingInHome.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlSmokingInHome.Location = new System.Drawing.Point(168, 72);
			this.checkBoxSurveyControlSmokingInHome.Name = "checkBoxSurveyControlSmokingInHome";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlSmokingInHome, true);
			this.checkBoxSurveyControlSmokingInHome.Size = new System.Drawing.Size(112, 16);
			this.checkBoxSurveyControlSmokingInHome.TabIndex = 13;
			this.checkBoxSurveyControlSmokingInHome.Text = "Rygning i hjemmet";
			this.checkBoxSurveyControlSmokingInHome.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlSmokingInHome.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlAdmissions
			// 
			this.checkBoxSurveyControlAdmissions.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlAdmissions.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlAdmissions.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlAdmissions.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlAdmissions.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlAdmissions.Location = new System.Drawing.Point(8, 56);
			this.checkBoxSurveyControlAdmissions.Name = "checkBoxSurveyControlAdmissions";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlAdmissions, true);
			this.checkBoxSurveyControlAdmissions.Size = new System.Drawing.Size(88, 16);
			this.checkBoxSurveyControlAdmissions.TabIndex = 9;
			this.checkBoxSurveyControlAdmissions.Text = "Indlæggelser";
			this.checkBoxSurveyControlAdmissions.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlAdmissions.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlContactProfessionalGroup
			// 
			this.checkBoxSurveyControlContactProfessionalGroup.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlContactProfessionalGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlContactProfessionalGroup.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlContactProfessionalGroup.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlContactProfessionalGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlContactProfessionalGroup.Location = new System.Drawing.Point(8, 40);
			this.checkBoxSurveyControlContactProfessionalGroup.Name = "checkBoxSurveyControlContactProfessionalGroup";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlContactProfessionalGroup, true);
			this.checkBoxSurveyControlContactProfessionalGroup.Size = new System.Drawing.Size(160, 16);
			this.checkBoxSurveyControlContactProfessionalGroup.TabIndex = 6;
			this.checkBoxSurveyControlContactProfessionalGroup.Text = "Kontakt til andre faggrupper";
			this.checkBoxSurveyControlContactProfessionalGroup.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlContactProfessionalGroup.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlRecreationScheme
			// 
			this.checkBoxSurveyControlRecreationScheme.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlRecreationScheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlRecreationScheme.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlRecreationScheme.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlRecreationScheme.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlRecreationScheme.Location = new System.Drawing.Point(168, 24);
			this.checkBoxSurveyControlRecreationScheme.Name = "checkBoxSurveyControlRecreationScheme";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlRecreationScheme, true);
			this.checkBoxSurveyControlRecreationScheme.Size = new System.Drawing.Size(88, 16);
			this.checkBoxSurveyControlRecreationScheme.TabIndex = 4;
			this.checkBoxSurveyControlRecreationScheme.Text = "Fritidsordning";
			this.checkBoxSurveyControlRecreationScheme.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlRecreationScheme.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlFamily
			// 
			this.checkBoxSurveyControlFamily.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlFamily.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlFamily.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlFamily.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlFamily.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlFamily.Location = new System.Drawing.Point(8, 8);
			this.checkBoxSurveyControlFamily.Name = "checkBoxSurveyControlFamily";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlFamily, true);
			this.checkBoxSurveyControlFamily.Size = new System.Drawing.Size(96, 16);
			this.checkBoxSurveyControlFamily.TabIndex = 0;
			this.checkBoxSurveyControlFamily.Text = "Familieforhold";
			this.checkBoxSurveyControlFamily.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlFamily.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlChildDevelopmentObservation
			// 
			this.checkBoxSurveyControlChildDevelopmentObservation.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlChildDevelopmentObservation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlChildDevelopmentObservation.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlChildDevelopmentObservation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlChildDevelopmentObservation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlChildDevelopmentObservation.Location = new System.Drawing.Point(168, 40);
			this.checkBoxSurveyControlChildDevelopmentObservation.Name = "checkBoxSurveyControlChildDevelopmentObservation";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlChildDevelopmentObservation, true);
			this.checkBoxSurveyControlChildDevelopmentObservation.Size = new System.Drawing.Size(192, 16);
			this.checkBoxSurveyControlChildDevelopmentObservation.TabIndex = 7;
			this.checkBoxSurveyControlChildDevelopmentObservation.Text = "Bekymringer om barnets udvikling";
			this.checkBoxSurveyControlChildDevelopmentObservation.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlChildDevelopmentObservation.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlVaccination
			// 
			this.checkBoxSurveyControlVaccination.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlVaccination.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlVaccination.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlVaccination.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlVaccination.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlVaccination.Location = new System.Drawing.Point(8, 24);
			this.checkBoxSurveyControlVaccination.Name = "checkBoxSurveyControlVaccination";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlVaccination, true);
			this.checkBoxSurveyControlVaccination.Size = new System.Drawing.Size(88, 16);
			this.checkBoxSurveyControlVaccination.TabIndex = 3;
			this.checkBoxSurveyControlVaccination.Text = "Vaccinationer";
			this.checkBoxSurveyControlVaccination.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlVaccination.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSurveyControlChildHandicaps
			// 
			this.checkBoxSurveyControlChildHandicaps.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlChildHandicaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlChildHandicaps.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlChildHandicaps.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlChildHandicaps.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlChildHandicaps.Location = new System.Drawing.Point(168, 56);
			this.checkBoxSurveyControlChildHandicaps.Name = "checkBoxSurveyControlChildHandicaps";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlChildHandicaps, true);
			this.checkBoxSurveyControlChildHandicaps.Size = new System.Drawing.Size(176, 16);
			this.checkBoxSurveyControlChildHandicaps.TabIndex = 10;
			this.checkBoxSurveyControlChildHandicaps.Text = "Sygdom - handicap hos barnet";
			this.checkBoxSurveyControlChildHandicaps.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlChildHandicaps.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel1.BackColor2 = System.Drawing.Color.White;
			this.panel1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel1.Controls.Add(this.checkBoxSurveyControlNoComments);
			this.panel1.Controls.Add(this.labelSurvey);
			this.panel1.Location = new System.Drawing.Point(0, 200);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(144, 144);
			this.panel1.TabIndex = 5;
			// 
			// checkBoxSurveyControlNoComments
			// 
			this.checkBoxSurveyControlNoComments.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSurveyControlNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSurveyControlNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSurveyControlNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSurveyControlNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSurveyControlNoComments.Location = new System.Drawing.Point(10, 40);
			this.checkBoxSurveyControlNoComments.Name = "checkBoxSurveyControlNoComments";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSurveyControlNoComments, true);
			this.checkBoxSurveyControlNoComments.Size = new System.Drawing.Size(125, 16);
			this.checkBoxSurveyControlNoComments.TabIndex = 1;
			this.checkBoxSurveyControlNoComments.Text = "Ingen bemærkninger";
			this.checkBoxSurveyControlNoComments.UseVisualStyleBackColor = false;
			this.checkBoxSurveyControlNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxSurveyControlNoComments.CheckedChanged += new System.EventHandler(this.checkBoxSurveyControlNoComments_CheckedChanged);
			// 
			// labelSurvey
			// 
			this.labelSurvey.BackColor = System.Drawing.Color.Transparent;
			this.labelSurvey.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelSurvey.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelSurvey.Location = new System.Drawing.Point(8, 16);
			this.labelSurvey.Name = "labelSurvey";
			this.labelSurvey.Size = new System.Drawing.Size(128, 24);
			this.labelSurvey.TabIndex = 0;
			this.labelSurvey.Text = "Spørgeskema";
			// 
			// panel15
			// 
			this.panel15.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel15.BackColor2 = System.Drawing.Color.White;
			this.panel15.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel15.Controls.Add(this.textBoxChildPotential);
			this.panel15.Controls.Add(this.labelBoxChildPotential);
			this.panel15.Location = new System.Drawing.Point(0, 440);
			this.panel15.Name = "panel15";
			this.panel15.Size = new System.Drawing.Size(680, 48);
			this.panel15.TabIndex = 9;
			// 
			// textBoxChildPotential
			// 
			this.textBoxChildPotential.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxChildPotential.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxChildPotential.Location = new System.Drawing.Point(248, 16);
			this.textBoxChildPotential.MaxLength = 255;
			this.textBoxChildPotential.Name = "textBoxChildPotential";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxChildPotential, true);
			this.textBoxChildPotential.Size = new System.Drawing.Size(424, 19);
			this.textBoxChildPotential.TabIndex = 1;
			// 
			// labelBoxChildPotential
			// 
			this.labelBoxChildPotential.BackColor = System.Drawing.Color.Transparent;
			this.labelBoxChildPotential.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelBoxChildPotential.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelBoxChildPotential.Location = new System.Drawing.Point(8, 16);
			this.labelBoxChildPotential.Name = "labelBoxChildPotential";
			this.labelBoxChildPotential.Size = new System.Drawing.Size(216, 24);
			this.labelBoxChildPotential.TabIndex = 0;
			this.labelBoxChildPotential.Text = "Hvad er barnet god til, barnets ressourcer";
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.Color.White;
			this.panel3.BackColor2 = System.Drawing.Color.White;
			this.panel3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel3.Controls.Add(this.checkBoxPartnerInformationNoComments);
			this.panel3.Controls.Add(this.labelPartnerInformation);
			this.panel3.Location = new System.Drawing.Point(0, 128);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(144, 56);
			this.panel3.TabIndex = 2;
			// 
			// checkBoxPartnerInformationNoComments
			// 
			this.checkBoxPartnerInformationNoComments.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationNoComments.Location = new System.Drawing.Point(8, 32);
			this.checkBoxPartnerInformationNoComments.Name = "checkBoxPartnerInformationNoComments";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationNoComments, true);
			this.checkBoxPartnerInformationNoComments.Size = new System.Drawing.Size(125, 16);
			this.checkBoxPartnerInformationNoComments.TabIndex = 1;
			this.checkBoxPartnerInformationNoComments.Text = "Ingen bemærkninger";
			this.checkBoxPartnerInformationNoComments.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxPartnerInformationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxPartnerInformationNoComments_CheckedChanged);
			// 
			// labelPartnerInformation
			// 
			this.labelPartnerInformation.BackColor = System.Drawing.Color.Transparent;
			this.labelPartnerInformation.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPartnerInformation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPartnerInformation.Location = new System.Drawing.Point(8, 8);
			this.labelPartnerInformation.Name = "labelPartnerInformation";
			this.labelPartnerInformation.Size = new System.Drawing.Size(128, 24);
			this.labelPartnerInformation.TabIndex = 0;
			this.labelPartnerInformation.Text = "Informationer fra samarbejdspartere";
			// 
			// panel6
			// 
			this.panel6.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel6.BackColor = System.Drawing.Color.White;
			this.panel6.BackColor2 = System.Drawing.Color.White;
			this.panel6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel6.Controls.Add(this.checkBoxPartnerInformationLanguage);
			this.panel6.Controls.Add(this.checkBoxPartnerInformationMotorFunction);
			this.panel6.Controls.Add(this.textBoxPartnerInformationComments);
			this.panel6.Controls.Add(this.labelPartnerInformationComments);
			this.panel6.Controls.Add(this.checkBoxPartnerInformationOther);
			this.panel6.Controls.Add(this.checkBoxPartnerInformationInteraction);
			this.panel6.Controls.Add(this.checkBoxPartnerInformationSchoolReadiness);
			this.panel6.Location = new System.Drawing.Point(144, 128);
			this.panel6.Name = "panel6";
			this.panel6.Size = new System.Drawing.Size(536, 56);
			this.panel6.TabIndex = 3;
			// 
			// checkBoxPartnerInformationLanguage
			// 
			this.checkBoxPartnerInformationLanguage.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationLanguage.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationLanguage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationLanguage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationLanguage.Location = new System.Drawing.Point(320, 8);
			this.checkBoxPartnerInformationLanguage.Name = "checkBoxPartnerInformationLanguage";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationLanguage, true);
			this.checkBoxPartnerInformationLanguage.Size = new System.Drawing.Size(48, 16);
			this.checkBoxPartnerInformationLanguage.TabIndex = 3;
			this.checkBoxPartnerInformationLanguage.Text = "Sprog";
			this.checkBoxPartnerInformationLanguage.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationLanguage.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxPartnerInformationMotorFunction
			// 
			this.checkBoxPartnerInformationMotorFunction.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationMotorFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationMotorFunction.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationMotorFunction.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationMotorFunction.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationMotorFunction.Location = new System.Drawing.Point(240, 8);
			this.checkBoxPartnerInformationMotorFunction.Name = "checkBoxPartnerInformationMotorFunction";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationMotorFunction, true);
			this.checkBoxPartnerInformationMotorFunction.Size = new System.Drawing.Size(64, 16);
			this.checkBoxPartnerInformationMotorFunction.TabIndex = 2;
			this.checkBoxPartnerInformationMotorFunction.Text = "Motorik";
			this.checkBoxPartnerInformationMotorFunction.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationMotorFunction.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// textBoxPartnerInformationComments
			// 
			this.textBoxPartnerInformationComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxPartnerInformationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxPartnerInformationComments.Location = new System.Drawing.Point(96, 32);
			this.textBoxPartnerInformationComments.MaxLength = 255;
			this.textBoxPartnerInformationComments.Name = "textBoxPartnerInformationComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxPartnerInformationComments, true);
			this.textBoxPartnerInformationComments.Size = new System.Drawing.Size(432, 19);
			this.textBoxPartnerInformationComments.TabIndex = 6;
			// 
			// labelPartnerInformationComments
			// 
			this.labelPartnerInformationComments.BackColor = System.Drawing.Color.Transparent;
			this.labelPartnerInformationComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPartnerInformationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPartnerInformationComments.Location = new System.Drawing.Point(8, 32);
			this.labelPartnerInformationComments.Name = "labelPartnerInformationComments";
			this.labelPartnerInformationComments.Size = new System.Drawing.Size(80, 16);
			this.labelPartnerInformationComments.TabIndex = 5;
			this.labelPartnerInformationComments.Text = "Bemærkninger";
			// 
			// checkBoxPartnerInformationOther
			// 
			this.checkBoxPartnerInformationOther.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationOther.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationOther.Location = new System.Drawing.Point(392, 8);
			this.checkBoxPartnerInformationOther.Name = "checkBoxPartnerInformationOther";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationOther, true);
			this.checkBoxPartnerInformationOther.Size = new System.Drawing.Size(48, 16);
			this.checkBoxPartnerInformationOther.TabIndex = 4;
			this.checkBoxPartnerInformationOther.Text = "Andet";
			this.checkBoxPartnerInformationOther.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxPartnerInformationInteraction
			// 
			this.checkBoxPartnerInformationInteraction.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationInteraction.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationInteraction.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationInteraction.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationInteraction.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationInteraction.Location = new System.Drawing.Point(8, 8);
			this.checkBoxPartnerInformationInteraction.Name = "checkBoxPartnerInformationInteraction";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationInteraction, true);
			this.checkBoxPartnerInformationInteraction.Size = new System.Drawing.Size(104, 16);
			this.checkBoxPartnerInformationInteraction.TabIndex = 0;
			this.checkBoxPartnerInformationInteraction.Text = "Kontakt/samspil";
			this.checkBoxPartnerInformationInteraction.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationInteraction.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxPartnerInformationSchoolReadiness
			// 
			this.checkBoxPartnerInformationSchoolReadiness.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPartnerInformationSchoolReadiness.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPartnerInformationSchoolReadiness.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxPartnerInformationSchoolReadiness.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxPartnerInformationSchoolReadiness.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxPartnerInformationSchoolReadiness.Location = new System.Drawing.Point(128, 8);
			this.checkBoxPartnerInformationSchoolReadiness.Name = "checkBoxPartnerInformationSchoolReadiness";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxPartnerInformationSchoolReadiness, true);
			this.checkBoxPartnerInformationSchoolReadiness.Size = new System.Drawing.Size(104, 16);
			this.checkBoxPartnerInformationSchoolReadiness.TabIndex = 1;
			this.checkBoxPartnerInformationSchoolReadiness.Text = "Skoleparathed";
			this.checkBoxPartnerInformationSchoolReadiness.UseVisualStyleBackColor = false;
			this.checkBoxPartnerInformationSchoolReadiness.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panelBottom
			// 
			this.panelBottom.BackColor = System.Drawing.Color.White;
			this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelBottom.Controls.Add(this.labelLastChangedBy);
			this.panelBottom.Controls.Add(this.labelCreatedBy);
			this.panelBottom.Controls.Add(this.labelLastChangedDate);
			this.panelBottom.Controls.Add(this.labelCreatedDate);
			this.panelBottom.Controls.Add(this.buttonSave);
			this.panelBottom.Controls.Add(this.labelCreatedByValue);
			this.panelBottom.Controls.Add(this.labelSchemaLastChangedByValue);
			this.panelBottom.Controls.Add(this.labelCreatedDateValue);
			this.panelBottom.Controls.Add(this.labelSchemaLastChangedDateValue);
			this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelBottom.Location = new System.Drawing.Point(0, 488);
			this.panelBottom.Name = "panelBottom";
			this.panelBottom.Size = new System.Drawing.Size(680, 48);
			this.panelBottom.TabIndex = 2;
			// 
			// labelLastChangedBy
			// 
			this.labelLastChangedBy.BackColor = System.Drawing.Color.Transparent;
			this.labelLastChangedBy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLastChangedBy.ForeColor = System.Drawing.Color.Black;
			this.labelLastChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLastChangedBy.Location = new System.Drawing.Point(8, 24);
			this.labelLastChangedBy.Name = "labelLastChangedBy";
			this.labelLastChangedBy.Size = new System.Drawing.Size(88, 16);
			this.labelLastChangedBy.TabIndex = 43;
			this.labelLastChangedBy.Text = "Senest ændret af";
			// 
			// labelCreatedBy
			// 
			this.labelCreatedBy.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedBy.ForeColor = System.Drawing.Color.Black;
			this.labelCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedBy.Location = new System.Drawing.Point(8, 8);
			this.labelCreatedBy.Name = "labelCreatedBy";
			this.labelCreatedBy.Size = new System.Drawing.Size(64, 16);
			this.labelCreatedBy.TabIndex = 42;
			this.labelCreatedBy.Text = "Oprettet af";
			// 
			// labelLastChangedDate
			// 
			this.labelLastChangedDate.BackColor = System.Drawing.Color.Transparent;
			this.labelLastChangedDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLastChangedDate.ForeColor = System.Drawing.Color.Black;
			this.labelLastChangedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLastChangedDate.Location = new System.Drawing.Point(208, 24);
			this.labelLastChangedDate.Name = "labelLastChangedDate";
			this.labelLastChangedDate.Size = new System.Drawing.Size(112, 16);
			this.labelLastChangedDate.TabIndex = 41;
			this.labelLastChangedDate.Text = "Seneste ændringsdato";
			// 
			// labelCreatedDate
			// 
			this.labelCreatedDate.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedDate.ForeColor = System.Drawing.Color.Black;
			this.labelCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedDate.Location = new System.Drawing.Point(264, 8);
			this.labelCreatedDate.Name = "labelCreatedDate";
			this.labelCreatedDate.Size = new System.Drawing.Size(64, 16);
			this.labelCreatedDate.TabIndex = 40;
			this.labelCreatedDate.Text = "Opret dato";
			// 
			// buttonSave
			// 
			this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSave.Location = new System.Drawing.Point(584, 16);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(88, 20);
			this.buttonSave.TabIndex = 2;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.UseVisualStyleBackColor = false;
			this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
			// 
			// labelCreatedByValue
			// 
			this.labelCreatedByValue.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedByValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedByValue.ForeColor = System.Drawing.Color.Black;
			this.labelCreatedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedByValue.Location = new System.Drawing.Point(112, 8);
			this.labelCreatedByValue.Name = "labelCreatedByValue";
			this.labelCreatedByValue.Size = new System.Drawing.Size(72, 16);
			this.labelCreatedByValue.TabIndex = 42;
			this.labelCreatedByValue.Text = "";
			this.labelCreatedByValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// labelSchemaLastChangedByValue
			// 
			this.labelSchemaLastChangedByValue.BackColor = System.Drawing.Color.Transparent;
			this.labelSchemaLastChangedByValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelSchemaLastChangedByValue.ForeColor = System.Drawing.Color.Black;
			this.labelSchemaLastChangedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelSchemaLastChangedByValue.Location = new System.Drawing.Point(112, 24);
			this.labelSchemaLastChangedByValue.Name = "labelSchemaLastChangedByValue";
			this.labelSchemaLastChangedByValue.Size = new System.Drawing.Size(72, 16);
			this.labelSchemaLastChangedByValue.TabIndex = 42;
			this.labelSchemaLastChangedByValue.Text = "";
			this.labelSchemaLastChangedByValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// labelCreatedDateValue
			// 
			this.labelCreatedDateValue.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedDateValue.ForeColor = System.Drawing.Color.Black;
			this.labelCreatedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedDateValue.Location = new System.Drawing.Point(328, 8);
			this.labelCreatedDateValue.Name = "labelCreatedDateValue";
			this.labelCreatedDateValue.Size = new System.Drawing.Size(72, 16);
			this.labelCreatedDateValue.TabIndex = 42;
			this.labelCreatedDateValue.Text = "";
			this.labelCreatedDateValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// labelSchemaLastChangedDateValue
			// 
			this.labelSchemaLastChangedDateValue.BackColor = System.Drawing.Color.Transparent;
			this.labelSchemaLastChangedDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelSchemaLastChangedDateValue.ForeColor = System.Drawing.Color.Black;
			this.labelSchemaLastChangedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelSchemaLastChangedDateValue.Location = new System.Drawing.Point(328, 24);
			this.labelSchemaLastChangedDateValue.Name = "labelSchemaLastChangedDateValue";
			this.labelSchemaLastChangedDateValue.Size = new System.Drawing.Size(72, 16);
			this.labelSchemaLastChangedDateValue.TabIndex = 42;
			this.labelSchemaLastChangedDateValue.Text = "";
			this.labelSchemaLastChangedDateValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// preschoolQuestionErrorProvider
			// 
			this.preschoolQuestionErrorProvider.ContainerControl = this;
			// 
			// PreSchoolQuestionControl
			// 
			this.Controls.Add(this.panelTop);
			this.Controls.Add(this.panelMid);
			this.Controls.Add(this.panelBottom);
			this.Name = "PreSchoolQuestionControl";
			this.Size = new System.Drawing.Size(680, 536);
			this.panelTop.ResumeLayout(false);
			this.panelTop.PerformLayout();
			this.panelMid.ResumeLayout(false);
			this.panelEstablishingSchemaDetail.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panel7.ResumeLayout(false);
			this.panel7.PerformLayout();
			this.panel19.ResumeLayout(false);
			this.panel4.ResumeLayout(false);
			this.panel4.PerformLayout();
			this.panel1.ResumeLayout(false);
			this.panel15.ResumeLayout(false);
			this.panel15.PerformLayout();
			this.panel3.ResumeLayout(false);
			this.panel6.ResumeLayout(false);
			this.panel6.PerformLayout();
			this.panelBottom.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.preschoolQuestionErrorProvider)).EndInit();
			this.ResumeLayout(false);

		}

        #endregion
	}
}
