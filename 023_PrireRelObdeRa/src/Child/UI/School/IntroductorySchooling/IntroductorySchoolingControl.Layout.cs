/*
 * Builds a form in three bands (a top header, a scrolling detail area and a bottom audit bar) for
 * tactile, language and two motor sections, and registers the inputs with guiWatcher1 so edits
 * raise ContentChanged.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using Panel = PrireRel.ObdeRa.Controls.Panel;
using Label = PrireRel.ObdeRa.Controls.Label;
using TextBox = PrireRel.ObdeRa.Controls.TextBox;
using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;
using Button = PrireRel.ObdeRa.Controls.Button;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
	public partial class IntroductorySchoolingControl : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// Layout stays suspended on each panel until all its children are placed, then resumes in
		/// one pass at the end.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			panelMid = new System.Windows.Forms.Panel();
			panelIntroductorySchoolingDetail = new System.Windows.Forms.Panel();
			panel5 = new Panel();
			validatingM2IndividualGroupLabel = new Label();
			validatingM2ClassLevelLabel = new Label();
			textBoxIntroductorySchoolingMotorFunction2OtherGrade = new TextBox();
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade = new CheckBox();
			labelIntroductorySchoolingMotorFunction2Examination = new Label();
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate = new SimpleDateTimePicker();
			labelIntroductorySchoolingMotorFunction2Grade = new Label();
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Individual = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Group = new CheckBox();
			textBoxIntroductorySchoolingMotorFunction2GroupCount = new TextBox();
			labelIntroductorySchoolingMotorFunction2NumberInGroup = new Label();
			panel4 = new Panel();
			validatingM1ClassLevelLabel = new Label();
			labelValidatingM1IndividualGroup = new Label();
			textBoxIntroductorySchoolingMotorFunction1OtherGrade = new TextBox();
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade = new CheckBox();
			labelIntroductorySchoolingMotorFunction1Examination = new Label();
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate = new SimpleDateTimePicker();
			labelIntroductorySchoolingMotorFunction1Grade = new Label();
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Individual = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Group = new CheckBox();
			textBoxIntroductorySchoolingMotorFunction1GroupCount = new TextBox();
			labelIntroductorySchoolingMotorFunctionNumber1InGroup = new Label();
			panelIntroductorySchoolingMotorFunction2Mid = new Panel();
			checkBoxIntroductorySchoolingMotorFunction2HandGrip = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2HandChosen = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2CatchBall = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Walking = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Jumping = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Balance = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction2Running = new CheckBox();
			panel2 = new Panel();
			validatingM2MotorskillsLabel = new Label();
			checkBoxIntroductorySchoolingMotorFunction2NoComments = new CheckBox();
			labelIntroductorySchoolingMotorFunction2 = new Label();
			panel3 = new Panel();
			checkBoxIntroductorySchoolingMotorFunction2Referral = new CheckBox();
			labelIntroductorySchoolingMotorFunctionHeading = new PrireRel.Controls.Label();
			labelSchooldDevelopmentTactileSensingHeading = new PrireRel.Controls.Label();
			panel12 = new Panel();
			labelReferral = new Label();
			panelIntroductorySchoolingMotorFunction1Mid = new Panel();
			checkBoxIntroductorySchoolingMotorFunction1HandGrip = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1HandChosen = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1CatchBall = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Walking = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Jumping = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Balance = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1Running = new CheckBox();
			panel16 = new Panel();
			labelValidatingLanguage = new Label();
			checkBoxIntroductorySchoolingLanguageNotObserved = new CheckBox();
			checkBoxIntroductorySchoolingLanguageNoComments = new CheckBox();
			labelIntroductorySchoolingLanguage = new Label();
			panel17 = new Panel();
			checkBoxIntroductorySchoolingLanguageReferral = new CheckBox();
			panelIntroductorySchoolingTactileSensingMid = new Panel();
			checkBoxIntroductorySchoolingTactileSensing1PointContact = new CheckBox();
			checkBoxIntroductorySchoolingTactileSensing2PointContact = new CheckBox();
			checkBoxIntroductorySchoolingTactileSensingShapeContact = new CheckBox();
			panel30 = new Panel();
			labelValidatingTactile = new Label();
			checkBoxIntroductorySchoolingTactileSensingNoComments = new CheckBox();
			labelIntroductorySchoolingTactileSensing = new Label();
			checkBoxIntroductorySchoolingTactileSensingNotCompleted = new CheckBox();
			panel31 = new Panel();
			checkBoxIntroductorySchoolingTactileSensingReferral = new CheckBox();
			panel20 = new Panel();
			validatingM1MotorskillsLabel = new Label();
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted = new CheckBox();
			checkBoxIntroductorySchoolingMotorFunction1NoComments = new CheckBox();
			labelIntroductorySchoolingMotorFunction1 = new Label();
			panel8 = new Panel();
			labelIntroductorySchoolingInstructionComments = new Label();
			panel22 = new Panel();
			checkBoxIntroductorySchoolingMotorFunction1Referral = new CheckBox();
			panelIntroductorySchoolingLanguageMid = new Panel();
			checkBoxIntroductorySchoolingLanguageVocabulary = new CheckBox();
			checkBoxIntroductorySchoolingLanguagePronunciation = new CheckBox();
			checkBoxIntroductorySchoolingLanguageStammer = new CheckBox();
			checkBoxIntroductorySchoolingLanguageAsksQuestions = new CheckBox();
			panel9 = new Panel();
			labelIntroductorySchoolingInstruction = new Label();
			introductorySchoolingErrorProvider = new ErrorProvider(components);
			panelBottom = new Panel();
			labelIntroductorySchoolingLastChangedBy = new Label();
			labelIntroductorySchoolingCreatedBy = new Label();
			labelIntroductorySchoolingLastChangedDate = new Label();
			labelIntroductorySchoolingCreatedDate = new Label();
			buttonIntroductorySchoolingSave = new Button();
			labelIntroductorySchoolingCreateDateValue = new Label();
			labelIntroductorySchoolingCreatorValue = new Label();
			labelIntroductorySchoolingLastChangedByValue = new Label();
			labelIntroductorySchoolingLastChangedDateValue = new Label();
			panelTop = new Panel();
			labelIntroductorySchoolingationTactileSensingGrade = new Label();
			simpleDateTimePickerIntroductorySchoolingVisitationdate = new SimpleDateTimePicker();
			textBoxTactileGroupCount = new TextBox();
			label2 = new Label();
			checkBoxTactileGroup = new CheckBox();
			labelValidatingTactileIndividualGroup = new Label();
			checkBoxTactileIndividual = new CheckBox();
			labelValidatingTactileClassLevel = new Label();
			labelIntroductorySchoolingTitle = new Label();
			checkBoxTactileFirstGrade = new CheckBox();
			checkBoxTactileZeroGrade = new CheckBox();
			labelIntroductorySchoolingVisitationdate = new Label();
			labelIntroductorySchoolingCreator = new Label();
			labelctrlTwoMonthCreateDate = new Label();
			guiWatcher1 = new GUIWatcher(components);
			panelMid.SuspendLayout();
			panelIntroductorySchoolingDetail.SuspendLayout();
			panel5.SuspendLayout();
			panel4.SuspendLayout();
			panelIntroductorySchoolingMotorFunction2Mid.SuspendLayout();
			panel2.SuspendLayout();
			panel3.SuspendLayout();
			panel12.SuspendLayout();
			panelIntroductorySchoolingMotorFunction1Mid.SuspendLayout();
			panel16.SuspendLayout();
			panel17.SuspendLayout();
			panelIntroductorySchoolingTactileSensingMid.SuspendLayout();
			panel30.SuspendLayout();
			panel31.SuspendLayout();
			panel20.SuspendLayout();
			panel8.SuspendLayout();
			panel22.SuspendLayout();
			panelIntroductorySchoolingLanguageMid.SuspendLayout();
			panel9.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(introductorySchoolingErrorProvider)).BeginInit();
			panelBottom.SuspendLayout();
			panelTop.SuspendLayout();
			SuspendLayout();
			// 
			// panelMid
			// 
			panelMid.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom)
				| AnchorStyles.Left)
				| AnchorStyles.Right;
			panelMid.Controls.Add(panelIntroductorySchoolingDetail);
			panelMid.Location = new System.Drawing.Point(0, 56);
			panelMid.Name = "panelMid";
			panelMid.Size = new System.Drawing.Size(680, 557);
			panelMid.TabIndex = 1;
			// 
			// panelIntroductorySchoolingDetail
			// 
			panelIntroductorySchoolingDetail.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom)
				| AnchorStyles.Left)
				| AnchorStyles.Right;
			panelIntroductorySchoolingDetail.AutoScroll = true;
			panelIntroductorySchoolingDetail.AutoScrollMinSize = new System.Drawing.Size(675, 464);
			panelIntroductorySchoolingDetail.Controls.Add(panel5);
			panelIntroductorySchoolingDetail.Controls.Add(panel4);
			panelIntroductorySchoolingDetail.Controls.Add(panelIntroductorySchoolingMotorFunction2Mid);
			panelIntroductorySchoolingDetail.Controls.Add(panel2);
			panelIntroductorySchoolingDetail.Controls.Add(panel3);
			panelIntroductorySchoolingDetail.Controls.Add(labelIntroductorySchoolingMotorFunctionHeading);
			panelIntroductorySchoolingDetail.Controls.Add(labelSchooldDevelopmentTactileSensingHeading);
			panelIntroductorySchoolingDetail.Controls.Add(panel12);
			panelIntroductorySchoolingDetail.Controls.Add(panelIntroductorySchoolingMotorFunction1Mid);
			panelIntroductorySchoolingDetail.Controls.Add(panel16);
			panelIntroductorySchoolingDetail.Controls.Add(panel17);
			panelIntroductorySchoolingDetail.Controls.Add(panelIntroductorySchoolingTactileSensingMid);
			panelIntroductorySchoolingDetail.Controls.Add(panel30);
			panelIntroductorySchoolingDetail.Controls.Add(panel31);
			panelIntroductorySchoolingDetail.Controls.Add(panel20);
			panelIntroductorySchoolingDetail.Controls.Add(panel8);
			panelIntroductorySchoolingDetail.Controls.Add(panel22);
			panelIntroductorySchoolingDetail.Controls.Add(panelIntroductorySchoolingLanguageMid);
			panelIntroductorySchoolingDetail.Controls.Add(panel9);
			panelIntroductorySchoolingDetail.Location = new System.Drawing.Point(0, 0);
			panelIntroductorySchoolingDetail.Name = "panelIntroductorySchoolingDetail";
			panelIntroductorySchoolingDetail.Size = new System.Drawing.Size(680, 509);
			panelIntroductorySchoolingDetail.TabIndex = 1;
			// 
			// panel5
			// 
			panel5.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel5.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel5.BackColor2 = System.Drawing.Color.White;
			panel5.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel5.Controls.Add(validatingM2IndividualGroupLabel);
			panel5.Controls.Add(validatingM2ClassLevelLabel);
			panel5.Controls.Add(textBoxIntroductorySchoolingMotorFunction2OtherGrade);
			panel5.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2OtherGrade);
			panel5.Controls.Add(labelIntroductorySchoolingMotorFunction2Examination);
			panel5.Controls.Add(simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate);
			panel5.Controls.Add(labelIntroductorySchoolingMotorFunction2Grade);
			panel5.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2ZeroGrade);
			panel5.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2FirstGrade);
			panel5.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Individual);
			panel5.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Group);
			panel5.Controls.Add(textBoxIntroductorySchoolingMotorFunction2GroupCount);
			panel5.Controls.Add(labelIntroductorySchoolingMotorFunction2NumberInGroup);
			panel5.Location = new System.Drawing.Point(0, 367);
			panel5.Name = "panel5";
			panel5.Size = new System.Drawing.Size(680, 62);
			panel5.TabIndex = 15;
			// 
			// validatingM2IndividualGroupLabel
			// 
			validatingM2IndividualGroupLabel.BackColor = System.Drawing.Color.Transparent;
			validatingM2IndividualGroupLabel.Font = new System.Drawing.Font("Verdana", 7F);
			validatingM2IndividualGroupLabel.ForeColor = System.Drawing.Color.Black;
			validatingM2IndividualGroupLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			validatingM2IndividualGroupLabel.Location = new System.Drawing.Point(175, 38);
			validatingM2IndividualGroupLabel.Name = "validatingM2IndividualGroupLabel";
			validatingM2IndividualGroupLabel.Size = new System.Drawing.Size(10, 16);
			validatingM2IndividualGroupLabel.TabIndex = 18;
			validatingM2IndividualGroupLabel.Text = "A";
			validatingM2IndividualGroupLabel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// validatingM2ClassLevelLabel
			// 
			validatingM2ClassLevelLabel.BackColor = System.Drawing.Color.Transparent;
			validatingM2ClassLevelLabel.Font = new System.Drawing.Font("Verdana", 7F);
			validatingM2ClassLevelLabel.ForeColor = System.Drawing.Color.Black;
			validatingM2ClassLevelLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			validatingM2ClassLevelLabel.Location = new System.Drawing.Point(175, 14);
			validatingM2ClassLevelLabel.Name = "validatingM2ClassLevelLabel";
			validatingM2ClassLevelLabel.Size = new System.Drawing.Size(10, 16);
			validatingM2ClassLevelLabel.TabIndex = 17;
			validatingM2ClassLevelLabel.Text = "A";
			validatingM2ClassLevelLabel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// textBoxIntroductorySchoolingMotorFunction2OtherGrade
			// 
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = false;
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.Font = new System.Drawing.Font("Verdana", 7F);
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.Location = new System.Drawing.Point(632, 8);
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.MaxLength = 1;
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.Name = "textBoxIntroductorySchoolingMotorFunction2OtherGrade";
			guiWatcher1.SetNotifyOnChange(textBoxIntroductorySchoolingMotorFunction2OtherGrade, true);
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.Size = new System.Drawing.Size(24, 19);
			textBoxIntroductorySchoolingMotorFunction2OtherGrade.TabIndex = 6;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2OtherGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Location = new System.Drawing.Point(480, 14);
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Name = "checkBoxIntroductorySchoolingMotorFunction2OtherGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2OtherGrade, true);
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.TabIndex = 5;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Text = "Andet";
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2OtherGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2OtherGrade_CheckedChanged);
			// 
			// labelIntroductorySchoolingMotorFunction2Examination
			// 
			labelIntroductorySchoolingMotorFunction2Examination.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction2Examination.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction2Examination.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction2Examination.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction2Examination.Location = new System.Drawing.Point(8, 16);
			labelIntroductorySchoolingMotorFunction2Examination.Name = "labelIntroductorySchoolingMotorFunction2Examination";
			labelIntroductorySchoolingMotorFunction2Examination.Size = new System.Drawing.Size(112, 16);
			labelIntroductorySchoolingMotorFunction2Examination.TabIndex = 0;
			labelIntroductorySchoolingMotorFunction2Examination.Text = "Undersøgelsesdato";
			// 
			// simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate
			// 
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.BackColor = System.Drawing.Color.White;
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.DateTime = new System.DateTime(((long)(0)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Font = new System.Drawing.Font("Verdana", 7F);
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.FourDigitYear = false;
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Location = new System.Drawing.Point(120, 16);
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Name = "simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate";
			guiWatcher1.SetNotifyOnChange(simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate, true);
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Size = new System.Drawing.Size(53, 16);
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.TabIndex = 1;
			simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Value = new System.DateTime(((long)(0)));
			// 
			// labelIntroductorySchoolingMotorFunction2Grade
			// 
			labelIntroductorySchoolingMotorFunction2Grade.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction2Grade.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction2Grade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction2Grade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction2Grade.Location = new System.Drawing.Point(192, 16);
			labelIntroductorySchoolingMotorFunction2Grade.Name = "labelIntroductorySchoolingMotorFunction2Grade";
			labelIntroductorySchoolingMotorFunction2Grade.Size = new System.Drawing.Size(64, 16);
			labelIntroductorySchoolingMotorFunction2Grade.TabIndex = 2;
			labelIntroductorySchoolingMotorFunction2Grade.Text = "Klassetrin";
			// 
			// checkBoxIntroductorySchoolingMotorFunction2ZeroGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Location = new System.Drawing.Point(264, 16);
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Name = "checkBoxIntroductorySchoolingMotorFunction2ZeroGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2ZeroGrade, true);
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Size = new System.Drawing.Size(48, 16);
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.TabIndex = 3;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Text = "Bh.kl.";
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2Grade_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction2FirstGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Location = new System.Drawing.Point(376, 14);
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Name = "checkBoxIntroductorySchoolingMotorFunction2FirstGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2FirstGrade, true);
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Size = new System.Drawing.Size(48, 16);
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.TabIndex = 4;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Text = "1. kl.";
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2FirstGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2Grade_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Individual
			// 
			checkBoxIntroductorySchoolingMotorFunction2Individual.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Individual.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Individual.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Individual.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Individual.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Individual.Location = new System.Drawing.Point(264, 36);
			checkBoxIntroductorySchoolingMotorFunction2Individual.Name = "checkBoxIntroductorySchoolingMotorFunction2Individual";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Individual, true);
			checkBoxIntroductorySchoolingMotorFunction2Individual.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction2Individual.TabIndex = 7;
			checkBoxIntroductorySchoolingMotorFunction2Individual.Text = "Individuelt";
			checkBoxIntroductorySchoolingMotorFunction2Individual.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Individual.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2Individual.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2Group_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Group
			// 
			checkBoxIntroductorySchoolingMotorFunction2Group.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Group.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Group.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Group.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Group.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Group.Location = new System.Drawing.Point(376, 36);
			checkBoxIntroductorySchoolingMotorFunction2Group.Name = "checkBoxIntroductorySchoolingMotorFunction2Group";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Group, true);
			checkBoxIntroductorySchoolingMotorFunction2Group.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction2Group.TabIndex = 8;
			checkBoxIntroductorySchoolingMotorFunction2Group.Text = "Gruppe";
			checkBoxIntroductorySchoolingMotorFunction2Group.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Group.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2Group.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2Group_CheckedChanged);
			// 
			// textBoxIntroductorySchoolingMotorFunction2GroupCount
			// 
			textBoxIntroductorySchoolingMotorFunction2GroupCount.Enabled = false;
			textBoxIntroductorySchoolingMotorFunction2GroupCount.Font = new System.Drawing.Font("Verdana", 7F);
			textBoxIntroductorySchoolingMotorFunction2GroupCount.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			textBoxIntroductorySchoolingMotorFunction2GroupCount.Location = new System.Drawing.Point(632, 33);
			textBoxIntroductorySchoolingMotorFunction2GroupCount.MaxLength = 2;
			textBoxIntroductorySchoolingMotorFunction2GroupCount.Name = "textBoxIntroductorySchoolingMotorFunction2GroupCount";
			guiWatcher1.SetNotifyOnChange(textBoxIntroductorySchoolingMotorFunction2GroupCount, true);
			textBoxIntroductorySchoolingMotorFunction2GroupCount.Size = new System.Drawing.Size(24, 19);
			textBoxIntroductorySchoolingMotorFunction2GroupCount.TabIndex = 9;
			// 
			// labelIntroductorySchoolingMotorFunction2NumberInGroup
			// 
			labelIntroductorySchoolingMotorFunction2NumberInGroup.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction2NumberInGroup.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction2NumberInGroup.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction2NumberInGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction2NumberInGroup.Location = new System.Drawing.Point(478, 38);
			labelIntroductorySchoolingMotorFunction2NumberInGroup.Name = "labelIntroductorySchoolingMotorFunction2NumberInGroup";
			labelIntroductorySchoolingMotorFunction2NumberInGroup.Size = new System.Drawing.Size(146, 17);
			labelIntroductorySchoolingMotorFunction2NumberInGroup.TabIndex = 7;
			labelIntroductorySchoolingMotorFunction2NumberInGroup.Text = "Hvis gruppe, antal børn";
			// 
			// panel4
			// 
			panel4.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel4.BackColor2 = System.Drawing.Color.White;
			panel4.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel4.Controls.Add(validatingM1ClassLevelLabel);
			panel4.Controls.Add(labelValidatingM1IndividualGroup);
			panel4.Controls.Add(textBoxIntroductorySchoolingMotorFunction1OtherGrade);
			panel4.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1OtherGrade);
			panel4.Controls.Add(labelIntroductorySchoolingMotorFunction1Examination);
			panel4.Controls.Add(simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate);
			panel4.Controls.Add(labelIntroductorySchoolingMotorFunction1Grade);
			panel4.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1ZeroGrade);
			panel4.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1FirstGrade);
			panel4.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Individual);
			panel4.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Group);
			panel4.Controls.Add(textBoxIntroductorySchoolingMotorFunction1GroupCount);
			panel4.Controls.Add(labelIntroductorySchoolingMotorFunctionNumber1InGroup);
			panel4.Location = new System.Drawing.Point(0, 227);
			panel4.Name = "panel4";
			panel4.Size = new System.Drawing.Size(680, 62);
			panel4.TabIndex = 11;
			// 
			// validatingM1ClassLevelLabel
			// 
			validatingM1ClassLevelLabel.BackColor = System.Drawing.Color.Transparent;
			validatingM1ClassLevelLabel.Font = new System.Drawing.Font("Verdana", 7F);
			validatingM1ClassLevelLabel.ForeColor = System.Drawing.Color.Black;
			validatingM1ClassLevelLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			validatingM1ClassLevelLabel.Location = new System.Drawing.Point(175, 14);
			validatingM1ClassLevelLabel.Name = "validatingM1ClassLevelLabel";
			validatingM1ClassLevelLabel.Size = new System.Drawing.Size(10, 16);
			validatingM1ClassLevelLabel.TabIndex = 18;
			validatingM1ClassLevelLabel.Text = "A";
			validatingM1ClassLevelLabel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// labelValidatingM1IndividualGroup
			// 
			labelValidatingM1IndividualGroup.BackColor = System.Drawing.Color.Transparent;
			labelValidatingM1IndividualGroup.Font = new System.Drawing.Font("Verdana", 7F);
			labelValidatingM1IndividualGroup.ForeColor = System.Drawing.Color.Black;
			labelValidatingM1IndividualGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelValidatingM1IndividualGroup.Location = new System.Drawing.Point(175, 36);
			labelValidatingM1IndividualGroup.Name = "labelValidatingM1IndividualGroup";
			labelValidatingM1IndividualGroup.Size = new System.Drawing.Size(10, 16);
			labelValidatingM1IndividualGroup.TabIndex = 17;
			labelValidatingM1IndividualGroup.Text = "A";
			labelValidatingM1IndividualGroup.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// textBoxIntroductorySchoolingMotorFunction1OtherGrade
			// 
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Enabled = false;
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Font = new System.Drawing.Font("Verdana", 7F);
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Location = new System.Drawing.Point(632, 8);
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.MaxLength = 1;
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Name = "textBoxIntroductorySchoolingMotorFunction1OtherGrade";
			guiWatcher1.SetNotifyOnChange(textBoxIntroductorySchoolingMotorFunction1OtherGrade, true);
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Size = new System.Drawing.Size(24, 19);
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.TabIndex = 6;
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.TabStop = false;
			textBoxIntroductorySchoolingMotorFunction1OtherGrade.Visible = false;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1OtherGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Location = new System.Drawing.Point(480, 14);
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Name = "checkBoxIntroductorySchoolingMotorFunction1OtherGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1OtherGrade, true);
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.TabIndex = 5;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.TabStop = false;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Text = "Andet";
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Visible = false;
			checkBoxIntroductorySchoolingMotorFunction1OtherGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1OtherGrade_CheckedChanged);
			// 
			// labelIntroductorySchoolingMotorFunction1Examination
			// 
			labelIntroductorySchoolingMotorFunction1Examination.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction1Examination.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction1Examination.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction1Examination.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction1Examination.Location = new System.Drawing.Point(8, 16);
			labelIntroductorySchoolingMotorFunction1Examination.Name = "labelIntroductorySchoolingMotorFunction1Examination";
			labelIntroductorySchoolingMotorFunction1Examination.Size = new System.Drawing.Size(112, 16);
			labelIntroductorySchoolingMotorFunction1Examination.TabIndex = 0;
			labelIntroductorySchoolingMotorFunction1Examination.Text = "Undersøgelsesdato";
			// 
			// simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate
			// 
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.BackColor = System.Drawing.Color.White;
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.DateTime = new System.DateTime(((long)(0)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Font = new System.Drawing.Font("Verdana", 7F);
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.FourDigitYear = false;
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Location = new System.Drawing.Point(120, 16);
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Name = "simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate";
			guiWatcher1.SetNotifyOnChange(simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate, true);
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Size = new System.Drawing.Size(53, 16);
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.TabIndex = 1;
			simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Value = new System.DateTime(((long)(0)));
			// 
			// labelIntroductorySchoolingMotorFunction1Grade
			// 
			labelIntroductorySchoolingMotorFunction1Grade.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction1Grade.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction1Grade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction1Grade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction1Grade.Location = new System.Drawing.Point(194, 16);
			labelIntroductorySchoolingMotorFunction1Grade.Name = "labelIntroductorySchoolingMotorFunction1Grade";
			labelIntroductorySchoolingMotorFunction1Grade.Size = new System.Drawing.Size(64, 16);
			labelIntroductorySchoolingMotorFunction1Grade.TabIndex = 2;
			labelIntroductorySchoolingMotorFunction1Grade.Text = "Klassetrin";
			// 
			// checkBoxIntroductorySchoolingMotorFunction1ZeroGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Location = new System.Drawing.Point(264, 16);
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Name = "checkBoxIntroductorySchoolingMotorFunction1ZeroGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1ZeroGrade, true);
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Size = new System.Drawing.Size(48, 16);
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.TabIndex = 3;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Text = "Bh.kl.";
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1Grade_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction1FirstGrade
			// 
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Location = new System.Drawing.Point(376, 14);
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Name = "checkBoxIntroductorySchoolingMotorFunction1FirstGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1FirstGrade, true);
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.TabIndex = 4;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Text = "1. kl.";
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1FirstGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1Grade_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Individual
			// 
			checkBoxIntroductorySchoolingMotorFunction1Individual.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Individual.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Individual.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Individual.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Individual.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Individual.Location = new System.Drawing.Point(264, 36);
			checkBoxIntroductorySchoolingMotorFunction1Individual.Name = "checkBoxIntroductorySchoolingMotorFunction1Individual";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Individual, true);
			checkBoxIntroductorySchoolingMotorFunction1Individual.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction1Individual.TabIndex = 7;
			checkBoxIntroductorySchoolingMotorFunction1Individual.Text = "Individuelt";
			checkBoxIntroductorySchoolingMotorFunction1Individual.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Individual.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1Individual.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1Group_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Group
			// 
			checkBoxIntroductorySchoolingMotorFunction1Group.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Group.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Group.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Group.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Group.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Group.Location = new System.Drawing.Point(376, 36);
			checkBoxIntroductorySchoolingMotorFunction1Group.Name = "checkBoxIntroductorySchoolingMotorFunction1Group";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Group, true);
			checkBoxIntroductorySchoolingMotorFunction1Group.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction1Group.TabIndex = 8;
			checkBoxIntroductorySchoolingMotorFunction1Group.Text = "Gruppe";
			checkBoxIntroductorySchoolingMotorFunction1Group.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Group.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1Group.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1Group_CheckedChanged);
			// 
			// textBoxIntroductorySchoolingMotorFunction1GroupCount
			// 
			textBoxIntroductorySchoolingMotorFunction1GroupCount.Enabled = false;
			textBoxIntroductorySchoolingMotorFunction1GroupCount.Font = new System.Drawing.Font("Verdana", 7F);
			textBoxIntroductorySchoolingMotorFunction1GroupCount.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			textBoxIntroductorySchoolingMotorFunction1GroupCount.Location = new System.Drawing.Point(632, 33);
			textBoxIntroductorySchoolingMotorFunction1GroupCount.MaxLength = 2;
			textBoxIntroductorySchoolingMotorFunction1GroupCount.Name = "textBoxIntroductorySchoolingMotorFunction1GroupCount";
			guiWatcher1.SetNotifyOnChange(textBoxIntroductorySchoolingMotorFunction1GroupCount, true);
			textBoxIntroductorySchoolingMotorFunction1GroupCount.Size = new System.Drawing.Size(24, 19);
			textBoxIntroductorySchoolingMotorFunction1GroupCount.TabIndex = 9;
			// 
			// labelIntroductorySchoolingMotorFunctionNumber1InGroup
			// 
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.Location = new System.Drawing.Point(478, 38);
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.Name = "labelIntroductorySchoolingMotorFunctionNumber1InGroup";
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.Size = new System.Drawing.Size(146, 16);
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.TabIndex = 7;
			labelIntroductorySchoolingMotorFunctionNumber1InGroup.Text = "Hvis gruppe, antal børn";
			// 
			// panelIntroductorySchoolingMotorFunction2Mid
			// 
			panelIntroductorySchoolingMotorFunction2Mid.BackColor = System.Drawing.Color.White;
			panelIntroductorySchoolingMotorFunction2Mid.BackColor2 = System.Drawing.Color.White;
			panelIntroductorySchoolingMotorFunction2Mid.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelIntroductorySchoolingMotorFunction2Mid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2HandGrip);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2HandChosen);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2CatchBall);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2RightLegStanding);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Walking);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Jumping);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Balance);
			panelIntroductorySchoolingMotorFunction2Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Running);
			panelIntroductorySchoolingMotorFunction2Mid.Location = new System.Drawing.Point(160, 429);
			panelIntroductorySchoolingMotorFunction2Mid.Name = "panelIntroductorySchoolingMotorFunction2Mid";
			panelIntroductorySchoolingMotorFunction2Mid.Size = new System.Drawing.Size(448, 80);
			panelIntroductorySchoolingMotorFunction2Mid.TabIndex = 17;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2HandGrip
			// 
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Location = new System.Drawing.Point(216, 56);
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Name = "checkBoxIntroductorySchoolingMotorFunction2HandGrip";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2HandGrip, true);
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Size = new System.Drawing.Size(72, 16);
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.TabIndex = 10;
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Text = "Håndgreb";
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2HandGrip.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2HandChosen
			// 
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Location = new System.Drawing.Point(104, 56);
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Name = "checkBoxIntroductorySchoolingMotorFunction2HandChosen";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2HandChosen, true);
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.TabIndex = 9;
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Text = "Valgt hånd";
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2HandChosen.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2CatchBall
			// 
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Location = new System.Drawing.Point(8, 56);
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Name = "checkBoxIntroductorySchoolingMotorFunction2CatchBall";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2CatchBall, true);
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.TabIndex = 8;
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Text = "Gribe bold";
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2CatchBall.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing
			// 
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Location = new System.Drawing.Point(216, 40);
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Name = "checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing, true);
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Size = new System.Drawing.Size(144, 16);
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.TabIndex = 7;
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Text = "Kaste bold venstre hånd";
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding
			// 
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Location = new System.Drawing.Point(216, 24);
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Name = "checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding, true);
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Size = new System.Drawing.Size(128, 16);
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.TabIndex = 5;
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Text = "Stå på venstre ben";
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2RightLegStanding
			// 
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Location = new System.Drawing.Point(8, 24);
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Name = "checkBoxIntroductorySchoolingMotorFunction2RightLegStanding";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2RightLegStanding, true);
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.TabIndex = 4;
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Text = "Stå på højre ben";
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing
			// 
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Location = new System.Drawing.Point(8, 40);
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Name = "checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing, true);
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Size = new System.Drawing.Size(136, 16);
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.TabIndex = 6;
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Text = "Kaste bold højre hånd";
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Walking
			// 
			checkBoxIntroductorySchoolingMotorFunction2Walking.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Walking.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Walking.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Walking.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Walking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Walking.Location = new System.Drawing.Point(8, 8);
			checkBoxIntroductorySchoolingMotorFunction2Walking.Name = "checkBoxIntroductorySchoolingMotorFunction2Walking";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Walking, true);
			checkBoxIntroductorySchoolingMotorFunction2Walking.Size = new System.Drawing.Size(48, 16);
			checkBoxIntroductorySchoolingMotorFunction2Walking.TabIndex = 0;
			checkBoxIntroductorySchoolingMotorFunction2Walking.Text = "Gang";
			checkBoxIntroductorySchoolingMotorFunction2Walking.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Walking.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Jumping
			// 
			checkBoxIntroductorySchoolingMotorFunction2Jumping.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Jumping.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Jumping.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Jumping.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Location = new System.Drawing.Point(104, 8);
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Name = "checkBoxIntroductorySchoolingMotorFunction2Jumping";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Jumping, true);
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction2Jumping.TabIndex = 1;
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Text = "Hoppe";
			checkBoxIntroductorySchoolingMotorFunction2Jumping.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Jumping.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Balance
			// 
			checkBoxIntroductorySchoolingMotorFunction2Balance.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Balance.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Balance.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Balance.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Balance.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Balance.Location = new System.Drawing.Point(216, 8);
			checkBoxIntroductorySchoolingMotorFunction2Balance.Name = "checkBoxIntroductorySchoolingMotorFunction2Balance";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Balance, true);
			checkBoxIntroductorySchoolingMotorFunction2Balance.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction2Balance.TabIndex = 2;
			checkBoxIntroductorySchoolingMotorFunction2Balance.Text = "Balance";
			checkBoxIntroductorySchoolingMotorFunction2Balance.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Balance.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Running
			// 
			checkBoxIntroductorySchoolingMotorFunction2Running.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Running.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Running.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Running.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Running.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Running.Location = new System.Drawing.Point(320, 8);
			checkBoxIntroductorySchoolingMotorFunction2Running.Name = "checkBoxIntroductorySchoolingMotorFunction2Running";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Running, true);
			checkBoxIntroductorySchoolingMotorFunction2Running.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingMotorFunction2Running.TabIndex = 3;
			checkBoxIntroductorySchoolingMotorFunction2Running.Text = "Gadedrengeløb";
			checkBoxIntroductorySchoolingMotorFunction2Running.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Running.Value = choices.undetermined;
			// 
			// panel2
			// 
			panel2.BackColor = System.Drawing.Color.White;
			panel2.BackColor2 = System.Drawing.Color.White;
			panel2.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel2.Controls.Add(validatingM2MotorskillsLabel);
			panel2.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2NoComments);
			panel2.Controls.Add(labelIntroductorySchoolingMotorFunction2);
			panel2.Location = new System.Drawing.Point(0, 429);
			panel2.Name = "panel2";
			panel2.Size = new System.Drawing.Size(160, 80);
			panel2.TabIndex = 16;
			// 
			// validatingM2MotorskillsLabel
			// 
			validatingM2MotorskillsLabel.BackColor = System.Drawing.Color.Transparent;
			validatingM2MotorskillsLabel.Font = new System.Drawing.Font("Verdana", 7F);
			validatingM2MotorskillsLabel.ForeColor = System.Drawing.Color.Black;
			validatingM2MotorskillsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			validatingM2MotorskillsLabel.Location = new System.Drawing.Point(120, 8);
			validatingM2MotorskillsLabel.Name = "validatingM2MotorskillsLabel";
			validatingM2MotorskillsLabel.Size = new System.Drawing.Size(10, 16);
			validatingM2MotorskillsLabel.TabIndex = 17;
			validatingM2MotorskillsLabel.Text = "A";
			validatingM2MotorskillsLabel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// checkBoxIntroductorySchoolingMotorFunction2NoComments
			// 
			checkBoxIntroductorySchoolingMotorFunction2NoComments.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2NoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2NoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Location = new System.Drawing.Point(8, 32);
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Name = "checkBoxIntroductorySchoolingMotorFunction2NoComments";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2NoComments, true);
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Size = new System.Drawing.Size(136, 16);
			checkBoxIntroductorySchoolingMotorFunction2NoComments.TabIndex = 1;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Text = "Ingen bemærkninger";
			checkBoxIntroductorySchoolingMotorFunction2NoComments.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction2NoComments.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction2NoFill_CheckedChanged);
			// 
			// labelIntroductorySchoolingMotorFunction2
			// 
			labelIntroductorySchoolingMotorFunction2.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction2.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction2.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingMotorFunction2.Name = "labelIntroductorySchoolingMotorFunction2";
			labelIntroductorySchoolingMotorFunction2.Size = new System.Drawing.Size(104, 16);
			labelIntroductorySchoolingMotorFunction2.TabIndex = 0;
			labelIntroductorySchoolingMotorFunction2.Text = "Motorik opfølgning";
			// 
			// panel3
			// 
			panel3.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel3.BackColor = System.Drawing.Color.White;
			panel3.BackColor2 = System.Drawing.Color.White;
			panel3.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel3.Controls.Add(checkBoxIntroductorySchoolingMotorFunction2Referral);
			panel3.Location = new System.Drawing.Point(608, 429);
			panel3.Name = "panel3";
			panel3.Size = new System.Drawing.Size(72, 80);
			panel3.TabIndex = 18;
			// 
			// checkBoxIntroductorySchoolingMotorFunction2Referral
			// 
			checkBoxIntroductorySchoolingMotorFunction2Referral.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction2Referral.Enabled = false;
			checkBoxIntroductorySchoolingMotorFunction2Referral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction2Referral.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction2Referral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction2Referral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction2Referral.Location = new System.Drawing.Point(8, 32);
			checkBoxIntroductorySchoolingMotorFunction2Referral.Name = "checkBoxIntroductorySchoolingMotorFunction2Referral";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction2Referral, true);
			checkBoxIntroductorySchoolingMotorFunction2Referral.Size = new System.Drawing.Size(62, 16);
			checkBoxIntroductorySchoolingMotorFunction2Referral.TabIndex = 0;
			checkBoxIntroductorySchoolingMotorFunction2Referral.Text = "Henvist";
			checkBoxIntroductorySchoolingMotorFunction2Referral.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction2Referral.Value = choices.undetermined;
			// 
			// labelIntroductorySchoolingMotorFunctionHeading
			// 
			labelIntroductorySchoolingMotorFunctionHeading.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			labelIntroductorySchoolingMotorFunctionHeading.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
			labelIntroductorySchoolingMotorFunctionHeading.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunctionHeading.ImageAlign = System.Drawing.ContentAlignment.TopCenter;
			labelIntroductorySchoolingMotorFunctionHeading.Location = new System.Drawing.Point(0, 208);
			labelIntroductorySchoolingMotorFunctionHeading.Name = "labelIntroductorySchoolingMotorFunctionHeading";
			labelIntroductorySchoolingMotorFunctionHeading.Size = new System.Drawing.Size(680, 19);
			labelIntroductorySchoolingMotorFunctionHeading.TabIndex = 10;
			labelIntroductorySchoolingMotorFunctionHeading.Text = "M o t o r i k";
			labelIntroductorySchoolingMotorFunctionHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelSchooldDevelopmentTactileSensingHeading
			// 
			labelSchooldDevelopmentTactileSensingHeading.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			labelSchooldDevelopmentTactileSensingHeading.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
			labelSchooldDevelopmentTactileSensingHeading.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelSchooldDevelopmentTactileSensingHeading.Location = new System.Drawing.Point(0, 0);
			labelSchooldDevelopmentTactileSensingHeading.Name = "labelSchooldDevelopmentTactileSensingHeading";
			labelSchooldDevelopmentTactileSensingHeading.Size = new System.Drawing.Size(680, 16);
			labelSchooldDevelopmentTactileSensingHeading.TabIndex = 0;
			labelSchooldDevelopmentTactileSensingHeading.Text = "T a k t i l   s a n s ,   s p r o g";
			labelSchooldDevelopmentTactileSensingHeading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// panel12
			// 
			panel12.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel12.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel12.BackColor2 = System.Drawing.Color.White;
			panel12.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel12.Controls.Add(labelReferral);
			panel12.Location = new System.Drawing.Point(608, 16);
			panel12.Name = "panel12";
			panel12.Size = new System.Drawing.Size(72, 40);
			panel12.TabIndex = 3;
			// 
			// labelReferral
			// 
			labelReferral.BackColor = System.Drawing.Color.Transparent;
			labelReferral.Font = new System.Drawing.Font("Verdana", 7F);
			labelReferral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelReferral.Location = new System.Drawing.Point(16, 12);
			labelReferral.Name = "labelReferral";
			labelReferral.Size = new System.Drawing.Size(44, 16);
			labelReferral.TabIndex = 0;
			labelReferral.Text = "Henvist";
			// 
			// panelIntroductorySchoolingMotorFunction1Mid
			// 
			panelIntroductorySchoolingMotorFunction1Mid.BackColor = System.Drawing.Color.White;
			panelIntroductorySchoolingMotorFunction1Mid.BackColor2 = System.Drawing.Color.White;
			panelIntroductorySchoolingMotorFunction1Mid.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelIntroductorySchoolingMotorFunction1Mid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1HandGrip);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1HandChosen);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1CatchBall);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1RightLegStanding);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Walking);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Jumping);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Balance);
			panelIntroductorySchoolingMotorFunction1Mid.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Running);
			panelIntroductorySchoolingMotorFunction1Mid.Location = new System.Drawing.Point(160, 289);
			panelIntroductorySchoolingMotorFunction1Mid.Name = "panelIntroductorySchoolingMotorFunction1Mid";
			panelIntroductorySchoolingMotorFunction1Mid.Size = new System.Drawing.Size(448, 78);
			panelIntroductorySchoolingMotorFunction1Mid.TabIndex = 13;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1HandGrip
			// 
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Location = new System.Drawing.Point(216, 56);
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Name = "checkBoxIntroductorySchoolingMotorFunction1HandGrip";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1HandGrip, true);
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Size = new System.Drawing.Size(72, 16);
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.TabIndex = 10;
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Text = "Håndgreb";
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1HandGrip.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1HandChosen
			// 
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Location = new System.Drawing.Point(104, 56);
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Name = "checkBoxIntroductorySchoolingMotorFunction1HandChosen";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1HandChosen, true);
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.TabIndex = 9;
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Text = "Valgt hånd";
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1HandChosen.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1CatchBall
			// 
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Location = new System.Drawing.Point(8, 56);
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Name = "checkBoxIntroductorySchoolingMotorFunction1CatchBall";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1CatchBall, true);
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Size = new System.Drawing.Size(80, 16);
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.TabIndex = 8;
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Text = "Gribe bold";
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1CatchBall.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing
			// 
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Location = new System.Drawing.Point(216, 40);
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Name = "checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing, true);
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Size = new System.Drawing.Size(152, 16);
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.TabIndex = 7;
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Text = "Kaste bold venstre hånd";
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding
			// 
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Location = new System.Drawing.Point(216, 24);
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Name = "checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding, true);
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Size = new System.Drawing.Size(128, 16);
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.TabIndex = 5;
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Text = "Stå på venstre ben";
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1RightLegStanding
			// 
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Location = new System.Drawing.Point(8, 24);
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Name = "checkBoxIntroductorySchoolingMotorFunction1RightLegStanding";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1RightLegStanding, true);
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.TabIndex = 4;
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Text = "Stå på højre ben";
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing
			// 
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Location = new System.Drawing.Point(8, 40);
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Name = "checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing, true);
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Size = new System.Drawing.Size(136, 16);
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.TabIndex = 6;
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Text = "Kaste bold højre hånd";
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Walking
			// 
			checkBoxIntroductorySchoolingMotorFunction1Walking.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Walking.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Walking.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Walking.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Walking.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Walking.Location = new System.Drawing.Point(8, 8);
			checkBoxIntroductorySchoolingMotorFunction1Walking.Name = "checkBoxIntroductorySchoolingMotorFunction1Walking";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Walking, true);
			checkBoxIntroductorySchoolingMotorFunction1Walking.Size = new System.Drawing.Size(48, 16);
			checkBoxIntroductorySchoolingMotorFunction1Walking.TabIndex = 0;
			checkBoxIntroductorySchoolingMotorFunction1Walking.Text = "Gang";
			checkBoxIntroductorySchoolingMotorFunction1Walking.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Walking.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Jumping
			// 
			checkBoxIntroductorySchoolingMotorFunction1Jumping.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Jumping.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Jumping.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Jumping.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Location = new System.Drawing.Point(104, 8);
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Name = "checkBoxIntroductorySchoolingMotorFunction1Jumping";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Jumping, true);
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction1Jumping.TabIndex = 1;
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Text = "Hoppe";
			checkBoxIntroductorySchoolingMotorFunction1Jumping.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Jumping.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Balance
			// 
			checkBoxIntroductorySchoolingMotorFunction1Balance.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Balance.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Balance.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Balance.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Balance.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Balance.Location = new System.Drawing.Point(216, 8);
			checkBoxIntroductorySchoolingMotorFunction1Balance.Name = "checkBoxIntroductorySchoolingMotorFunction1Balance";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Balance, true);
			checkBoxIntroductorySchoolingMotorFunction1Balance.Size = new System.Drawing.Size(64, 16);
			checkBoxIntroductorySchoolingMotorFunction1Balance.TabIndex = 2;
			checkBoxIntroductorySchoolingMotorFunction1Balance.Text = "Balance";
			checkBoxIntroductorySchoolingMotorFunction1Balance.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Balance.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Running
			// 
			checkBoxIntroductorySchoolingMotorFunction1Running.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Running.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Running.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Running.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Running.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Running.Location = new System.Drawing.Point(320, 8);
			checkBoxIntroductorySchoolingMotorFunction1Running.Name = "checkBoxIntroductorySchoolingMotorFunction1Running";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Running, true);
			checkBoxIntroductorySchoolingMotorFunction1Running.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingMotorFunction1Running.TabIndex = 3;
			checkBoxIntroductorySchoolingMotorFunction1Running.Text = "Gadedrengeløb";
			checkBoxIntroductorySchoolingMotorFunction1Running.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Running.Value = choices.undetermined;
			// 
			// panel16
			// 
			panel16.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel16.BackColor2 = System.Drawing.Color.White;
			panel16.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel16.Controls.Add(labelValidatingLanguage);
			panel16.Controls.Add(checkBoxIntroductorySchoolingLanguageNotObserved);
			panel16.Controls.Add(checkBoxIntroductorySchoolingLanguageNoComments);
			panel16.Controls.Add(labelIntroductorySchoolingLanguage);
			panel16.Location = new System.Drawing.Point(0, 120);
			panel16.Name = "panel16";
			panel16.Size = new System.Drawing.Size(160, 88);
			panel16.TabIndex = 7;
			// 
			// labelValidatingLanguage
			// 
			labelValidatingLanguage.BackColor = System.Drawing.Color.Transparent;
			labelValidatingLanguage.Font = new System.Drawing.Font("Verdana", 7F);
			labelValidatingLanguage.ForeColor = System.Drawing.Color.Black;
			labelValidatingLanguage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelValidatingLanguage.Location = new System.Drawing.Point(120, 32);
			labelValidatingLanguage.Name = "labelValidatingLanguage";
			labelValidatingLanguage.Size = new System.Drawing.Size(10, 16);
			labelValidatingLanguage.TabIndex = 17;
			labelValidatingLanguage.Text = "A";
			labelValidatingLanguage.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// checkBoxIntroductorySchoolingLanguageNotObserved
			// 
			checkBoxIntroductorySchoolingLanguageNotObserved.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageNotObserved.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageNotObserved.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageNotObserved.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageNotObserved.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageNotObserved.Location = new System.Drawing.Point(8, 64);
			checkBoxIntroductorySchoolingLanguageNotObserved.Name = "checkBoxIntroductorySchoolingLanguageNotObserved";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageNotObserved, true);
			checkBoxIntroductorySchoolingLanguageNotObserved.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingLanguageNotObserved.TabIndex = 2;
			checkBoxIntroductorySchoolingLanguageNotObserved.Text = "Ikke observeret";
			checkBoxIntroductorySchoolingLanguageNotObserved.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageNotObserved.Value = choices.undetermined;
			checkBoxIntroductorySchoolingLanguageNotObserved.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingLanguageNoFill_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingLanguageNoComments
			// 
			checkBoxIntroductorySchoolingLanguageNoComments.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageNoComments.Location = new System.Drawing.Point(8, 48);
			checkBoxIntroductorySchoolingLanguageNoComments.Name = "checkBoxIntroductorySchoolingLanguageNoComments";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageNoComments, true);
			checkBoxIntroductorySchoolingLanguageNoComments.Size = new System.Drawing.Size(140, 16);
			checkBoxIntroductorySchoolingLanguageNoComments.TabIndex = 1;
			checkBoxIntroductorySchoolingLanguageNoComments.Text = "Ingen bemærkninger";
			checkBoxIntroductorySchoolingLanguageNoComments.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageNoComments.Value = choices.undetermined;
			checkBoxIntroductorySchoolingLanguageNoComments.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingLanguageNoFill_CheckedChanged);
			// 
			// labelIntroductorySchoolingLanguage
			// 
			labelIntroductorySchoolingLanguage.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingLanguage.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingLanguage.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingLanguage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingLanguage.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingLanguage.Name = "labelIntroductorySchoolingLanguage";
			labelIntroductorySchoolingLanguage.Size = new System.Drawing.Size(146, 40);
			labelIntroductorySchoolingLanguage.TabIndex = 0;
			labelIntroductorySchoolingLanguage.Text = "Sprog observationer i forbindelse med undersøgelsen";
			// 
			// panel17
			// 
			panel17.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel17.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel17.BackColor2 = System.Drawing.Color.White;
			panel17.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel17.Controls.Add(checkBoxIntroductorySchoolingLanguageReferral);
			panel17.Location = new System.Drawing.Point(608, 120);
			panel17.Name = "panel17";
			panel17.Size = new System.Drawing.Size(72, 88);
			panel17.TabIndex = 9;
			// 
			// checkBoxIntroductorySchoolingLanguageReferral
			// 
			checkBoxIntroductorySchoolingLanguageReferral.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageReferral.Enabled = false;
			checkBoxIntroductorySchoolingLanguageReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageReferral.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageReferral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageReferral.Location = new System.Drawing.Point(8, 32);
			checkBoxIntroductorySchoolingLanguageReferral.Name = "checkBoxIntroductorySchoolingLanguageReferral";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageReferral, true);
			checkBoxIntroductorySchoolingLanguageReferral.Size = new System.Drawing.Size(62, 16);
			checkBoxIntroductorySchoolingLanguageReferral.TabIndex = 0;
			checkBoxIntroductorySchoolingLanguageReferral.Text = "Henvist";
			checkBoxIntroductorySchoolingLanguageReferral.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageReferral.Value = choices.undetermined;
			// 
			// panelIntroductorySchoolingTactileSensingMid
			// 
			panelIntroductorySchoolingTactileSensingMid.BackColor = System.Drawing.Color.White;
			panelIntroductorySchoolingTactileSensingMid.BackColor2 = System.Drawing.Color.White;
			panelIntroductorySchoolingTactileSensingMid.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelIntroductorySchoolingTactileSensingMid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelIntroductorySchoolingTactileSensingMid.Controls.Add(checkBoxIntroductorySchoolingTactileSensing1PointContact);
			panelIntroductorySchoolingTactileSensingMid.Controls.Add(checkBoxIntroductorySchoolingTactileSensing2PointContact);
			panelIntroductorySchoolingTactileSensingMid.Controls.Add(checkBoxIntroductorySchoolingTactileSensingShapeContact);
			panelIntroductorySchoolingTactileSensingMid.Location = new System.Drawing.Point(160, 56);
			panelIntroductorySchoolingTactileSensingMid.Name = "panelIntroductorySchoolingTactileSensingMid";
			panelIntroductorySchoolingTactileSensingMid.Size = new System.Drawing.Size(448, 64);
			panelIntroductorySchoolingTactileSensingMid.TabIndex = 5;
			// 
			// checkBoxIntroductorySchoolingTactileSensing1PointContact
			// 
			checkBoxIntroductorySchoolingTactileSensing1PointContact.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensing1PointContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensing1PointContact.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensing1PointContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Location = new System.Drawing.Point(8, 8);
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Name = "checkBoxIntroductorySchoolingTactileSensing1PointContact";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensing1PointContact, true);
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Size = new System.Drawing.Size(152, 16);
			checkBoxIntroductorySchoolingTactileSensing1PointContact.TabIndex = 0;
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Text = "Skelne 1 punkts berøring";
			checkBoxIntroductorySchoolingTactileSensing1PointContact.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensing1PointContact.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingTactileSensing2PointContact
			// 
			checkBoxIntroductorySchoolingTactileSensing2PointContact.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensing2PointContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensing2PointContact.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensing2PointContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Location = new System.Drawing.Point(168, 8);
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Name = "checkBoxIntroductorySchoolingTactileSensing2PointContact";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensing2PointContact, true);
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Size = new System.Drawing.Size(144, 16);
			checkBoxIntroductorySchoolingTactileSensing2PointContact.TabIndex = 1;
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Text = "Skelne 2 punkts berøring";
			checkBoxIntroductorySchoolingTactileSensing2PointContact.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensing2PointContact.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingTactileSensingShapeContact
			// 
			checkBoxIntroductorySchoolingTactileSensingShapeContact.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensingShapeContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensingShapeContact.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensingShapeContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Location = new System.Drawing.Point(320, 8);
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Name = "checkBoxIntroductorySchoolingTactileSensingShapeContact";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensingShapeContact, true);
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Size = new System.Drawing.Size(88, 16);
			checkBoxIntroductorySchoolingTactileSensingShapeContact.TabIndex = 2;
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Text = "Mærke former";
			checkBoxIntroductorySchoolingTactileSensingShapeContact.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensingShapeContact.Value = choices.undetermined;
			// 
			// panel30
			// 
			panel30.BackColor = System.Drawing.Color.White;
			panel30.BackColor2 = System.Drawing.Color.White;
			panel30.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel30.Controls.Add(labelValidatingTactile);
			panel30.Controls.Add(checkBoxIntroductorySchoolingTactileSensingNoComments);
			panel30.Controls.Add(labelIntroductorySchoolingTactileSensing);
			panel30.Controls.Add(checkBoxIntroductorySchoolingTactileSensingNotCompleted);
			panel30.Location = new System.Drawing.Point(0, 56);
			panel30.Name = "panel30";
			panel30.Size = new System.Drawing.Size(160, 64);
			panel30.TabIndex = 4;
			// 
			// labelValidatingTactile
			// 
			labelValidatingTactile.BackColor = System.Drawing.Color.Transparent;
			labelValidatingTactile.Font = new System.Drawing.Font("Verdana", 7F);
			labelValidatingTactile.ForeColor = System.Drawing.Color.Black;
			labelValidatingTactile.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelValidatingTactile.Location = new System.Drawing.Point(120, 8);
			labelValidatingTactile.Name = "labelValidatingTactile";
			labelValidatingTactile.Size = new System.Drawing.Size(10, 16);
			labelValidatingTactile.TabIndex = 17;
			labelValidatingTactile.Text = "A";
			labelValidatingTactile.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// checkBoxIntroductorySchoolingTactileSensingNoComments
			// 
			checkBoxIntroductorySchoolingTactileSensingNoComments.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensingNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensingNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensingNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensingNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensingNoComments.Location = new System.Drawing.Point(8, 24);
			checkBoxIntroductorySchoolingTactileSensingNoComments.Name = "checkBoxIntroductorySchoolingTactileSensingNoComments";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensingNoComments, true);
			checkBoxIntroductorySchoolingTactileSensingNoComments.Size = new System.Drawing.Size(134, 16);
			checkBoxIntroductorySchoolingTactileSensingNoComments.TabIndex = 1;
			checkBoxIntroductorySchoolingTactileSensingNoComments.Text = "Ingen bemærkninger";
			checkBoxIntroductorySchoolingTactileSensingNoComments.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensingNoComments.Value = choices.undetermined;
			checkBoxIntroductorySchoolingTactileSensingNoComments.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingTactileSensingNoFill_CheckedChanged);
			// 
			// labelIntroductorySchoolingTactileSensing
			// 
			labelIntroductorySchoolingTactileSensing.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingTactileSensing.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingTactileSensing.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingTactileSensing.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingTactileSensing.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingTactileSensing.Name = "labelIntroductorySchoolingTactileSensing";
			labelIntroductorySchoolingTactileSensing.Size = new System.Drawing.Size(144, 16);
			labelIntroductorySchoolingTactileSensing.TabIndex = 0;
			labelIntroductorySchoolingTactileSensing.Text = "Taktil sans";
			// 
			// checkBoxIntroductorySchoolingTactileSensingNotCompleted
			// 
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Location = new System.Drawing.Point(8, 40);
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Name = "checkBoxIntroductorySchoolingTactileSensingNotCompleted";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensingNotCompleted, true);
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Size = new System.Drawing.Size(102, 16);
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.TabIndex = 2;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Text = "Ikke udført";
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.TextAlign = System.Drawing.ContentAlignment.TopLeft;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.Value = choices.undetermined;
			checkBoxIntroductorySchoolingTactileSensingNotCompleted.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingTactileSensingNoFill_CheckedChanged);
			// 
			// panel31
			// 
			panel31.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel31.BackColor = System.Drawing.Color.White;
			panel31.BackColor2 = System.Drawing.Color.White;
			panel31.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel31.Controls.Add(checkBoxIntroductorySchoolingTactileSensingReferral);
			panel31.Location = new System.Drawing.Point(608, 56);
			panel31.Name = "panel31";
			panel31.Size = new System.Drawing.Size(72, 64);
			panel31.TabIndex = 6;
			// 
			// checkBoxIntroductorySchoolingTactileSensingReferral
			// 
			checkBoxIntroductorySchoolingTactileSensingReferral.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingTactileSensingReferral.Enabled = false;
			checkBoxIntroductorySchoolingTactileSensingReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingTactileSensingReferral.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingTactileSensingReferral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingTactileSensingReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingTactileSensingReferral.Location = new System.Drawing.Point(8, 16);
			checkBoxIntroductorySchoolingTactileSensingReferral.Name = "checkBoxIntroductorySchoolingTactileSensingReferral";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingTactileSensingReferral, true);
			checkBoxIntroductorySchoolingTactileSensingReferral.Size = new System.Drawing.Size(62, 16);
			checkBoxIntroductorySchoolingTactileSensingReferral.TabIndex = 0;
			checkBoxIntroductorySchoolingTactileSensingReferral.Text = "Henvist";
			checkBoxIntroductorySchoolingTactileSensingReferral.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingTactileSensingReferral.Value = choices.undetermined;
			// 
			// panel20
			// 
			panel20.BackColor = System.Drawing.Color.White;
			panel20.BackColor2 = System.Drawing.Color.White;
			panel20.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel20.Controls.Add(validatingM1MotorskillsLabel);
			panel20.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1NotCompleted);
			panel20.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1NoComments);
			panel20.Controls.Add(labelIntroductorySchoolingMotorFunction1);
			panel20.Location = new System.Drawing.Point(0, 289);
			panel20.Name = "panel20";
			panel20.Size = new System.Drawing.Size(160, 78);
			panel20.TabIndex = 12;
			// 
			// validatingM1MotorskillsLabel
			// 
			validatingM1MotorskillsLabel.BackColor = System.Drawing.Color.Transparent;
			validatingM1MotorskillsLabel.Font = new System.Drawing.Font("Verdana", 7F);
			validatingM1MotorskillsLabel.ForeColor = System.Drawing.Color.Black;
			validatingM1MotorskillsLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			validatingM1MotorskillsLabel.Location = new System.Drawing.Point(120, 10);
			validatingM1MotorskillsLabel.Name = "validatingM1MotorskillsLabel";
			validatingM1MotorskillsLabel.Size = new System.Drawing.Size(10, 16);
			validatingM1MotorskillsLabel.TabIndex = 17;
			validatingM1MotorskillsLabel.Text = "A";
			validatingM1MotorskillsLabel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// checkBoxIntroductorySchoolingMotorFunction1NotCompleted
			// 
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Location = new System.Drawing.Point(8, 48);
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Name = "checkBoxIntroductorySchoolingMotorFunction1NotCompleted";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1NotCompleted, true);
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Size = new System.Drawing.Size(102, 16);
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.TabIndex = 2;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Text = "Ikke udført";
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.TextAlign = System.Drawing.ContentAlignment.TopLeft;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1NotCompleted.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1NoFill_CheckedChanged);
			// 
			// checkBoxIntroductorySchoolingMotorFunction1NoComments
			// 
			checkBoxIntroductorySchoolingMotorFunction1NoComments.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1NoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1NoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Location = new System.Drawing.Point(8, 32);
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Name = "checkBoxIntroductorySchoolingMotorFunction1NoComments";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1NoComments, true);
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Size = new System.Drawing.Size(136, 16);
			checkBoxIntroductorySchoolingMotorFunction1NoComments.TabIndex = 1;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Text = "Ingen bemærkninger";
			checkBoxIntroductorySchoolingMotorFunction1NoComments.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.Value = choices.undetermined;
			checkBoxIntroductorySchoolingMotorFunction1NoComments.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingMotorFunction1NoFill_CheckedChanged);
			// 
			// labelIntroductorySchoolingMotorFunction1
			// 
			labelIntroductorySchoolingMotorFunction1.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingMotorFunction1.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingMotorFunction1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingMotorFunction1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingMotorFunction1.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingMotorFunction1.Name = "labelIntroductorySchoolingMotorFunction1";
			labelIntroductorySchoolingMotorFunction1.Size = new System.Drawing.Size(104, 16);
			labelIntroductorySchoolingMotorFunction1.TabIndex = 0;
			labelIntroductorySchoolingMotorFunction1.Text = "Motorik";
			// 
			// panel8
			// 
			panel8.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel8.BackColor2 = System.Drawing.Color.White;
			panel8.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel8.Controls.Add(labelIntroductorySchoolingInstructionComments);
			panel8.Location = new System.Drawing.Point(160, 16);
			panel8.Name = "panel8";
			panel8.Size = new System.Drawing.Size(448, 40);
			panel8.TabIndex = 2;
			// 
			// labelIntroductorySchoolingInstructionComments
			// 
			labelIntroductorySchoolingInstructionComments.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingInstructionComments.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingInstructionComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingInstructionComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingInstructionComments.Location = new System.Drawing.Point(80, 8);
			labelIntroductorySchoolingInstructionComments.Name = "labelIntroductorySchoolingInstructionComments";
			labelIntroductorySchoolingInstructionComments.Size = new System.Drawing.Size(296, 16);
			labelIntroductorySchoolingInstructionComments.TabIndex = 0;
			labelIntroductorySchoolingInstructionComments.Text = "Bemærkninger = et eller flere kryds i denne kolonne";
			// 
			// panel22
			// 
			panel22.Anchor = ((AnchorStyles.Top | AnchorStyles.Left)
				| AnchorStyles.Right);
			panel22.BackColor = System.Drawing.Color.White;
			panel22.BackColor2 = System.Drawing.Color.White;
			panel22.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel22.Controls.Add(checkBoxIntroductorySchoolingMotorFunction1Referral);
			panel22.Location = new System.Drawing.Point(608, 289);
			panel22.Name = "panel22";
			panel22.Size = new System.Drawing.Size(72, 78);
			panel22.TabIndex = 14;
			// 
			// checkBoxIntroductorySchoolingMotorFunction1Referral
			// 
			checkBoxIntroductorySchoolingMotorFunction1Referral.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingMotorFunction1Referral.Enabled = false;
			checkBoxIntroductorySchoolingMotorFunction1Referral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingMotorFunction1Referral.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingMotorFunction1Referral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingMotorFunction1Referral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingMotorFunction1Referral.Location = new System.Drawing.Point(8, 32);
			checkBoxIntroductorySchoolingMotorFunction1Referral.Name = "checkBoxIntroductorySchoolingMotorFunction1Referral";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingMotorFunction1Referral, true);
			checkBoxIntroductorySchoolingMotorFunction1Referral.Size = new System.Drawing.Size(62, 16);
			checkBoxIntroductorySchoolingMotorFunction1Referral.TabIndex = 0;
			checkBoxIntroductorySchoolingMotorFunction1Referral.Text = "Henvist";
			checkBoxIntroductorySchoolingMotorFunction1Referral.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingMotorFunction1Referral.Value = choices.undetermined;
			// 
			// panelIntroductorySchoolingLanguageMid
			// 
			panelIntroductorySchoolingLanguageMid.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panelIntroductorySchoolingLanguageMid.BackColor2 = System.Drawing.Color.White;
			panelIntroductorySchoolingLanguageMid.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelIntroductorySchoolingLanguageMid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelIntroductorySchoolingLanguageMid.Controls.Add(checkBoxIntroductorySchoolingLanguageVocabulary);
			panelIntroductorySchoolingLanguageMid.Controls.Add(checkBoxIntroductorySchoolingLanguagePronunciation);
			panelIntroductorySchoolingLanguageMid.Controls.Add(checkBoxIntroductorySchoolingLanguageStammer);
			panelIntroductorySchoolingLanguageMid.Controls.Add(checkBoxIntroductorySchoolingLanguageAsksQuestions);
			panelIntroductorySchoolingLanguageMid.Location = new System.Drawing.Point(160, 120);
			panelIntroductorySchoolingLanguageMid.Name = "panelIntroductorySchoolingLanguageMid";
			panelIntroductorySchoolingLanguageMid.Size = new System.Drawing.Size(448, 88);
			panelIntroductorySchoolingLanguageMid.TabIndex = 8;
			// 
			// checkBoxIntroductorySchoolingLanguageVocabulary
			// 
			checkBoxIntroductorySchoolingLanguageVocabulary.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageVocabulary.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageVocabulary.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageVocabulary.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageVocabulary.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageVocabulary.Location = new System.Drawing.Point(216, 8);
			checkBoxIntroductorySchoolingLanguageVocabulary.Name = "checkBoxIntroductorySchoolingLanguageVocabulary";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageVocabulary, true);
			checkBoxIntroductorySchoolingLanguageVocabulary.Size = new System.Drawing.Size(102, 16);
			checkBoxIntroductorySchoolingLanguageVocabulary.TabIndex = 2;
			checkBoxIntroductorySchoolingLanguageVocabulary.Text = "Sproganvendelse";
			checkBoxIntroductorySchoolingLanguageVocabulary.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageVocabulary.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingLanguagePronunciation
			// 
			checkBoxIntroductorySchoolingLanguagePronunciation.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguagePronunciation.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguagePronunciation.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguagePronunciation.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguagePronunciation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguagePronunciation.Location = new System.Drawing.Point(8, 8);
			checkBoxIntroductorySchoolingLanguagePronunciation.Name = "checkBoxIntroductorySchoolingLanguagePronunciation";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguagePronunciation, true);
			checkBoxIntroductorySchoolingLanguagePronunciation.Size = new System.Drawing.Size(56, 16);
			checkBoxIntroductorySchoolingLanguagePronunciation.TabIndex = 0;
			checkBoxIntroductorySchoolingLanguagePronunciation.Text = "Udtale";
			checkBoxIntroductorySchoolingLanguagePronunciation.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguagePronunciation.Value = choices.undetermined;
			// 
			// checkBoxIntroductorySchoolingLanguageStammer
			// 
			checkBoxIntroductorySchoolingLanguageStammer.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageStammer.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageStammer.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageStammer.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageStammer.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageStammer.Location = new System.Drawing.Point(104, 8);
			checkBoxIntroductorySchoolingLanguageStammer.Name = "checkBoxIntroductorySchoolingLanguageStammer";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageStammer, true);
			checkBoxIntroductorySchoolingLanguageStammer.Size = new System.Drawing.Size(72, 16);
			checkBoxIntroductorySchoolingLanguageStammer.TabIndex = 1;
			checkBoxIntroductorySchoolingLanguageStammer.Text = "Stammen";
			checkBoxIntroductorySchoolingLanguageStammer.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageStammer.Value = choices.undetermined;
			checkBoxIntroductorySchoolingLanguageStammer.Visible = false;
			// 
			// checkBoxIntroductorySchoolingLanguageAsksQuestions
			// 
			checkBoxIntroductorySchoolingLanguageAsksQuestions.BackColor = System.Drawing.Color.Transparent;
			checkBoxIntroductorySchoolingLanguageAsksQuestions.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxIntroductorySchoolingLanguageAsksQuestions.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxIntroductorySchoolingLanguageAsksQuestions.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Location = new System.Drawing.Point(320, 8);
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Name = "checkBoxIntroductorySchoolingLanguageAsksQuestions";
			guiWatcher1.SetNotifyOnChange(checkBoxIntroductorySchoolingLanguageAsksQuestions, true);
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Size = new System.Drawing.Size(104, 16);
			checkBoxIntroductorySchoolingLanguageAsksQuestions.TabIndex = 3;
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Text = "Koncentration";
			checkBoxIntroductorySchoolingLanguageAsksQuestions.UseVisualStyleBackColor = false;
			checkBoxIntroductorySchoolingLanguageAsksQuestions.Value = choices.undetermined;
			// 
			// panel9
			// 
			panel9.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
			panel9.BackColor2 = System.Drawing.Color.White;
			panel9.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panel9.Controls.Add(labelIntroductorySchoolingInstruction);
			panel9.Location = new System.Drawing.Point(0, 16);
			panel9.Name = "panel9";
			panel9.Size = new System.Drawing.Size(160, 40);
			panel9.TabIndex = 1;
			// 
			// labelIntroductorySchoolingInstruction
			// 
			labelIntroductorySchoolingInstruction.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingInstruction.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingInstruction.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingInstruction.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingInstruction.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingInstruction.Name = "labelIntroductorySchoolingInstruction";
			labelIntroductorySchoolingInstruction.Size = new System.Drawing.Size(112, 24);
			labelIntroductorySchoolingInstruction.TabIndex = 0;
			labelIntroductorySchoolingInstruction.Text = "Normale forhold = kryds i denne kolonne";
			// 
			// introductorySchoolingErrorProvider
			// 
			introductorySchoolingErrorProvider.ContainerControl = this;
			// 
			// panelBottom
			// 
			panelBottom.BackColor = System.Drawing.Color.White;
			panelBottom.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelBottom.Controls.Add(labelIntroductorySchoolingLastChangedBy);
			panelBottom.Controls.Add(labelIntroductorySchoolingCreatedBy);
			panelBottom.Controls.Add(labelIntroductorySchoolingLastChangedDate);
			panelBottom.Controls.Add(labelIntroductorySchoolingCreatedDate);
			panelBottom.Controls.Add(buttonIntroductorySchoolingSave);
			panelBottom.Controls.Add(labelIntroductorySchoolingCreateDateValue);
			panelBottom.Controls.Add(labelIntroductorySchoolingCreatorValue);
			panelBottom.Controls.Add(labelIntroductorySchoolingLastChangedByValue);
			panelBottom.Controls.Add(labelIntroductorySchoolingLastChangedDateValue);
			panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			panelBottom.Location = new System.Drawing.Point(0, 565);
			panelBottom.Name = "panelBottom";
			panelBottom.Size = new System.Drawing.Size(680, 48);
			panelBottom.TabIndex = 2;
			// 
			// labelIntroductorySchoolingLastChangedBy
			// 
			labelIntroductorySchoolingLastChangedBy.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingLastChangedBy.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingLastChangedBy.ForeColor = System.Drawing.Color.Black;
			labelIntroductorySchoolingLastChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingLastChangedBy.Location = new System.Drawing.Point(8, 24);
			labelIntroductorySchoolingLastChangedBy.Name = "labelIntroductorySchoolingLastChangedBy";
			labelIntroductorySchoolingLastChangedBy.Size = new System.Drawing.Size(88, 16);
			labelIntroductorySchoolingLastChangedBy.TabIndex = 1;
			labelIntroductorySchoolingLastChangedBy.Text = "Senest ændret af";
			// 
			// labelIntroductorySchoolingCreatedBy
			// 
			labelIntroductorySchoolingCreatedBy.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingCreatedBy.ForeColor = System.Drawing.Color.Black;
			labelIntroductorySchoolingCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingCreatedBy.Location = new System.Drawing.Point(8, 8);
			labelIntroductorySchoolingCreatedBy.Name = "labelIntroductorySchoolingCreatedBy";
			labelIntroductorySchoolingCreatedBy.Size = new System.Drawing.Size(64, 16);
			labelIntroductorySchoolingCreatedBy.TabIndex = 0;
			labelIntroductorySchoolingCreatedBy.Text = "Oprettet af";
			// 
			// labelIntroductorySchoolingLastChangedDate
			// 
			labelIntroductorySchoolingLastChangedDate.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingLastChangedDate.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingLastChangedDate.ForeColor = System.Drawing.Color.Black;
			labelIntroductorySchoolingLastChangedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingLastChangedDate.Location = new System.Drawing.Point(208, 24);
			labelIntroductorySchoolingLastChangedDate.Name = "labelIntroductorySchoolingLastChangedDate";
			labelIntroductorySchoolingLastChangedDate.Size = new System.Drawing.Size(112, 16);
			labelIntroductorySchoolingLastChangedDate.TabIndex = 3;
			labelIntroductorySchoolingLastChangedDate.Text = "Seneste ændringsdato";
			// 
			// labelIntroductorySchoolingCreatedDate
			// 
			labelIntroductorySchoolingCreatedDate.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingCreatedDate.ForeColor = System.Drawing.Color.Black;
			labelIntroductorySchoolingCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingCreatedDate.Location = new System.Drawing.Point(264, 8);
			labelIntroductorySchoolingCreatedDate.Name = "labelIntroductorySchoolingCreatedDate";
			labelIntroductorySchoolingCreatedDate.Size = new System.Drawing.Size(64, 16);
			labelIntroductorySchoolingCreatedDate.TabIndex = 2;
			labelIntroductorySchoolingCreatedDate.Text = "Opret dato";
			// 
			// buttonIntroductorySchoolingSave
			// 
			buttonIntroductorySchoolingSave.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom)
				| AnchorStyles.Right);
			buttonIntroductorySchoolingSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			buttonIntroductorySchoolingSave.DialogResult = System.Windows.Forms.DialogResult.None;
			buttonIntroductorySchoolingSave.Enabled = false;
			buttonIntroductorySchoolingSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			buttonIntroductorySchoolingSave.Location = new System.Drawing.Point(600, 8);
			buttonIntroductorySchoolingSave.Name = "buttonIntroductorySchoolingSave";
			buttonIntroductorySchoolingSave.Size = new System.Drawing.Size(72, 20);
			buttonIntroductorySchoolingSave.TabIndex = 4;
			buttonIntroductorySchoolingSave.Text = "&Gem";
			buttonIntroductorySchoolingSave.UseVisualStyleBackColor = false;
			buttonIntroductorySchoolingSave.Click += new System.EventHandler(buttonIntroductorySchoolingSave_Click_1);
			// 
			// labelIntroductorySchoolingCreateDateValue
			// 
			labelIntroductorySchoolingCreateDateValue.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingCreateDateValue.Location = new System.Drawing.Point(344, 8);
			labelIntroductorySchoolingCreateDateValue.Name = "labelIntroductorySchoolingCreateDateValue";
			labelIntroductorySchoolingCreateDateValue.Size = new System.Drawing.Size(72, 16);
			labelIntroductorySchoolingCreateDateValue.TabIndex = 2;
			// 
			// labelIntroductorySchoolingCreatorValue
			// 
			labelIntroductorySchoolingCreatorValue.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingCreatorValue.Location = new System.Drawing.Point(120, 8);
			labelIntroductorySchoolingCreatorValue.Name = "labelIntroductorySchoolingCreatorValue";
			labelIntroductorySchoolingCreatorValue.Size = new System.Drawing.Size(40, 16);
			labelIntroductorySchoolingCreatorValue.TabIndex = 4;
			// 
			// labelIntroductorySchoolingLastChangedByValue
			// 
			labelIntroductorySchoolingLastChangedByValue.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingLastChangedByValue.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingLastChangedByValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingLastChangedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingLastChangedByValue.Location = new System.Drawing.Point(120, 24);
			labelIntroductorySchoolingLastChangedByValue.Name = "labelIntroductorySchoolingLastChangedByValue";
			labelIntroductorySchoolingLastChangedByValue.Size = new System.Drawing.Size(40, 16);
			labelIntroductorySchoolingLastChangedByValue.TabIndex = 4;
			// 
			// labelIntroductorySchoolingLastChangedDateValue
			// 
			labelIntroductorySchoolingLastChangedDateValue.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingLastChangedDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingLastChangedDateValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingLastChangedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingLastChangedDateValue.Location = new System.Drawing.Point(344, 24);
			labelIntroductorySchoolingLastChangedDateValue.Name = "labelIntroductorySchoolingLastChangedDateValue";
			labelIntroductorySchoolingLastChangedDateValue.Size = new System.Drawing.Size(72, 16);
			labelIntroductorySchoolingLastChangedDateValue.TabIndex = 2;
			// 
			// panelTop
			// 
			panelTop.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
			panelTop.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			panelTop.Controls.Add(labelIntroductorySchoolingationTactileSensingGrade);
			panelTop.Controls.Add(simpleDateTimePickerIntroductorySchoolingVisitationdate);
			panelTop.Controls.Add(textBoxTactileGroupCount);
			panelTop.Controls.Add(label2);
			panelTop.Controls.Add(checkBoxTactileGroup);
			panelTop.Controls.Add(labelValidatingTactileIndividualGroup);
			panelTop.Controls.Add(checkBoxTactileIndividual);
			panelTop.Controls.Add(labelValidatingTactileClassLevel);
			panelTop.Controls.Add(labelIntroductorySchoolingTitle);
			panelTop.Controls.Add(checkBoxTactileFirstGrade);
			panelTop.Controls.Add(checkBoxTactileZeroGrade);
			panelTop.Controls.Add(labelIntroductorySchoolingVisitationdate);
			panelTop.Dock = System.Windows.Forms.DockStyle.Top;
			panelTop.Location = new System.Drawing.Point(0, 0);
			panelTop.Name = "panelTop";
			panelTop.Size = new System.Drawing.Size(680, 56);
			panelTop.TabIndex = 0;
			// 
			// labelIntroductorySchoolingationTactileSensingGrade
			// 
			labelIntroductorySchoolingationTactileSensingGrade.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingationTactileSensingGrade.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingationTactileSensingGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingationTactileSensingGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingationTactileSensingGrade.Location = new System.Drawing.Point(194, 24);
			labelIntroductorySchoolingationTactileSensingGrade.Name = "labelIntroductorySchoolingationTactileSensingGrade";
			labelIntroductorySchoolingationTactileSensingGrade.Size = new System.Drawing.Size(64, 16);
			labelIntroductorySchoolingationTactileSensingGrade.TabIndex = 3;
			labelIntroductorySchoolingationTactileSensingGrade.Text = "Klassetrin";
			// 
			// simpleDateTimePickerIntroductorySchoolingVisitationdate
			// 
			simpleDateTimePickerIntroductorySchoolingVisitationdate.BackColor = System.Drawing.Color.White;
			simpleDateTimePickerIntroductorySchoolingVisitationdate.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			simpleDateTimePickerIntroductorySchoolingVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			simpleDateTimePickerIntroductorySchoolingVisitationdate.DateTime = new System.DateTime(((long)(0)));
			simpleDateTimePickerIntroductorySchoolingVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
			simpleDateTimePickerIntroductorySchoolingVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			simpleDateTimePickerIntroductorySchoolingVisitationdate.FourDigitYear = false;
			simpleDateTimePickerIntroductorySchoolingVisitationdate.Location = new System.Drawing.Point(120, 23);
			simpleDateTimePickerIntroductorySchoolingVisitationdate.Name = "simpleDateTimePickerIntroductorySchoolingVisitationdate";
			guiWatcher1.SetNotifyOnChange(simpleDateTimePickerIntroductorySchoolingVisitationdate, true);
			simpleDateTimePickerIntroductorySchoolingVisitationdate.Size = new System.Drawing.Size(53, 16);
			simpleDateTimePickerIntroductorySchoolingVisitationdate.TabIndex = 2;
			simpleDateTimePickerIntroductorySchoolingVisitationdate.Value = new System.DateTime(((long)(0)));
			// 
			// textBoxTactileGroupCount
			// 
			textBoxTactileGroupCount.Enabled = false;
			textBoxTactileGroupCount.Font = new System.Drawing.Font("Verdana", 7F);
			textBoxTactileGroupCount.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			textBoxTactileGroupCount.Location = new System.Drawing.Point(632, 33);
			textBoxTactileGroupCount.MaxLength = 2;
			textBoxTactileGroupCount.Name = "textBoxTactileGroupCount";
			guiWatcher1.SetNotifyOnChange(textBoxTactileGroupCount, true);
			textBoxTactileGroupCount.Size = new System.Drawing.Size(24, 19);
			textBoxTactileGroupCount.TabIndex = 21;
			// 
			// label2
			// 
			label2.BackColor = System.Drawing.Color.Transparent;
			label2.Font = new System.Drawing.Font("Verdana", 7F);
			label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			label2.Location = new System.Drawing.Point(478, 38);
			label2.Name = "label2";
			label2.Size = new System.Drawing.Size(146, 17);
			label2.TabIndex = 19;
			label2.Text = "Hvis gruppe, antal børn";
			// 
			// checkBoxTactileGroup
			// 
			checkBoxTactileGroup.BackColor = System.Drawing.Color.Transparent;
			checkBoxTactileGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxTactileGroup.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxTactileGroup.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxTactileGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxTactileGroup.Location = new System.Drawing.Point(376, 37);
			checkBoxTactileGroup.Name = "checkBoxTactileGroup";
			guiWatcher1.SetNotifyOnChange(checkBoxTactileGroup, true);
			checkBoxTactileGroup.Size = new System.Drawing.Size(68, 18);
			checkBoxTactileGroup.TabIndex = 20;
			checkBoxTactileGroup.Text = "Gruppe";
			checkBoxTactileGroup.UseVisualStyleBackColor = false;
			checkBoxTactileGroup.Value = choices.undetermined;
			checkBoxTactileGroup.CheckedChanged += new System.EventHandler(checkBoxTactileGroup_CheckedChanged);
			// 
			// labelValidatingTactileIndividualGroup
			// 
			labelValidatingTactileIndividualGroup.BackColor = System.Drawing.Color.Transparent;
			labelValidatingTactileIndividualGroup.Font = new System.Drawing.Font("Verdana", 7F);
			labelValidatingTactileIndividualGroup.ForeColor = System.Drawing.Color.Black;
			labelValidatingTactileIndividualGroup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelValidatingTactileIndividualGroup.Location = new System.Drawing.Point(174, 40);
			labelValidatingTactileIndividualGroup.Name = "labelValidatingTactileIndividualGroup";
			labelValidatingTactileIndividualGroup.Size = new System.Drawing.Size(10, 14);
			labelValidatingTactileIndividualGroup.TabIndex = 22;
			labelValidatingTactileIndividualGroup.Text = "A";
			// 
			// checkBoxTactileIndividual
			// 
			checkBoxTactileIndividual.BackColor = System.Drawing.Color.Transparent;
			checkBoxTactileIndividual.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxTactileIndividual.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxTactileIndividual.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxTactileIndividual.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxTactileIndividual.Location = new System.Drawing.Point(264, 38);
			checkBoxTactileIndividual.Name = "checkBoxTactileIndividual";
			guiWatcher1.SetNotifyOnChange(checkBoxTactileIndividual, true);
			checkBoxTactileIndividual.Size = new System.Drawing.Size(80, 16);
			checkBoxTactileIndividual.TabIndex = 18;
			checkBoxTactileIndividual.Text = "Individuelt";
			checkBoxTactileIndividual.UseVisualStyleBackColor = false;
			checkBoxTactileIndividual.Value = choices.undetermined;
			checkBoxTactileIndividual.CheckedChanged += new System.EventHandler(checkBoxTactileGroup_CheckedChanged);
			// 
			// labelValidatingTactileClassLevel
			// 
			labelValidatingTactileClassLevel.BackColor = System.Drawing.Color.Transparent;
			labelValidatingTactileClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
			labelValidatingTactileClassLevel.ForeColor = System.Drawing.Color.Black;
			labelValidatingTactileClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelValidatingTactileClassLevel.Location = new System.Drawing.Point(174, 24);
			labelValidatingTactileClassLevel.Name = "labelValidatingTactileClassLevel";
			labelValidatingTactileClassLevel.Size = new System.Drawing.Size(10, 16);
			labelValidatingTactileClassLevel.TabIndex = 17;
			labelValidatingTactileClassLevel.Text = "A";
			labelValidatingTactileClassLevel.Validating += new System.ComponentModel.CancelEventHandler(validatingSETLabel_Validating);
			// 
			// labelIntroductorySchoolingTitle
			// 
			labelIntroductorySchoolingTitle.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingTitle.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingTitle.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingTitle.Location = new System.Drawing.Point(8, 5);
			labelIntroductorySchoolingTitle.Name = "labelIntroductorySchoolingTitle";
			labelIntroductorySchoolingTitle.Size = new System.Drawing.Size(416, 16);
			labelIntroductorySchoolingTitle.TabIndex = 0;
			labelIntroductorySchoolingTitle.Text = "Sundhedsplejerskens undersøgelser og observationer af skolebarnet";
			// 
			// checkBoxTactileFirstGrade
			// 
			checkBoxTactileFirstGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxTactileFirstGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxTactileFirstGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxTactileFirstGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxTactileFirstGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxTactileFirstGrade.Location = new System.Drawing.Point(376, 22);
			checkBoxTactileFirstGrade.Name = "checkBoxTactileFirstGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxTactileFirstGrade, true);
			checkBoxTactileFirstGrade.Size = new System.Drawing.Size(56, 16);
			checkBoxTactileFirstGrade.TabIndex = 5;
			checkBoxTactileFirstGrade.Text = "1. kl.";
			checkBoxTactileFirstGrade.UseVisualStyleBackColor = false;
			checkBoxTactileFirstGrade.Value = choices.undetermined;
			checkBoxTactileFirstGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingTactileSensingGrade_CheckedChanged);
			// 
			// checkBoxTactileZeroGrade
			// 
			checkBoxTactileZeroGrade.BackColor = System.Drawing.Color.Transparent;
			checkBoxTactileZeroGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			checkBoxTactileZeroGrade.Font = new System.Drawing.Font("Verdana", 7F);
			checkBoxTactileZeroGrade.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			checkBoxTactileZeroGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			checkBoxTactileZeroGrade.Location = new System.Drawing.Point(264, 22);
			checkBoxTactileZeroGrade.Name = "checkBoxTactileZeroGrade";
			guiWatcher1.SetNotifyOnChange(checkBoxTactileZeroGrade, true);
			checkBoxTactileZeroGrade.Size = new System.Drawing.Size(48, 16);
			checkBoxTactileZeroGrade.TabIndex = 4;
			checkBoxTactileZeroGrade.Text = "Bh.kl.";
			checkBoxTactileZeroGrade.UseVisualStyleBackColor = false;
			checkBoxTactileZeroGrade.Value = choices.undetermined;
			checkBoxTactileZeroGrade.CheckedChanged += new System.EventHandler(checkBoxIntroductorySchoolingTactileSensingGrade_CheckedChanged);
			// 
			// labelIntroductorySchoolingVisitationdate
			// 
			labelIntroductorySchoolingVisitationdate.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingVisitationdate.Location = new System.Drawing.Point(8, 23);
			labelIntroductorySchoolingVisitationdate.Name = "labelIntroductorySchoolingVisitationdate";
			labelIntroductorySchoolingVisitationdate.Size = new System.Drawing.Size(112, 16);
			labelIntroductorySchoolingVisitationdate.TabIndex = 1;
			labelIntroductorySchoolingVisitationdate.Text = "Undersøgelsesdato";
			// 
			// labelIntroductorySchoolingCreator
			// 
			labelIntroductorySchoolingCreator.BackColor = System.Drawing.Color.Transparent;
			labelIntroductorySchoolingCreator.Font = new System.Drawing.Font("Verdana", 7F);
			labelIntroductorySchoolingCreator.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelIntroductorySchoolingCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelIntroductorySchoolingCreator.Location = new System.Drawing.Point(512, 16);
			labelIntroductorySchoolingCreator.Name = "labelIntroductorySchoolingCreator";
			labelIntroductorySchoolingCreator.Size = new System.Drawing.Size(28, 16);
			labelIntroductorySchoolingCreator.TabIndex = 3;
			labelIntroductorySchoolingCreator.Text = "Af";
			// 
			// labelctrlTwoMonthCreateDate
			// 
			labelctrlTwoMonthCreateDate.BackColor = System.Drawing.Color.Transparent;
			labelctrlTwoMonthCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
			labelctrlTwoMonthCreateDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			labelctrlTwoMonthCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			labelctrlTwoMonthCreateDate.Location = new System.Drawing.Point(288, 16);
			labelctrlTwoMonthCreateDate.Name = "labelctrlTwoMonthCreateDate";
			labelctrlTwoMonthCreateDate.Size = new System.Drawing.Size(72, 16);
			labelctrlTwoMonthCreateDate.TabIndex = 1;
			labelctrlTwoMonthCreateDate.Text = "Opret dato";
			// 
			// guiWatcher1
			// 
			guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);
			// 
			// IntroductorySchoolingControl
			// 
			Controls.Add(panelBottom);
			Controls.Add(panelMid);
			Controls.Add(panelTop);
			Name = "IntroductorySchoolingControl";
			Size = new System.Drawing.Size(680, 613);
			panelMid.ResumeLayout(false);
			panelIntroductorySchoolingDetail.ResumeLayout(false);
			panel5.ResumeLayout(false);
			panel5.PerformLayout();
			panel4.ResumeLayout(false);
			panel4.PerformLayout();
			panelIntroductorySchoolingMotorFunction2Mid.ResumeLayout(false);
			panel2.ResumeLayout(false);
			panel3.ResumeLayout(false);
			panel12.ResumeLayout(false);
			panelIntroductorySchoolingMotorFunction1Mid.ResumeLayout(false);
			panel16.ResumeLayout(false);
			panel17.ResumeLayout(false);
			panelIntroductorySchoolingTactileSensingMid.ResumeLayout(false);
			panel30.ResumeLayout(false);
			panel31.ResumeLayout(false);
			panel20.ResumeLayout(false);
			panel8.ResumeLayout(false);
			panel22.ResumeLayout(false);
			panelIntroductorySchoolingLanguageMid.ResumeLayout(false);
			panel9.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(introductorySchoolingErrorProvider)).EndInit();
			panelBottom.ResumeLayout(false);
			panelTop.ResumeLayout(false);
			panelTop.PerformLayout();
			ResumeLayout(false);

		}
	}
}
