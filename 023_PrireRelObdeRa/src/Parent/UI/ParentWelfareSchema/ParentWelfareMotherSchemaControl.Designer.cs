namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema {
	partial class ParentWelfareMotherSchemaControl {
		private global::System.ComponentModel.IContainer components = null;
		
		private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			this.panelMid = new System.Windows.Forms.Panel();
			this.panelDetail = new System.Windows.Forms.Panel();
			this.flowLayoutPanelMid = new PrireRel.ObdeRa.Controls.Panel();
			this.panelMentalCommentD1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMotherMentalConditionCommentsD1 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelMentalCommentC1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMotherMentalConditionCommentsC1 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelMentalCommentLeftD1 = new PrireRel.ObdeRa.Controls.Panel();
			this.label17 = new PrireRel.ObdeRa.Controls.Label();
			this.panelMentalCommentLeftC1 = new PrireRel.ObdeRa.Controls.Panel();
			this.label19 = new PrireRel.ObdeRa.Controls.Label();
			this.panelMentalCommentB1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMotherMentalConditionCommentsB1 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelMentalCommentLeftB1 = new PrireRel.ObdeRa.Controls.Panel();
			this.label20 = new PrireRel.ObdeRa.Controls.Label();
			this.panelMentalCommentA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMotherMentalConditionCommentsA1 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelMentalCommentLeftA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.label21 = new PrireRel.ObdeRa.Controls.Label();
			this.panelMentalQuestions = new PrireRel.ObdeRa.Controls.Panel();
			this.parentWelfareSchemaQuestionMotherMentalConditionSad = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMotherMentalConditionOther = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred = new ParentWelfareSchemaQuestion();
			this.panelMentalLeft = new PrireRel.ObdeRa.Controls.Panel();
			this.labelMotherMentalValidated = new PrireRel.ObdeRa.Controls.Label();
			this.label28 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMotherMentalConditionNoCommentsD1 = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label29 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMotherMentalConditionNoCommentsC1 = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label30 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMotherMentalConditionNoCommentsB1 = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label31 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMotherMentalConditionNoCommentsA1 = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label16 = new PrireRel.ObdeRa.Controls.Label();
			this.panelPhysicalCommentA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMothersHealthCommentsA1 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelPhysicalCommentLeftA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.label10 = new PrireRel.ObdeRa.Controls.Label();
			this.panelPhysicalQuestions = new PrireRel.ObdeRa.Controls.Panel();
			this.parentWelfareSchemaQuestionMothersHealthReferred = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthOther = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthPain = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthRupture = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthBleeding = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthSectio = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates = new ParentWelfareSchemaQuestion();
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery = new ParentWelfareSchemaQuestion();
			this.panelVisitType = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonEdit = new PrireRel.ObdeRa.Controls.Button();
			this.comboBoxVisitationToEdit = new PrireRel.ObdeRa.Controls.ComboBox();
			this.label7 = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateBA = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerVisitationDateBA = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panelDateA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerVisitationDateA1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panelDateB1 = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerVisitationDateB1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panelDateC1 = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerVisitationDateC1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panelDateD1 = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerVisitationDateD1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panelPhysicalLeft = new PrireRel.ObdeRa.Controls.Panel();
			this.labelMotherHealthValidated = new PrireRel.ObdeRa.Controls.Label();
			this.label24 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMothersHealthNoCommentsA1 = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label23 = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlMaternityVisitMothersHealth = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMothersHealthNoCommentsBA = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelPhysicalCommentLeftBA = new PrireRel.ObdeRa.Controls.Panel();
			this.labelQ4Comments = new PrireRel.ObdeRa.Controls.Label();
			this.panelPhysicalCommentBA = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxMothersHealthCommentsBA = new PrireRel.ObdeRa.Controls.TextBox();
			this.flowLayoutPanelTop = new PrireRel.ObdeRa.Controls.Panel();
			this.panelCreatedInfo = new PrireRel.ObdeRa.Controls.Panel();
			this.labelCreatedDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelCreatedBy = new PrireRel.ObdeRa.Controls.Label();
			this.label14 = new PrireRel.ObdeRa.Controls.Label();
			this.label18 = new PrireRel.ObdeRa.Controls.Label();
			this.panelLastChangedInfo = new PrireRel.ObdeRa.Controls.Panel();
			this.labelLastChangedBy = new PrireRel.ObdeRa.Controls.Label();
			this.labelLastChanged = new PrireRel.ObdeRa.Controls.Label();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.label6 = new PrireRel.ObdeRa.Controls.Label();
			this.label8 = new PrireRel.ObdeRa.Controls.Label();
			this.label9 = new PrireRel.ObdeRa.Controls.Label();
			this.panelNoCommentsTitle = new PrireRel.ObdeRa.Controls.Panel();
			this.label5 = new PrireRel.ObdeRa.Controls.Label();
			this.label11 = new PrireRel.ObdeRa.Controls.Label();
			this.panelExaminationTitle = new PrireRel.ObdeRa.Controls.Panel();
			this.label3 = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateTitleBA = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitlePregnancy = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateTitleA1 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitleA1 = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateTitleB1 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitleB1 = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateTitleC1 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitleC1 = new PrireRel.ObdeRa.Controls.Label();
			this.panelDateTitleD1 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitleD1 = new PrireRel.ObdeRa.Controls.Label();
			this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.label1 = new PrireRel.ObdeRa.Controls.Label();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
			this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.panelMid.SuspendLayout();
			this.panelDetail.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
			this.flowLayoutPanelMid.SuspendLayout();
			this.panelMentalCommentD1.SuspendLayout();
			this.panelMentalCommentC1.SuspendLayout();
			this.panelMentalCommentLeftD1.SuspendLayout();
			this.panelMentalCommentLeftC1.SuspendLayout();
			this.panelMentalCommentB1.SuspendLayout();
			this.panelMentalCommentLeftB1.SuspendLayout();
			this.panelMentalCommentA1.SuspendLayout();
			this.panelMentalCommentLeftA1.SuspendLayout();
			this.panelMentalQuestions.SuspendLayout();
			this.panelMentalLeft.SuspendLayout();
			this.panelPhysicalCommentA1.SuspendLayout();
			this.panelPhysicalCommentLeftA1.SuspendLayout();
			this.panelPhysicalQuestions.SuspendLayout();
			this.panelVisitType.SuspendLayout();
			this.panelDateBA.SuspendLayout();
			this.panelDateA1.SuspendLayout();
			this.panelDateB1.SuspendLayout();
			this.panelDateC1.SuspendLayout();
			this.panelDateD1.SuspendLayout();
			this.panelPhysicalLeft.SuspendLayout();
			this.panelPhysicalCommentLeftBA.SuspendLayout();
			this.panelPhysicalCommentBA.SuspendLayout();
			this.flowLayoutPanelTop.SuspendLayout();
			this.panelCreatedInfo.SuspendLayout();
			this.panelLastChangedInfo.SuspendLayout();
			this.panelNoCommentsTitle.SuspendLayout();
			this.panelExaminationTitle.SuspendLayout();
			this.panelDateTitleBA.SuspendLayout();
			this.panelDateTitleA1.SuspendLayout();
			this.panelDateTitleB1.SuspendLayout();
			this.panelDateTitleC1.SuspendLayout();
			this.panelDateTitleD1.SuspendLayout();
			this.panelBottom.SuspendLayout();
			this.SuspendLayout();
			// 
			// panelMid
			// 
			this.panelMid.AutoScroll = true;
			this.panelMid.Controls.Add(this.panelDetail);
			this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelMid.Location = new System.Drawing.Point(0, 0);
			this.panelMid.Name = "panelMid";
			this.panelMid.Size = new System.Drawing.Size(700, 654);
			this.panelMid.TabIndex = 1;
			// 
			// panelDetail
			// 
			this.panelDetail.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.panelDetail.AutoScroll = true;
			this.panelDetail.Controls.Add(this.flowLayoutPanelMid);
			this.panelDetail.Controls.Add(this.flowLayoutPanelTop);
			this.panelDetail.Location = new System.Drawing.Point(0, 0);
			this.panelDetail.Name = "panelDetail";
			this.panelDetail.Size = new System.Drawing.Size(700, 654);
			this.panelDetail.TabIndex = 0;
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = true;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// errorProvider1
			// 
			this.errorProvider1.ContainerControl = this;
			// 
			// flowLayoutPanelMid
			// 
			this.flowLayoutPanelMid.AutoScroll = true;
			this.flowLayoutPanelMid.BackColor = System.Drawing.Color.White;
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentD1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentC1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftD1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftC1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentB1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftB1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentA1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftA1);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalQuestions);
			this.flowLayoutPanelMid.Controls.Add(this.panelMentalLeft);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalCommentA1);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalCommentLeftA1);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalQuestions);
			this.flowLayoutPanelMid.Controls.Add(this.panelVisitType);
			this.flowLayoutPanelMid.Controls.Add(this.panelDateBA);
			this.flowLayoutPanelMid.Controls.Add(this.panelDateA1);
			this.flowLayoutPanelMid.Controls.Add(this.panelDateB1);
			this.flowLayoutPanelMid.Controls.Add(this.panelDateC1);
			this.flowLayoutPanelMid.Controls.Add(this.panelDateD1);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalLeft);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalCommentLeftBA);
			this.flowLayoutPanelMid.Controls.Add(this.panelPhysicalCommentBA);
			this.flowLayoutPanelMid.Dock = System.Windows.Forms.DockStyle.Fill;
			this.flowLayoutPanelMid.Location = new System.Drawing.Point(0, 69);
			this.flowLayoutPanelMid.Name = "flowLayoutPanelMid";
			this.flowLayoutPanelMid.Size = new System.Drawing.Size(700, 585);
			this.flowLayoutPanelMid.TabIndex = 43;
			// 
			// panelMentalCommentD1
			// 
			this.panelMentalCommentD1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentD1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentD1.Controls.Add(this.textBoxMotherMentalConditionCommentsD1);
			this.panelMentalCommentD1.Location = new System.Drawing.Point(144, 553);
			this.panelMentalCommentD1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentD1.Name = "panelMentalCommentD1";
			this.panelMentalCommentD1.Size = new System.Drawing.Size(555, 32);
			this.panelMentalCommentD1.TabIndex = 140;
			// 
			// textBoxMotherMentalConditionCommentsD1
			// 
			this.textBoxMotherMentalConditionCommentsD1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMotherMentalConditionCommentsD1.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMotherMentalConditionCommentsD1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.textBoxMotherMentalConditionCommentsD1.Location = new System.Drawing.Point(7, 7);
			this.textBoxMotherMentalConditionCommentsD1.MaxLength = 255;
			this.textBoxMotherMentalConditionCommentsD1.Name = "textBoxMotherMentalConditionCommentsD1";
			this.textBoxMotherMentalConditionCommentsD1.Size = new System.Drawing.Size(540, 19);
			this.textBoxMotherMentalConditionCommentsD1.TabIndex = 25;
			// 
			// panelMentalCommentC1
			// 
			this.panelMentalCommentC1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentC1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentC1.Controls.Add(this.textBoxMotherMentalConditionCommentsC1);
			this.panelMentalCommentC1.Location = new System.Drawing.Point(144, 521);
			this.panelMentalCommentC1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentC1.Name = "panelMentalCommentC1";
			this.panelMentalCommentC1.Size = new System.Drawing.Size(555, 32);
			this.panelMentalCommentC1.TabIndex = 130;
			// 
			// textBoxMotherMentalConditionCommentsC1
			// 
			this.textBoxMotherMentalConditionCommentsC1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMotherMentalConditionCommentsC1.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMotherMentalConditionCommentsC1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.textBoxMotherMentalConditionCommentsC1.Location = new System.Drawing.Point(7, 7);
			this.textBoxMotherMentalConditionCommentsC1.MaxLength = 255;
			this.textBoxMotherMentalConditionCommentsC1.Name = "textBoxMotherMentalConditionCommentsC1";
			this.textBoxMotherMentalConditionCommentsC1.Size = new System.Drawing.Size(540, 19);
			this.textBoxMotherMentalConditionCommentsC1.TabIndex = 25;
			// 
			// panelMentalCommentLeftD1
			// 
			this.panelMentalCommentLeftD1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentLeftD1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentLeftD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentLeftD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentLeftD1.Controls.Add(this.label17);
			this.panelMentalCommentLeftD1.Location = new System.Drawing.Point(0, 553);
			this.panelMentalCommentLeftD1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentLeftD1.Name = "panelMentalCommentLeftD1";
			this.panelMentalCommentLeftD1.Size = new System.Drawing.Size(144, 32);
			this.panelMentalCommentLeftD1.TabIndex = 72;
			//
			// label17
			// 
			this.label17.BackColor = System.Drawing.Color.Transparent;
			this.label17.Font = new System.Drawing.Font("Verdana", 7F);
			this.label17.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label17.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label17.Location = new System.Drawing.Point(4, 3);
			this.label17.Name = "label17";
			this.label17.Size = new System.Drawing.Size(134, 25);
			this.label17.TabIndex = 0;
			this.label17.Text = "Bemærkninger til mors psykiske tilstand D¹";
			// 
			// panelMentalCommentLeftC1
			// 
			this.panelMentalCommentLeftC1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentLeftC1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentLeftC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentLeftC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentLeftC1.Controls.Add(this.label19);
			this.panelMentalCommentLeftC1.Location = new System.Drawing.Point(0, 521);
			this.panelMentalCommentLeftC1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentLeftC1.Name = "panelMentalCommentLeftC1";
			this.panelMentalCommentLeftC1.Size = new System.Drawing.Size(144, 32);
			this.panelMentalCommentLeftC1.TabIndex = 70;
			//
			// label19
			// 
			this.label19.BackColor = System.Drawing.Color.Transparent;
			this.label19.Font = new System.Drawing.Font("Verdana", 7F);
			this.label19.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label19.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label19.Location = new System.Drawing.Point(4, 3);
			this.label19.Name = "label19";
			this.label19.Size = new System.Drawing.Size(134, 25);
			this.label19.TabIndex = 0;
			this.label19.Text = "Bemærkninger til mors psykiske tilstand C¹";
			// 
			// panelMentalCommentB1
			// 
			this.panelMentalCommentB1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentB1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentB1.Controls.Add(this.textBoxMotherMentalConditionCommentsB1);
			this.panelMentalCommentB1.Location = new System.Drawing.Point(144, 489);
			this.panelMentalCommentB1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentB1.Name = "panelMentalCommentB1";
			this.panelMentalCommentB1.Size = new System.Drawing.Size(555, 32);
			this.panelMentalCommentB1.TabIndex = 120;
			// 
			// textBoxMotherMentalConditionCommentsB1
			// 
			this.textBoxMotherMentalConditionCommentsB1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMotherMentalConditionCommentsB1.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMotherMentalConditionCommentsB1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.textBoxMotherMentalConditionCommentsB1.Location = new System.Drawing.Point(7, 7);
			this.textBoxMotherMentalConditionCommentsB1.MaxLength = 255;
			this.textBoxMotherMentalConditionCommentsB1.Name = "textBoxMotherMentalConditionCommentsB1";
			this.textBoxMotherMentalConditionCommentsB1.Size = new System.Drawing.Size(540, 19);
			this.textBoxMotherMentalConditionCommentsB1.TabIndex = 25;
			// 
			// panelMentalCommentLeftB1
			// 
			this.panelMentalCommentLeftB1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentLeftB1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentLeftB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentLeftB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentLeftB1.Controls.Add(this.label20);
			this.panelMentalCommentLeftB1.Location = new System.Drawing.Point(0, 489);
			this.panelMentalCommentLeftB1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentLeftB1.Name = "panelMentalCommentLeftB1";
			this.panelMentalCommentLeftB1.Size = new System.Drawing.Size(144, 32);
			this.panelMentalCommentLeftB1.TabIndex = 67;
			//
			// label20
			// 
			this.label20.BackColor = System.Drawing.Color.Transparent;
			this.label20.Font = new System.Drawing.Font("Verdana", 7F);
			this.label20.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label20.Location = new System.Drawing.Point(4, 3);
			this.label20.Name = "label20";
			this.label20.Size = new System.Drawing.Size(134, 25);
			this.label20.TabIndex = 0;
			this.label20.Text = "Bemærkninger til mors psykiske tilstand B¹";
			// 
			// panelMentalCommentA1
			// 
			this.panelMentalCommentA1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentA1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentA1.Controls.Add(this.textBoxMotherMentalConditionCommentsA1);
			this.panelMentalCommentA1.Location = new System.Drawing.Point(144, 457);
			this.panelMentalCommentA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentA1.Name = "panelMentalCommentA1";
			this.panelMentalCommentA1.Size = new System.Drawing.Size(555, 32);
			this.panelMentalCommentA1.TabIndex = 110;
			// 
			// textBoxMotherMentalConditionCommentsA1
			// 
			this.textBoxMotherMentalConditionCommentsA1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMotherMentalConditionCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMotherMentalConditionCommentsA1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.textBoxMotherMentalConditionCommentsA1.Location = new System.Drawing.Point(7, 7);
			this.textBoxMotherMentalConditionCommentsA1.MaxLength = 255;
			this.textBoxMotherMentalConditionCommentsA1.Name = "textBoxMotherMentalConditionCommentsA1";
			this.textBoxMotherMentalConditionCommentsA1.Size = new System.Drawing.Size(540, 19);
			this.textBoxMotherMentalConditionCommentsA1.TabIndex = 25;
			// 
			// panelMentalCommentLeftA1
			// 
			this.panelMentalCommentLeftA1.BackColor = System.Drawing.Color.White;
			this.panelMentalCommentLeftA1.BackColor2 = System.Drawing.Color.White;
			this.panelMentalCommentLeftA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalCommentLeftA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalCommentLeftA1.Controls.Add(this.label21);
			this.panelMentalCommentLeftA1.Location = new System.Drawing.Point(0, 457);
			this.panelMentalCommentLeftA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalCommentLeftA1.Name = "panelMentalCommentLeftA1";
			this.panelMentalCommentLeftA1.Size = new System.Drawing.Size(144, 32);
			this.panelMentalCommentLeftA1.TabIndex = 65;
			//
			// label21
			// 
			this.label21.BackColor = System.Drawing.Color.Transparent;
			this.label21.Font = new System.Drawing.Font("Verdana", 7F);
			this.label21.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label21.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label21.Location = new System.Drawing.Point(4, 3);
			this.label21.Name = "label21";
			this.label21.Size = new System.Drawing.Size(134, 25);
			this.label21.TabIndex = 0;
			this.label21.Text = "Bemærkninger til mors psykiske tilstand A¹";
			// 
			// panelMentalQuestions
			// 
			this.panelMentalQuestions.BackColor = System.Drawing.Color.White;
			this.panelMentalQuestions.BackColor2 = System.Drawing.Color.White;
			this.panelMentalQuestions.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalQuestions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionSad);
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree);
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionSleep);
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety);
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionOther);
			this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMotherMentalConditionReferred);
			this.panelMentalQuestions.Location = new System.Drawing.Point(144, 336);
			this.panelMentalQuestions.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalQuestions.Name = "panelMentalQuestions";
			this.panelMentalQuestions.Size = new System.Drawing.Size(555, 121);
			this.panelMentalQuestions.TabIndex = 100;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionSad
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.Location = new System.Drawing.Point(0, 0);
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.Name = "parentWelfareSchemaQuestionMotherMentalConditionSad";
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.Question = "Ked af det/trist";
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSad.TabIndex = 49;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionTroubleFree
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.Location = new System.Drawing.Point(0, 60);
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.Name = "parentWelfareSchemaQuestionMotherMentalConditionTroubleFree";
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.Question = "\"Problemløs\"";
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.TabIndex = 52;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionSleep
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.Location = new System.Drawing.Point(0, 40);
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.Name = "parentWelfareSchemaQuestionMotherMentalConditionSleep";
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.Question = "Søvnproblemer";
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionSleep.TabIndex = 51;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionAnxiety
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.Location = new System.Drawing.Point(0, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.Name = "parentWelfareSchemaQuestionMotherMentalConditionAnxiety";
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.Question = "Angst";
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.TabIndex = 50;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionOther
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.Location = new System.Drawing.Point(0, 80);
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.Name = "parentWelfareSchemaQuestionMotherMentalConditionOther";
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.Question = "Andet";
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionOther.TabIndex = 53;
			// 
			// parentWelfareSchemaQuestionMotherMentalConditionReferred
			// 
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.EnableAnswerB1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.EnableAnswerBA = false;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.EnableAnswerC1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.EnableAnswerD1 = true;
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.Location = new System.Drawing.Point(0, 100);
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.Name = "parentWelfareSchemaQuestionMotherMentalConditionReferred";
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.Question = "Henvist";
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMotherMentalConditionReferred.TabIndex = 54;
			// 
			// panelMentalLeft
			// 
			this.panelMentalLeft.BackColor = System.Drawing.Color.White;
			this.panelMentalLeft.BackColor2 = System.Drawing.Color.White;
			this.panelMentalLeft.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelMentalLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMentalLeft.Controls.Add(this.labelMotherMentalValidated);
			this.panelMentalLeft.Controls.Add(this.label28);
			this.panelMentalLeft.Controls.Add(this.checkBoxMotherMentalConditionNoCommentsD1);
			this.panelMentalLeft.Controls.Add(this.label29);
			this.panelMentalLeft.Controls.Add(this.checkBoxMotherMentalConditionNoCommentsC1);
			this.panelMentalLeft.Controls.Add(this.label30);
			this.panelMentalLeft.Controls.Add(this.checkBoxMotherMentalConditionNoCommentsB1);
			this.panelMentalLeft.Controls.Add(this.label31);
			this.panelMentalLeft.Controls.Add(this.checkBoxMotherMentalConditionNoCommentsA1);
			this.panelMentalLeft.Controls.Add(this.label16);
			this.panelMentalLeft.Location = new System.Drawing.Point(0, 336);
			this.panelMentalLeft.Margin = new System.Windows.Forms.Padding(0);
			this.panelMentalLeft.Name = "panelMentalLeft";
			this.panelMentalLeft.Size = new System.Drawing.Size(144, 121);
			this.panelMentalLeft.TabIndex = 80;
			// 
			// labelMotherMentalValidated
			// 
			this.labelMotherMentalValidated.BackColor = System.Drawing.Color.Transparent;
			this.labelMotherMentalValidated.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelMotherMentalValidated.ForeColor = System.Drawing.Color.Black;
			this.labelMotherMentalValidated.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelMotherMentalValidated.Location = new System.Drawing.Point(113, 24);
			this.labelMotherMentalValidated.Name = "labelMotherMentalValidated";
			this.labelMotherMentalValidated.Size = new System.Drawing.Size(10, 16);
			this.labelMotherMentalValidated.TabIndex = 19;
			this.labelMotherMentalValidated.Text = "A";
			// 
			// label28
			// 
			this.label28.AutoSize = true;
			this.label28.BackColor = System.Drawing.Color.Transparent;
			this.label28.Font = new System.Drawing.Font("Verdana", 7F);
			this.label28.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label28.Location = new System.Drawing.Point(97, 34);
			this.label28.Name = "label28";
			this.label28.Size = new System.Drawing.Size(18, 12);
			this.label28.TabIndex = 38;
			this.label28.Text = "D¹";
			this.label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// checkBoxMotherMentalConditionNoCommentsD1
			// 
			this.checkBoxMotherMentalConditionNoCommentsD1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMotherMentalConditionNoCommentsD1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMotherMentalConditionNoCommentsD1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMotherMentalConditionNoCommentsD1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMotherMentalConditionNoCommentsD1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMotherMentalConditionNoCommentsD1.Location = new System.Drawing.Point(100, 45);
			this.checkBoxMotherMentalConditionNoCommentsD1.Name = "checkBoxMotherMentalConditionNoCommentsD1";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherMentalConditionNoCommentsD1, true);
			this.checkBoxMotherMentalConditionNoCommentsD1.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMotherMentalConditionNoCommentsD1.TabIndex = 37;
			this.checkBoxMotherMentalConditionNoCommentsD1.UseVisualStyleBackColor = false;
			this.checkBoxMotherMentalConditionNoCommentsD1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label29
			// 
			this.label29.AutoSize = true;
			this.label29.BackColor = System.Drawing.Color.Transparent;
			this.label29.Font = new System.Drawing.Font("Verdana", 7F);
			this.label29.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label29.Location = new System.Drawing.Point(75, 34);
			this.label29.Name = "label29";
			this.label29.Size = new System.Drawing.Size(18, 12);
			this.label29.TabIndex = 36;
			this.label29.Text = "C¹";
			this.label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// checkBoxMotherMentalConditionNoCommentsC1
			// 
			this.checkBoxMotherMentalConditionNoCommentsC1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMotherMentalConditionNoCommentsC1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMotherMentalConditionNoCommentsC1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMotherMentalConditionNoCommentsC1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMotherMentalConditionNoCommentsC1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMotherMentalConditionNoCommentsC1.Location = new System.Drawing.Point(78, 45);
			this.checkBoxMotherMentalConditionNoCommentsC1.Name = "checkBoxMotherMentalConditionNoCommentsC1";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherMentalConditionNoCommentsC1, true);
			this.checkBoxMotherMentalConditionNoCommentsC1.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMotherMentalConditionNoCommentsC1.TabIndex = 35;
			this.checkBoxMotherMentalConditionNoCommentsC1.UseVisualStyleBackColor = false;
			this.checkBoxMotherMentalConditionNoCommentsC1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label30
			// 
			this.label30.AutoSize = true;
			this.label30.BackColor = System.Drawing.Color.Transparent;
			this.label30.Font = new System.Drawing.Font("Verdana", 7F);
			this.label30.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label30.Location = new System.Drawing.Point(53, 34);
			this.label30.Name = "label30";
			this.label30.Size = new System.Drawing.Size(17, 12);
			this.label30.TabIndex = 34;
			this.label30.Text = "B¹";
			this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// checkBoxMotherMentalConditionNoCommentsB1
			// 
			this.checkBoxMotherMentalConditionNoCommentsB1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMotherMentalConditionNoCommentsB1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMotherMentalConditionNoCommentsB1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMotherMentalConditionNoCommentsB1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMotherMentalConditionNoCommentsB1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMotherMentalConditionNoCommentsB1.Location = new System.Drawing.Point(56, 45);
			this.checkBoxMotherMentalConditionNoCommentsB1.Name = "checkBoxMotherMentalConditionNoCommentsB1";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherMentalConditionNoCommentsB1, true);
			this.checkBoxMotherMentalConditionNoCommentsB1.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMotherMentalConditionNoCommentsB1.TabIndex = 33;
			this.checkBoxMotherMentalConditionNoCommentsB1.UseVisualStyleBackColor = false;
			this.checkBoxMotherMentalConditionNoCommentsB1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label31
			// 
			this.label31.AutoSize = true;
			this.label31.BackColor = System.Drawing.Color.Transparent;
			this.label31.Font = new System.Drawing.Font("Verdana", 7F);
			this.label31.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label31.Location = new System.Drawing.Point(30, 34);
			this.label31.Name = "label31";
			this.label31.Size = new System.Drawing.Size(17, 12);
			this.label31.TabIndex = 32;
			this.label31.Text = "A¹";
			this.label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// checkBoxMotherMentalConditionNoCommentsA1
			// 
			this.checkBoxMotherMentalConditionNoCommentsA1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMotherMentalConditionNoCommentsA1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMotherMentalConditionNoCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMotherMentalConditionNoCommentsA1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMotherMentalConditionNoCommentsA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMotherMentalConditionNoCommentsA1.Location = new System.Drawing.Point(33, 45);
			this.checkBoxMotherMentalConditionNoCommentsA1.Name = "checkBoxMotherMentalConditionNoCommentsA1";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherMentalConditionNoCommentsA1, true);
			this.checkBoxMotherMentalConditionNoCommentsA1.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMotherMentalConditionNoCommentsA1.TabIndex = 31;
			this.checkBoxMotherMentalConditionNoCommentsA1.UseVisualStyleBackColor = false;
			this.checkBoxMotherMentalConditionNoCommentsA1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label16
			// 
			this.label16.BackColor = System.Drawing.Color.Transparent;
			this.label16.Font = new System.Drawing.Font("Verdana", 7F);
			this.label16.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label16.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label16.Location = new System.Drawing.Point(8, 8);
			this.label16.Name = "label16";
			this.label16.Size = new System.Drawing.Size(130, 14);
			this.label16.TabIndex = 0;
			this.label16.Text = "Mors psykiske tilstand";
			// 
			// panelPhysicalCommentA1
			// 
			this.panelPhysicalCommentA1.BackColor = System.Drawing.Color.White;
			this.panelPhysicalCommentA1.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalCommentA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalCommentA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalCommentA1.Controls.Add(this.textBoxMothersHealthCommentsA1);
			this.panelPhysicalCommentA1.Location = new System.Drawing.Point(144, 304);
			this.panelPhysicalCommentA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalCommentA1.Name = "panelPhysicalCommentA1";
			this.panelPhysicalCommentA1.Size = new System.Drawing.Size(555, 32);
			this.panelPhysicalCommentA1.TabIndex = 70;
			// 
			// textBoxMothersHealthCommentsA1
			// 
			this.textBoxMothersHealthCommentsA1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMothersHealthCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMothersHealthCommentsA1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxMothersHealthCommentsA1.Location = new System.Drawing.Point(7, 7);
			this.textBoxMothersHealthCommentsA1.MaxLength = 255;
			this.textBoxMothersHealthCommentsA1.Name = "textBoxMothersHealthCommentsA1";
			this.textBoxMothersHealthCommentsA1.Size = new System.Drawing.Size(540, 19);
			this.textBoxMothersHealthCommentsA1.TabIndex = 80;
			// 
			// panelPhysicalCommentLeftA1
			// 
			this.panelPhysicalCommentLeftA1.BackColor = System.Drawing.Color.White;
			this.panelPhysicalCommentLeftA1.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalCommentLeftA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalCommentLeftA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalCommentLeftA1.Controls.Add(this.label10);
			this.panelPhysicalCommentLeftA1.Location = new System.Drawing.Point(0, 304);
			this.panelPhysicalCommentLeftA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalCommentLeftA1.Name = "panelPhysicalCommentLeftA1";
			this.panelPhysicalCommentLeftA1.Size = new System.Drawing.Size(144, 32);
			this.panelPhysicalCommentLeftA1.TabIndex = 43;
			//
			// label10
			// 
			this.label10.BackColor = System.Drawing.Color.Transparent;
			this.label10.Font = new System.Drawing.Font("Verdana", 7F);
			this.label10.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label10.Location = new System.Drawing.Point(4, 3);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(134, 25);
			this.label10.TabIndex = 0;
			this.label10.Text = "Bemærkninger til mors fysiske tilstand A¹";
			// 
			// panelPhysicalQuestions
			// 
			this.panelPhysicalQuestions.BackColor = System.Drawing.Color.White;
			this.panelPhysicalQuestions.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalQuestions.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalQuestions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthReferred);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthOther);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthPain);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthRupture);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthBleeding);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthBreastTenderness);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthCrackedNipples);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthSectio);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthPelvisProblems);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthPrecipitates);
			this.panelPhysicalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMothersHealthBreastSurgery);
			this.panelPhysicalQuestions.Location = new System.Drawing.Point(144, 32);
			this.panelPhysicalQuestions.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalQuestions.Name = "panelPhysicalQuestions";
			this.panelPhysicalQuestions.Size = new System.Drawing.Size(555, 240);
			this.panelPhysicalQuestions.TabIndex = 57;
			// 
			// parentWelfareSchemaQuestionMothersHealthReferred
			// 
			this.parentWelfareSchemaQuestionMothersHealthReferred.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthReferred.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMothersHealthReferred.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthReferred.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthReferred.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthReferred.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthReferred.Location = new System.Drawing.Point(0, 220);
			this.parentWelfareSchemaQuestionMothersHealthReferred.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthReferred.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthReferred.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthReferred.Name = "parentWelfareSchemaQuestionMothersHealthReferred";
			this.parentWelfareSchemaQuestionMothersHealthReferred.Question = "Henvist";
			this.parentWelfareSchemaQuestionMothersHealthReferred.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthReferred.TabIndex = 60;
			// 
			// parentWelfareSchemaQuestionMothersHealthOther
			// 
			this.parentWelfareSchemaQuestionMothersHealthOther.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthOther.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMothersHealthOther.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthOther.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthOther.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthOther.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthOther.Location = new System.Drawing.Point(0, 200);
			this.parentWelfareSchemaQuestionMothersHealthOther.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthOther.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthOther.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthOther.Name = "parentWelfareSchemaQuestionMothersHealthOther";
			this.parentWelfareSchemaQuestionMothersHealthOther.Question = "Andet";
			this.parentWelfareSchemaQuestionMothersHealthOther.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthOther.TabIndex = 59;
			// 
			// parentWelfareSchemaQuestionMothersHealthPain
			// 
			this.parentWelfareSchemaQuestionMothersHealthPain.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthPain.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPain.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPain.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthPain.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPain.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPain.Location = new System.Drawing.Point(0, 180);
			this.parentWelfareSchemaQuestionMothersHealthPain.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthPain.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPain.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPain.Name = "parentWelfareSchemaQuestionMothersHealthPain";
			this.parentWelfareSchemaQuestionMothersHealthPain.Question = "Smerter";
			this.parentWelfareSchemaQuestionMothersHealthPain.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPain.TabIndex = 58;
			// 
			// parentWelfareSchemaQuestionMothersHealthRupture
			// 
			this.parentWelfareSchemaQuestionMothersHealthRupture.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthRupture.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthRupture.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthRupture.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthRupture.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthRupture.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthRupture.Location = new System.Drawing.Point(0, 160);
			this.parentWelfareSchemaQuestionMothersHealthRupture.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthRupture.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthRupture.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthRupture.Name = "parentWelfareSchemaQuestionMothersHealthRupture";
			this.parentWelfareSchemaQuestionMothersHealthRupture.Question = "Ruptur";
			this.parentWelfareSchemaQuestionMothersHealthRupture.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthRupture.TabIndex = 57;
			// 
			// parentWelfareSchemaQuestionMothersHealthBleeding
			// 
			this.parentWelfareSchemaQuestionMothersHealthBleeding.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBleeding.Location = new System.Drawing.Point(0, 0);
			this.parentWelfareSchemaQuestionMothersHealthBleeding.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthBleeding.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBleeding.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBleeding.Name = "parentWelfareSchemaQuestionMothersHealthBleeding";
			this.parentWelfareSchemaQuestionMothersHealthBleeding.Question = "Blødning";
			this.parentWelfareSchemaQuestionMothersHealthBleeding.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBleeding.TabIndex = 49;
			// 
			// parentWelfareSchemaQuestionMothersHealthBreastTenderness
			// 
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.Location = new System.Drawing.Point(0, 60);
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.Name = "parentWelfareSchemaQuestionMothersHealthBreastTenderness";
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.Question = "Brystspænding";
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.TabIndex = 52;
			// 
			// parentWelfareSchemaQuestionMothersHealthCrackedNipples
			// 
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.Location = new System.Drawing.Point(0, 40);
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.Name = "parentWelfareSchemaQuestionMothersHealthCrackedNipples";
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.Question = "Revnede brystvorter";
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.TabIndex = 51;
			// 
			// parentWelfareSchemaQuestionMothersHealthSectio
			// 
			this.parentWelfareSchemaQuestionMothersHealthSectio.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthSectio.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthSectio.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthSectio.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthSectio.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthSectio.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthSectio.Location = new System.Drawing.Point(0, 140);
			this.parentWelfareSchemaQuestionMothersHealthSectio.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthSectio.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthSectio.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthSectio.Name = "parentWelfareSchemaQuestionMothersHealthSectio";
			this.parentWelfareSchemaQuestionMothersHealthSectio.Question = "Sectio";
			this.parentWelfareSchemaQuestionMothersHealthSectio.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthSectio.TabIndex = 56;
			// 
			// parentWelfareSchemaQuestionMothersHealthPelvisProblems
			// 
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.EnableAnswerA1 = true;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.Location = new System.Drawing.Point(0, 20);
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.Name = "parentWelfareSchemaQuestionMothersHealthPelvisProblems";
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.Question = "Bækkengener";
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.TabIndex = 50;
			// 
			// parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems
			// 
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.Location = new System.Drawing.Point(0, 80);
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.Name = "parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems";
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.Question = "Tidligere ammeproblemer";
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.TabIndex = 53;
			// 
			// parentWelfareSchemaQuestionMothersHealthPrecipitates
			// 
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.Location = new System.Drawing.Point(0, 120);
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.Name = "parentWelfareSchemaQuestionMothersHealthPrecipitates";
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.Question = "Udskillelser";
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthPrecipitates.TabIndex = 55;
			// 
			// parentWelfareSchemaQuestionMothersHealthBreastSurgery
			// 
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.BackColor = System.Drawing.Color.Transparent;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.EnableAnswerA1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.EnableAnswerB1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.EnableAnswerBA = true;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.EnableAnswerC1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.EnableAnswerD1 = false;
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.Location = new System.Drawing.Point(0, 100);
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.Margin = new System.Windows.Forms.Padding(0);
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.MaximumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.MinimumSize = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.Name = "parentWelfareSchemaQuestionMothersHealthBreastSurgery";
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.Question = "Brystopereret";
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.Size = new System.Drawing.Size(556, 20);
			this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.TabIndex = 54;
			// 
			// panelVisitType
			// 
			this.panelVisitType.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelVisitType.BackColor2 = System.Drawing.Color.White;
			this.panelVisitType.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelVisitType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelVisitType.BorderWidth = 3;
			this.panelVisitType.Controls.Add(this.buttonEdit);
			this.panelVisitType.Controls.Add(this.comboBoxVisitationToEdit);
			this.panelVisitType.Controls.Add(this.label7);
			this.panelVisitType.Location = new System.Drawing.Point(0, 0);
			this.panelVisitType.Margin = new System.Windows.Forms.Padding(0);
			this.panelVisitType.Name = "panelVisitType";
			this.panelVisitType.Size = new System.Drawing.Size(379, 32);
			this.panelVisitType.TabIndex = 39;
			// 
			// buttonEdit
			// 
			this.buttonEdit.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonEdit.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonEdit.Location = new System.Drawing.Point(311, 6);
			this.buttonEdit.Name = "buttonEdit";
			this.buttonEdit.Size = new System.Drawing.Size(53, 20);
			this.buttonEdit.TabIndex = 2;
			this.buttonEdit.Text = "&Ret";
			this.buttonEdit.UseVisualStyleBackColor = false;
			this.buttonEdit.Click += new System.EventHandler(this.buttonEdit_Click);
			// 
			// comboBoxVisitationToEdit
			// 
			this.comboBoxVisitationToEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxVisitationToEdit.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxVisitationToEdit.ItemHeight = 12;
			this.comboBoxVisitationToEdit.Location = new System.Drawing.Point(147, 6);
			this.comboBoxVisitationToEdit.MaxDropDownItems = 25;
			this.comboBoxVisitationToEdit.Name = "comboBoxVisitationToEdit";
			this.comboBoxVisitationToEdit.Size = new System.Drawing.Size(159, 19);
			this.comboBoxVisitationToEdit.TabIndex = 1;
			this.comboBoxVisitationToEdit.SelectedIndexChanged += new System.EventHandler(this.comboBoxVisitationToEdit_SelectedIndexChanged);
			//
			// label7
			// 
			this.label7.BackColor = System.Drawing.Color.Transparent;
			this.label7.Font = new System.Drawing.Font("Verdana", 7F);
			this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label7.Location = new System.Drawing.Point(9, 9);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(103, 16);
			this.label7.TabIndex = 0;
			this.label7.Text = "Vælg besøgstype";
			// 
			// panelDateBA
			// 
			this.panelDateBA.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateBA.BackColor2 = System.Drawing.Color.White;
			this.panelDateBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateBA.Controls.Add(this.simpleDateTimePickerVisitationDateBA);
			this.panelDateBA.Location = new System.Drawing.Point(379, 0);
			this.panelDateBA.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateBA.Name = "panelDateBA";
			this.panelDateBA.Size = new System.Drawing.Size(64, 32);
			this.panelDateBA.TabIndex = 9;
			// 
			// simpleDateTimePickerVisitationDateBA
			// 
			this.simpleDateTimePickerVisitationDateBA.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDateBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerVisitationDateBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDateBA.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDateBA.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDateBA.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.simpleDateTimePickerVisitationDateBA.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDateBA.Location = new System.Drawing.Point(6, 8);
			this.simpleDateTimePickerVisitationDateBA.Name = "simpleDateTimePickerVisitationDateBA";
			this.simpleDateTimePickerVisitationDateBA.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerVisitationDateBA.TabIndex = 8;
			this.simpleDateTimePickerVisitationDateBA.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// panelDateA1
			// 
			this.panelDateA1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateA1.BackColor2 = System.Drawing.Color.White;
			this.panelDateA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateA1.Controls.Add(this.simpleDateTimePickerVisitationDateA1);
			this.panelDateA1.Location = new System.Drawing.Point(443, 0);
			this.panelDateA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateA1.Name = "panelDateA1";
			this.panelDateA1.Size = new System.Drawing.Size(64, 32);
			this.panelDateA1.TabIndex = 3;
			// 
			// simpleDateTimePickerVisitationDateA1
			// 
			this.simpleDateTimePickerVisitationDateA1.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDateA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerVisitationDateA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDateA1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDateA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDateA1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.simpleDateTimePickerVisitationDateA1.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDateA1.Location = new System.Drawing.Point(6, 8);
			this.simpleDateTimePickerVisitationDateA1.Name = "simpleDateTimePickerVisitationDateA1";
			this.simpleDateTimePickerVisitationDateA1.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerVisitationDateA1.TabIndex = 8;
			this.simpleDateTimePickerVisitationDateA1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// panelDateB1
			// 
			this.panelDateB1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateB1.BackColor2 = System.Drawing.Color.White;
			this.panelDateB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateB1.Controls.Add(this.simpleDateTimePickerVisitationDateB1);
			this.panelDateB1.Location = new System.Drawing.Point(507, 0);
			this.panelDateB1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateB1.Name = "panelDateB1";
			this.panelDateB1.Size = new System.Drawing.Size(64, 32);
			this.panelDateB1.TabIndex = 4;
			// 
			// simpleDateTimePickerVisitationDateB1
			// 
			this.simpleDateTimePickerVisitationDateB1.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDateB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerVisitationDateB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDateB1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDateB1.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDateB1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.simpleDateTimePickerVisitationDateB1.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDateB1.Location = new System.Drawing.Point(6, 8);
			this.simpleDateTimePickerVisitationDateB1.Name = "simpleDateTimePickerVisitationDateB1";
			this.simpleDateTimePickerVisitationDateB1.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerVisitationDateB1.TabIndex = 8;
			this.simpleDateTimePickerVisitationDateB1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// panelDateC1
			// 
			this.panelDateC1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateC1.BackColor2 = System.Drawing.Color.White;
			this.panelDateC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateC1.Controls.Add(this.simpleDateTimePickerVisitationDateC1);
			this.panelDateC1.Location = new System.Drawing.Point(571, 0);
			this.panelDateC1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateC1.Name = "panelDateC1";
			this.panelDateC1.Size = new System.Drawing.Size(64, 32);
			this.panelDateC1.TabIndex = 5;
			// 
			// simpleDateTimePickerVisitationDateC1
			// 
			this.simpleDateTimePickerVisitationDateC1.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDateC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerVisitationDateC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDateC1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDateC1.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDateC1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.simpleDateTimePickerVisitationDateC1.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDateC1.Location = new System.Drawing.Point(6, 8);
			this.simpleDateTimePickerVisitationDateC1.Name = "simpleDateTimePickerVisitationDateC1";
			this.simpleDateTimePickerVisitationDateC1.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerVisitationDateC1.TabIndex = 8;
			this.simpleDateTimePickerVisitationDateC1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// panelDateD1
			// 
			this.panelDateD1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateD1.BackColor2 = System.Drawing.Color.White;
			this.panelDateD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateD1.Controls.Add(this.simpleDateTimePickerVisitationDateD1);
			this.panelDateD1.Location = new System.Drawing.Point(635, 0);
			this.panelDateD1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateD1.Name = "panelDateD1";
			this.panelDateD1.Size = new System.Drawing.Size(64, 32);
			this.panelDateD1.TabIndex = 6;
			// 
			// simpleDateTimePickerVisitationDateD1
			// 
			this.simpleDateTimePickerVisitationDateD1.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerVisitationDateD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerVisitationDateD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerVisitationDateD1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerVisitationDateD1.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerVisitationDateD1.ForeColor = System.Drawing.Color.FromArgb(0, 0 , 0);
			this.simpleDateTimePickerVisitationDateD1.FourDigitYear = false;
			this.simpleDateTimePickerVisitationDateD1.Location = new System.Drawing.Point(6, 8);
			this.simpleDateTimePickerVisitationDateD1.Name = "simpleDateTimePickerVisitationDateD1";
			this.simpleDateTimePickerVisitationDateD1.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerVisitationDateD1.TabIndex = 8;
			this.simpleDateTimePickerVisitationDateD1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// panelPhysicalLeft
			// 
			this.panelPhysicalLeft.BackColor = System.Drawing.Color.White;
			this.panelPhysicalLeft.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalLeft.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalLeft.Controls.Add(this.labelMotherHealthValidated);
			this.panelPhysicalLeft.Controls.Add(this.label24);
			this.panelPhysicalLeft.Controls.Add(this.checkBoxMothersHealthNoCommentsA1);
			this.panelPhysicalLeft.Controls.Add(this.label23);
			this.panelPhysicalLeft.Controls.Add(this.labelctrlMaternityVisitMothersHealth);
			this.panelPhysicalLeft.Controls.Add(this.checkBoxMothersHealthNoCommentsBA);
			this.panelPhysicalLeft.Location = new System.Drawing.Point(0, 32);
			this.panelPhysicalLeft.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalLeft.Name = "panelPhysicalLeft";
			this.panelPhysicalLeft.Size = new System.Drawing.Size(144, 240);
			this.panelPhysicalLeft.TabIndex = 40;
			// 
			// labelMotherHealthValidated
			// 
			this.labelMotherHealthValidated.BackColor = System.Drawing.Color.Transparent;
			this.labelMotherHealthValidated.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelMotherHealthValidated.ForeColor = System.Drawing.Color.Black;
			this.labelMotherHealthValidated.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelMotherHealthValidated.Location = new System.Drawing.Point(114, 24);
			this.labelMotherHealthValidated.Name = "labelMotherHealthValidated";
			this.labelMotherHealthValidated.Size = new System.Drawing.Size(10, 16);
			this.labelMotherHealthValidated.TabIndex = 19;
			this.labelMotherHealthValidated.Text = "A";
			// 
			// label24
			// 
			this.label24.AutoSize = true;
			this.label24.BackColor = System.Drawing.Color.Transparent;
			this.label24.Font = new System.Drawing.Font("Verdana", 7F);
			this.label24.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label24.Location = new System.Drawing.Point(30, 31);
			this.label24.Name = "label24";
			this.label24.Size = new System.Drawing.Size(17, 12);
			this.label24.TabIndex = 22;
			this.label24.Text = "A¹";
			this.label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// checkBoxMothersHealthNoCommentsA1
			// 
			this.checkBoxMothersHealthNoCommentsA1.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMothersHealthNoCommentsA1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMothersHealthNoCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMothersHealthNoCommentsA1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMothersHealthNoCommentsA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMothersHealthNoCommentsA1.Location = new System.Drawing.Point(33, 42);
			this.checkBoxMothersHealthNoCommentsA1.Name = "checkBoxMothersHealthNoCommentsA1";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMothersHealthNoCommentsA1, true);
			this.checkBoxMothersHealthNoCommentsA1.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMothersHealthNoCommentsA1.TabIndex = 21;
			this.checkBoxMothersHealthNoCommentsA1.UseVisualStyleBackColor = false;
			this.checkBoxMothersHealthNoCommentsA1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label23
			// 
			this.label23.AutoSize = true;
			this.label23.BackColor = System.Drawing.Color.Transparent;
			this.label23.Font = new System.Drawing.Font("Verdana", 7F);
			this.label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label23.Location = new System.Drawing.Point(8, 31);
			this.label23.Name = "label23";
			this.label23.Size = new System.Drawing.Size(19, 12);
			this.label23.TabIndex = 20;
			this.label23.Text = "BA";
			this.label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// labelctrlMaternityVisitMothersHealth
			// 
			this.labelctrlMaternityVisitMothersHealth.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlMaternityVisitMothersHealth.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlMaternityVisitMothersHealth.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelctrlMaternityVisitMothersHealth.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlMaternityVisitMothersHealth.Location = new System.Drawing.Point(8, 8);
			this.labelctrlMaternityVisitMothersHealth.Name = "labelctrlMaternityVisitMothersHealth";
			this.labelctrlMaternityVisitMothersHealth.Size = new System.Drawing.Size(130, 14);
			this.labelctrlMaternityVisitMothersHealth.TabIndex = 0;
			this.labelctrlMaternityVisitMothersHealth.Text = "Mors fysiske tilstand";
			// 
			// checkBoxMothersHealthNoCommentsBA
			// 
			this.checkBoxMothersHealthNoCommentsBA.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxMothersHealthNoCommentsBA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxMothersHealthNoCommentsBA.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxMothersHealthNoCommentsBA.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxMothersHealthNoCommentsBA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxMothersHealthNoCommentsBA.Location = new System.Drawing.Point(12, 42);
			this.checkBoxMothersHealthNoCommentsBA.Name = "checkBoxMothersHealthNoCommentsBA";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxMothersHealthNoCommentsBA, true);
			this.checkBoxMothersHealthNoCommentsBA.Size = new System.Drawing.Size(18, 25);
			this.checkBoxMothersHealthNoCommentsBA.TabIndex = 1;
			this.checkBoxMothersHealthNoCommentsBA.UseVisualStyleBackColor = false;
			this.checkBoxMothersHealthNoCommentsBA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panelPhysicalCommentLeftBA
			// 
			this.panelPhysicalCommentLeftBA.BackColor = System.Drawing.Color.White;
			this.panelPhysicalCommentLeftBA.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalCommentLeftBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalCommentLeftBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalCommentLeftBA.Controls.Add(this.labelQ4Comments);
			this.panelPhysicalCommentLeftBA.Location = new System.Drawing.Point(0, 272);
			this.panelPhysicalCommentLeftBA.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalCommentLeftBA.Name = "panelPhysicalCommentLeftBA";
			this.panelPhysicalCommentLeftBA.Size = new System.Drawing.Size(144, 32);
			this.panelPhysicalCommentLeftBA.TabIndex = 42;
			//
			// labelQ4Comments
			// 
			this.labelQ4Comments.BackColor = System.Drawing.Color.Transparent;
			this.labelQ4Comments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelQ4Comments.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelQ4Comments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelQ4Comments.Location = new System.Drawing.Point(4, 3);
			this.labelQ4Comments.Name = "labelQ4Comments";
			this.labelQ4Comments.Size = new System.Drawing.Size(134, 25);
			this.labelQ4Comments.TabIndex = 0;
			this.labelQ4Comments.Text = "Bemærkninger til mors fysiske tilstand BA";
			// 
			// panelPhysicalCommentBA
			// 
			this.panelPhysicalCommentBA.BackColor = System.Drawing.Color.White;
			this.panelPhysicalCommentBA.BackColor2 = System.Drawing.Color.White;
			this.panelPhysicalCommentBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelPhysicalCommentBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelPhysicalCommentBA.Controls.Add(this.textBoxMothersHealthCommentsBA);
			this.panelPhysicalCommentBA.Location = new System.Drawing.Point(144, 272);
			this.panelPhysicalCommentBA.Margin = new System.Windows.Forms.Padding(0);
			this.panelPhysicalCommentBA.Name = "panelPhysicalCommentBA";
			this.panelPhysicalCommentBA.Size = new System.Drawing.Size(555, 32);
			this.panelPhysicalCommentBA.TabIndex = 60;
			// 
			// textBoxMothersHealthCommentsBA
			// 
			this.textBoxMothersHealthCommentsBA.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxMothersHealthCommentsBA.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxMothersHealthCommentsBA.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxMothersHealthCommentsBA.Location = new System.Drawing.Point(7, 7);
			this.textBoxMothersHealthCommentsBA.MaxLength = 255;
			this.textBoxMothersHealthCommentsBA.Name = "textBoxMothersHealthCommentsBA";
			this.textBoxMothersHealthCommentsBA.Size = new System.Drawing.Size(540, 19);
			this.textBoxMothersHealthCommentsBA.TabIndex = 70;
			// 
			// flowLayoutPanelTop
			// 
			this.flowLayoutPanelTop.BackColor = System.Drawing.Color.White;
			this.flowLayoutPanelTop.Controls.Add(this.panelCreatedInfo);
			this.flowLayoutPanelTop.Controls.Add(this.panelLastChangedInfo);
			this.flowLayoutPanelTop.Controls.Add(this.panelNoCommentsTitle);
			this.flowLayoutPanelTop.Controls.Add(this.panelExaminationTitle);
			this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleBA);
			this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleA1);
			this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleB1);
			this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleC1);
			this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleD1);
			this.flowLayoutPanelTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.flowLayoutPanelTop.Location = new System.Drawing.Point(0, 0);
			this.flowLayoutPanelTop.Name = "flowLayoutPanelTop";
			this.flowLayoutPanelTop.Size = new System.Drawing.Size(700, 69);
			this.flowLayoutPanelTop.TabIndex = 60;
			// 
			// panelCreatedInfo
			// 
			this.panelCreatedInfo.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelCreatedInfo.BackColor2 = System.Drawing.Color.White;
			this.panelCreatedInfo.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelCreatedInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelCreatedInfo.Controls.Add(this.labelCreatedDate);
			this.panelCreatedInfo.Controls.Add(this.labelCreatedBy);
			this.panelCreatedInfo.Controls.Add(this.label14);
			this.panelCreatedInfo.Controls.Add(this.label18);
			this.panelCreatedInfo.Location = new System.Drawing.Point(0, 0);
			this.panelCreatedInfo.Margin = new System.Windows.Forms.Padding(0);
			this.panelCreatedInfo.Name = "panelCreatedInfo";
			this.panelCreatedInfo.Size = new System.Drawing.Size(379, 24);
			this.panelCreatedInfo.TabIndex = 58;
			// 
			// labelCreatedDate
			// 
			this.labelCreatedDate.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedDate.Location = new System.Drawing.Point(75, 4);
			this.labelCreatedDate.Name = "labelCreatedDate";
			this.labelCreatedDate.Size = new System.Drawing.Size(120, 16);
			this.labelCreatedDate.TabIndex = 1;
			this.labelCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelCreatedBy
			// 
			this.labelCreatedBy.BackColor = System.Drawing.Color.Transparent;
			this.labelCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelCreatedBy.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelCreatedBy.Location = new System.Drawing.Point(263, 4);
			this.labelCreatedBy.Name = "labelCreatedBy";
			this.labelCreatedBy.Size = new System.Drawing.Size(64, 16);
			this.labelCreatedBy.TabIndex = 3;
			this.labelCreatedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label14
			// 
			this.label14.BackColor = System.Drawing.Color.Transparent;
			this.label14.Font = new System.Drawing.Font("Verdana", 7F);
			this.label14.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label14.Location = new System.Drawing.Point(235, 4);
			this.label14.Name = "label14";
			this.label14.Size = new System.Drawing.Size(26, 16);
			this.label14.TabIndex = 2;
			this.label14.Text = "Af :";
			this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label18
			// 
			this.label18.BackColor = System.Drawing.Color.Transparent;
			this.label18.Font = new System.Drawing.Font("Verdana", 7F);
			this.label18.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label18.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label18.Location = new System.Drawing.Point(0, 4);
			this.label18.Name = "label18";
			this.label18.Size = new System.Drawing.Size(95, 16);
			this.label18.TabIndex = 0;
			this.label18.Text = "Opret dato :";
			this.label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// panelLastChangedInfo
			// 
			this.panelLastChangedInfo.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelLastChangedInfo.BackColor2 = System.Drawing.Color.White;
			this.panelLastChangedInfo.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelLastChangedInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelLastChangedInfo.Controls.Add(this.labelLastChangedBy);
			this.panelLastChangedInfo.Controls.Add(this.labelLastChanged);
			this.panelLastChangedInfo.Controls.Add(this.label2);
			this.panelLastChangedInfo.Controls.Add(this.label6);
			this.panelLastChangedInfo.Controls.Add(this.label8);
			this.panelLastChangedInfo.Controls.Add(this.label9);
			this.panelLastChangedInfo.Location = new System.Drawing.Point(379, 0);
			this.panelLastChangedInfo.Margin = new System.Windows.Forms.Padding(0);
			this.panelLastChangedInfo.Name = "panelLastChangedInfo";
			this.panelLastChangedInfo.Size = new System.Drawing.Size(320, 24);
			this.panelLastChangedInfo.TabIndex = 58;
			// 
			// labelLastChangedBy
			// 
			this.labelLastChangedBy.BackColor = System.Drawing.Color.Transparent;
			this.labelLastChangedBy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLastChangedBy.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelLastChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLastChangedBy.Location = new System.Drawing.Point(268, 4);
			this.labelLastChangedBy.Name = "labelLastChangedBy";
			this.labelLastChangedBy.Size = new System.Drawing.Size(50, 16);
			this.labelLastChangedBy.TabIndex = 7;
			this.labelLastChangedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelLastChanged
			// 
			this.labelLastChanged.BackColor = System.Drawing.Color.Transparent;
			this.labelLastChanged.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLastChanged.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.labelLastChanged.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelLastChanged.Location = new System.Drawing.Point(121, 5);
			this.labelLastChanged.Name = "labelLastChanged";
			this.labelLastChanged.Size = new System.Drawing.Size(120, 16);
			this.labelLastChanged.TabIndex = 5;
			this.labelLastChanged.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label2.Location = new System.Drawing.Point(944, 6);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(96, 16);
			this.label2.TabIndex = 7;
			this.label2.Text = "Login-navn";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.Font = new System.Drawing.Font("Verdana", 7F);
			this.label6.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label6.Location = new System.Drawing.Point(904, 6);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(24, 16);
			this.label6.TabIndex = 6;
			this.label6.Text = "Af";
			this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label8
			// 
			this.label8.BackColor = System.Drawing.Color.Transparent;
			this.label8.Font = new System.Drawing.Font("Verdana", 7F);
			this.label8.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label8.Location = new System.Drawing.Point(5, 4);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(122, 16);
			this.label8.TabIndex = 4;
			this.label8.Text = "Sidst ændret dato :";
			this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label9
			// 
			this.label9.BackColor = System.Drawing.Color.Transparent;
			this.label9.Font = new System.Drawing.Font("Verdana", 7F);
			this.label9.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label9.Location = new System.Drawing.Point(243, 4);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(29, 16);
			this.label9.TabIndex = 6;
			this.label9.Text = "Af : ";
			this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// panelNoCommentsTitle
			// 
			this.panelNoCommentsTitle.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelNoCommentsTitle.BackColor2 = System.Drawing.Color.White;
			this.panelNoCommentsTitle.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelNoCommentsTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelNoCommentsTitle.Controls.Add(this.label5);
			this.panelNoCommentsTitle.Controls.Add(this.label11);
			this.panelNoCommentsTitle.Location = new System.Drawing.Point(0, 24);
			this.panelNoCommentsTitle.Margin = new System.Windows.Forms.Padding(0);
			this.panelNoCommentsTitle.Name = "panelNoCommentsTitle";
			this.panelNoCommentsTitle.Size = new System.Drawing.Size(144, 45);
			this.panelNoCommentsTitle.TabIndex = 26;
			// 
			// label5
			// 
			this.label5.AutoSize = true;
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.Font = new System.Drawing.Font("Verdana", 7F);
			this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label5.Location = new System.Drawing.Point(8, 20);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(64, 12);
			this.label5.TabIndex = 9;
			this.label5.Text = "Kryds i felt";
			this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// label11
			// 
			this.label11.BackColor = System.Drawing.Color.Transparent;
			this.label11.Font = new System.Drawing.Font("Verdana", 7F);
			this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label11.Location = new System.Drawing.Point(8, 4);
			this.label11.Name = "label11";
			this.label11.Size = new System.Drawing.Size(129, 16);
			this.label11.TabIndex = 8;
			this.label11.Text = "Ingen bemærkninger\r\n";
			// 
			// panelExaminationTitle
			// 
			this.panelExaminationTitle.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelExaminationTitle.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelExaminationTitle.BackColor2 = System.Drawing.Color.White;
			this.panelExaminationTitle.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelExaminationTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelExaminationTitle.Controls.Add(this.label3);
			this.panelExaminationTitle.Location = new System.Drawing.Point(144, 24);
			this.panelExaminationTitle.Margin = new System.Windows.Forms.Padding(0);
			this.panelExaminationTitle.Name = "panelExaminationTitle";
			this.panelExaminationTitle.Size = new System.Drawing.Size(235, 45);
			this.panelExaminationTitle.TabIndex = 27;
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.Font = new System.Drawing.Font("Verdana", 7F);
			this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label3.Location = new System.Drawing.Point(1, 5);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(228, 28);
			this.label3.TabIndex = 9;
			this.label3.Text = "Sundhedsplejerskens undersøgelser og observationer";
			// 
			// panelDateTitleBA
			// 
			this.panelDateTitleBA.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelDateTitleBA.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateTitleBA.BackColor2 = System.Drawing.Color.White;
			this.panelDateTitleBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateTitleBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateTitleBA.Controls.Add(this.labelTitlePregnancy);
			this.panelDateTitleBA.Location = new System.Drawing.Point(379, 24);
			this.panelDateTitleBA.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateTitleBA.Name = "panelDateTitleBA";
			this.panelDateTitleBA.Size = new System.Drawing.Size(64, 45);
			this.panelDateTitleBA.TabIndex = 32;
			// 
			// labelTitlePregnancy
			// 
			this.labelTitlePregnancy.AutoSize = true;
			this.labelTitlePregnancy.BackColor = System.Drawing.Color.Transparent;
			this.labelTitlePregnancy.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTitlePregnancy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitlePregnancy.Location = new System.Drawing.Point(2, 12);
			this.labelTitlePregnancy.Name = "labelTitlePregnancy";
			this.labelTitlePregnancy.Size = new System.Drawing.Size(61, 12);
			this.labelTitlePregnancy.TabIndex = 10;
			this.labelTitlePregnancy.Text = "BA=Barsel";
			// 
			// panelDateTitleA1
			// 
			this.panelDateTitleA1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelDateTitleA1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateTitleA1.BackColor2 = System.Drawing.Color.White;
			this.panelDateTitleA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateTitleA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateTitleA1.Controls.Add(this.labelTitleA1);
			this.panelDateTitleA1.Location = new System.Drawing.Point(443, 24);
			this.panelDateTitleA1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateTitleA1.Name = "panelDateTitleA1";
			this.panelDateTitleA1.Size = new System.Drawing.Size(64, 45);
			this.panelDateTitleA1.TabIndex = 31;
			// 
			// labelTitleA1
			// 
			this.labelTitleA1.AutoSize = true;
			this.labelTitleA1.BackColor = System.Drawing.Color.Transparent;
			this.labelTitleA1.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTitleA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitleA1.Location = new System.Drawing.Point(5, 12);
			this.labelTitleA1.Name = "labelTitleA1";
			this.labelTitleA1.Size = new System.Drawing.Size(53, 12);
			this.labelTitleA1.TabIndex = 10;
			this.labelTitleA1.Text = "A¹=Etab.";
			// 
			// panelDateTitleB1
			// 
			this.panelDateTitleB1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelDateTitleB1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateTitleB1.BackColor2 = System.Drawing.Color.White;
			this.panelDateTitleB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateTitleB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateTitleB1.Controls.Add(this.labelTitleB1);
			this.panelDateTitleB1.Location = new System.Drawing.Point(507, 24);
			this.panelDateTitleB1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateTitleB1.Name = "panelDateTitleB1";
			this.panelDateTitleB1.Size = new System.Drawing.Size(64, 45);
			this.panelDateTitleB1.TabIndex = 32;
			// 
			// labelTitleB1
			// 
			this.labelTitleB1.AutoSize = true;
			this.labelTitleB1.BackColor = System.Drawing.Color.Transparent;
			this.labelTitleB1.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTitleB1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitleB1.Location = new System.Drawing.Point(-1, 12);
			this.labelTitleB1.Name = "labelTitleB1";
			this.labelTitleB1.Size = new System.Drawing.Size(74, 12);
			this.labelTitleB1.TabIndex = 9;
			this.labelTitleB1.Text = "B¹=2-3 mdr.";
			// 
			// panelDateTitleC1
			// 
			this.panelDateTitleC1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelDateTitleC1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateTitleC1.BackColor2 = System.Drawing.Color.White;
			this.panelDateTitleC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateTitleC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateTitleC1.Controls.Add(this.labelTitleC1);
			this.panelDateTitleC1.Location = new System.Drawing.Point(571, 24);
			this.panelDateTitleC1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateTitleC1.Name = "panelDateTitleC1";
			this.panelDateTitleC1.Size = new System.Drawing.Size(64, 45);
			this.panelDateTitleC1.TabIndex = 29;
			// 
			// labelTitleC1
			// 
			this.labelTitleC1.AutoSize = true;
			this.labelTitleC1.BackColor = System.Drawing.Color.Transparent;
			this.labelTitleC1.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTitleC1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitleC1.Location = new System.Drawing.Point(-1, 12);
			this.labelTitleC1.Name = "labelTitleC1";
			this.labelTitleC1.Size = new System.Drawing.Size(75, 12);
			this.labelTitleC1.TabIndex = 9;
			this.labelTitleC1.Text = "C¹=4-6 mdr.";
			// 
			// panelDateTitleD1
			// 
			this.panelDateTitleD1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.panelDateTitleD1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
			this.panelDateTitleD1.BackColor2 = System.Drawing.Color.White;
			this.panelDateTitleD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelDateTitleD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelDateTitleD1.Controls.Add(this.labelTitleD1);
			this.panelDateTitleD1.Location = new System.Drawing.Point(635, 24);
			this.panelDateTitleD1.Margin = new System.Windows.Forms.Padding(0);
			this.panelDateTitleD1.Name = "panelDateTitleD1";
			this.panelDateTitleD1.Size = new System.Drawing.Size(64, 45);
			this.panelDateTitleD1.TabIndex = 28;
			// 
			// labelTitleD1
			// 
			this.labelTitleD1.BackColor = System.Drawing.Color.Transparent;
			this.labelTitleD1.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelTitleD1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitleD1.Location = new System.Drawing.Point(-2, 12);
			this.labelTitleD1.Name = "labelTitleD1";
			this.labelTitleD1.Size = new System.Drawing.Size(112, 16);
			this.labelTitleD1.TabIndex = 9;
			this.labelTitleD1.Text = "D¹=8-10 mdr.";
			// 
			// panelBottom
			// 
			this.panelBottom.BackColor = System.Drawing.Color.White;
			this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelBottom.Controls.Add(this.buttonCancel);
			this.panelBottom.Controls.Add(this.label1);
			this.panelBottom.Controls.Add(this.buttonSave);
			this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelBottom.Location = new System.Drawing.Point(0, 654);
			this.panelBottom.Name = "panelBottom";
			this.panelBottom.Size = new System.Drawing.Size(700, 48);
			this.panelBottom.TabIndex = 150;
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point(611, 16);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(80, 20);
			this.buttonCancel.TabIndex = 900;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 7F);
			this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(8, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(304, 16);
			this.label1.TabIndex = 0;
			// 
			// buttonSave
			// 
			this.buttonSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSave.Enabled = false;
			this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSave.Location = new System.Drawing.Point(516, 16);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(88, 20);
			this.buttonSave.TabIndex = 800;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.UseVisualStyleBackColor = false;
			this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
			// 
			// guiWatcher1
			// 
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// ParentWelfareMotherSchemaControl
			// 
			this.Controls.Add(this.panelMid);
			this.Controls.Add(this.panelBottom);
			this.Name = "ParentWelfareMotherSchemaControl";
			this.Size = new System.Drawing.Size(700, 702);
			this.panelMid.ResumeLayout(false);
			this.panelDetail.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
			this.flowLayoutPanelMid.ResumeLayout(false);
			this.panelMentalCommentD1.ResumeLayout(false);
			this.panelMentalCommentD1.PerformLayout();
			this.panelMentalCommentC1.ResumeLayout(false);
			this.panelMentalCommentC1.PerformLayout();
			this.panelMentalCommentLeftD1.ResumeLayout(false);
			this.panelMentalCommentLeftC1.ResumeLayout(false);
			this.panelMentalCommentB1.ResumeLayout(false);
			this.panelMentalCommentB1.PerformLayout();
			this.panelMentalCommentLeftB1.ResumeLayout(false);
			this.panelMentalCommentA1.ResumeLayout(false);
			this.panelMentalCommentA1.PerformLayout();
			this.panelMentalCommentLeftA1.ResumeLayout(false);
			this.panelMentalQuestions.ResumeLayout(false);
			this.panelMentalLeft.ResumeLayout(false);
			this.panelMentalLeft.PerformLayout();
			this.panelPhysicalCommentA1.ResumeLayout(false);
			this.panelPhysicalCommentA1.PerformLayout();
			this.panelPhysicalCommentLeftA1.ResumeLayout(false);
			this.panelPhysicalQuestions.ResumeLayout(false);
			this.panelVisitType.ResumeLayout(false);
			this.panelDateBA.ResumeLayout(false);
			this.panelDateA1.ResumeLayout(false);
			this.panelDateB1.ResumeLayout(false);
			this.panelDateC1.ResumeLayout(false);
			this.panelDateD1.ResumeLayout(false);
			this.panelPhysicalLeft.ResumeLayout(false);
			this.panelPhysicalLeft.PerformLayout();
			this.panelPhysicalCommentLeftBA.ResumeLayout(false);
			this.panelPhysicalCommentBA.ResumeLayout(false);
			this.panelPhysicalCommentBA.PerformLayout();
			this.flowLayoutPanelTop.ResumeLayout(false);
			this.panelCreatedInfo.ResumeLayout(false);
			this.panelLastChangedInfo.ResumeLayout(false);
			this.panelNoCommentsTitle.ResumeLayout(false);
			this.panelNoCommentsTitle.PerformLayout();
			this.panelExaminationTitle.ResumeLayout(false);
			this.panelDateTitleBA.ResumeLayout(false);
			this.panelDateTitleBA.PerformLayout();
			this.panelDateTitleA1.ResumeLayout(false);
			this.panelDateTitleA1.PerformLayout();
			this.panelDateTitleB1.ResumeLayout(false);
			this.panelDateTitleB1.PerformLayout();
			this.panelDateTitleC1.ResumeLayout(false);
			this.panelDateTitleC1.PerformLayout();
			this.panelDateTitleD1.ResumeLayout(false);
			this.panelBottom.ResumeLayout(false);
			this.ResumeLayout(false);
		}
	}
}
