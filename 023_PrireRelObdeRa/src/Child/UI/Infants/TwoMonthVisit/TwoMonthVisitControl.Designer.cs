namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
    partial class TwoMonthVisitControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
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
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelTwoMonthVisitDetail = new System.Windows.Forms.Panel();
            this.twoMonthVisitErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitNutritionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingHealthLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitHealthNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitHealthContact = new PrireRel.ObdeRa.Controls.Label();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlTwoMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlTwoMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlTwoMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlTwoMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxctrlTwoMonthVisitSignalIrritable = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitSignalSad = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitSignalOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitSignalSleep = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitSignalCrying = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingParentChildLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitParentChildNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitParentChildContact = new PrireRel.ObdeRa.Controls.Label();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitHealthReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingExaminationObservationtLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitExaminationObservation = new PrireRel.ObdeRa.Controls.Label();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitParentReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlTwoMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlTwoMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelctrlTwoMonthVisitSincelastVisitComments = new PrireRel.ObdeRa.Controls.Label();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSinceLastLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthSinceLastVisit = new PrireRel.ObdeRa.Controls.Label();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingChildLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitChildNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitChildSignal = new PrireRel.ObdeRa.Controls.Label();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlTwoMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlTwoMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitNutritionProblems = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitNutritionOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitSignalReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlTwoMonthVisitParentsOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxctrlTwoMonthVisitParentComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelctrlTwoMonthVisitParentComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitParentCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitParentsSiblings = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingNutritionLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitNutritionDiet = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlTwoMonthVisitContinuationNote = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthVisitConclusion = new PrireRel.ObdeRa.Controls.Label();
            this.buttonctrlTwoMonthVisitSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerctrlEightMonthVisitationdate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelctrlTwoMonthVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlTwoMonthVisitationOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitationFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlTwoMonthVisitationMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlTwoMonthVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthVisitVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthVisitD = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlTwoMonthVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelTwoMonthVisitDetail.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.twoMonthVisitErrorProvider)).BeginInit();
            this.panel12.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelMid.Controls.Add(this.panelTwoMonthVisitDetail);
            this.panelMid.Location = new System.Drawing.Point(0, 48);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 356);
            this.panelMid.TabIndex = 1;
            // 
            // panelTwoMonthVisitDetail
            // 
            this.panelTwoMonthVisitDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelTwoMonthVisitDetail.AutoScroll = true;
            this.panelTwoMonthVisitDetail.AutoScrollMinSize = new System.Drawing.Size(675, 358);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel12);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel25);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel6);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel23);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel16);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel28);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel7);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel17);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel10);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel24);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel2);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel3);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel20);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel8);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel22);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel15);
            this.panelTwoMonthVisitDetail.Controls.Add(this.panel9);
            this.panelTwoMonthVisitDetail.Location = new System.Drawing.Point(0, 0);
            this.panelTwoMonthVisitDetail.Name = "panelTwoMonthVisitDetail";
            this.panelTwoMonthVisitDetail.Size = new System.Drawing.Size(680, 358);
            this.panelTwoMonthVisitDetail.TabIndex = 0;
            // 
            // twoMonthVisitErrorProvider
            // 
            this.twoMonthVisitErrorProvider.ContainerControl = this;
            // 
            // panel12
            // 
            this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritionReferred);
            this.panel12.Location = new System.Drawing.Point(608, 104);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(71, 56);
            this.panel12.TabIndex = 7;
            // 
            // checkBoxctrlTwoMonthVisitNutritionReferred
            // 
            this.checkBoxctrlTwoMonthVisitNutritionReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Enabled = false;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritionReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritionReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Name = "checkBoxctrlTwoMonthVisitNutritionReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritionReferred, true);
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxctrlTwoMonthVisitNutritionReferred.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Text = "Henvist";
            this.checkBoxctrlTwoMonthVisitNutritionReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.White;
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.validatingHealthLabel);
            this.panel25.Controls.Add(this.checkBoxctrlTwoMonthVisitHealthNoComment);
            this.panel25.Controls.Add(this.labelctrlTwoMonthVisitHealthContact);
            this.panel25.Location = new System.Drawing.Point(0, 304);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(144, 54);
            this.panel25.TabIndex = 20;
            // 
            // validatingHealthLabel
            // 
            this.validatingHealthLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingHealthLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingHealthLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingHealthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingHealthLabel.Location = new System.Drawing.Point(110, 19);
            this.validatingHealthLabel.Name = "validatingHealthLabel";
            this.validatingHealthLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingHealthLabel.TabIndex = 20;
            this.validatingHealthLabel.Text = "A";
            this.validatingHealthLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitHealthNoComment
            // 
            this.checkBoxctrlTwoMonthVisitHealthNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitHealthNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitHealthNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Name = "checkBoxctrlTwoMonthVisitHealthNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitHealthNoComment, true);
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Size = new System.Drawing.Size(138, 16);
            this.checkBoxctrlTwoMonthVisitHealthNoComment.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitHealthNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitHealthNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitHealthNoComment_CheckedChanged);
            // 
            // labelctrlTwoMonthVisitHealthContact
            // 
            this.labelctrlTwoMonthVisitHealthContact.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitHealthContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitHealthContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitHealthContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitHealthContact.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitHealthContact.Name = "labelctrlTwoMonthVisitHealthContact";
            this.labelctrlTwoMonthVisitHealthContact.Size = new System.Drawing.Size(112, 24);
            this.labelctrlTwoMonthVisitHealthContact.TabIndex = 0;
            this.labelctrlTwoMonthVisitHealthContact.Text = "Sundhedsplejerskens kontakt med barnet";
            // 
            // panel6
            // 
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.labelctrlTwoMonthVisitExaminationObservationComments);
            this.panel6.Controls.Add(this.textBoxctrlTwoMonthVisitExaminationObservationComments);
            this.panel6.Location = new System.Drawing.Point(144, 48);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(464, 56);
            this.panel6.TabIndex = 3;
            // 
            // labelctrlTwoMonthVisitExaminationObservationComments
            // 
            this.labelctrlTwoMonthVisitExaminationObservationComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitExaminationObservationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlTwoMonthVisitExaminationObservationComments.Name = "labelctrlTwoMonthVisitExaminationObservationComments";
            this.labelctrlTwoMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitExaminationObservationComments.TabIndex = 0;
            this.labelctrlTwoMonthVisitExaminationObservationComments.Text = "Bemærkninger";
            // 
            // textBoxctrlTwoMonthVisitExaminationObservationComments
            // 
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.Name = "textBoxctrlTwoMonthVisitExaminationObservationComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitExaminationObservationComments, true);
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.TabIndex = 1;
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.TextChanged += new System.EventHandler(this.Examination_Changed);
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.labelctrlTwoMonthVisitSignalComments);
            this.panel23.Controls.Add(this.textBoxctrlTwoMonthVisitSignalComments);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalIrritable);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalSad);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalOther);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitChildSignalDayRythm);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalSleep);
            this.panel23.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalCrying);
            this.panel23.Location = new System.Drawing.Point(144, 240);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(464, 64);
            this.panel23.TabIndex = 18;
            // 
            // labelctrlTwoMonthVisitSignalComments
            // 
            this.labelctrlTwoMonthVisitSignalComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitSignalComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitSignalComments.Location = new System.Drawing.Point(8, 40);
            this.labelctrlTwoMonthVisitSignalComments.Name = "labelctrlTwoMonthVisitSignalComments";
            this.labelctrlTwoMonthVisitSignalComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitSignalComments.TabIndex = 7;
            this.labelctrlTwoMonthVisitSignalComments.Text = "Bemærkninger";
            // 
            // textBoxctrlTwoMonthVisitSignalComments
            // 
            this.textBoxctrlTwoMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitSignalComments.Location = new System.Drawing.Point(104, 40);
            this.textBoxctrlTwoMonthVisitSignalComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitSignalComments.Name = "textBoxctrlTwoMonthVisitSignalComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitSignalComments, true);
            this.textBoxctrlTwoMonthVisitSignalComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitSignalComments.TabIndex = 8;
            this.textBoxctrlTwoMonthVisitSignalComments.TextChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitSignalIrritable
            // 
            this.checkBoxctrlTwoMonthVisitSignalIrritable.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalIrritable.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalIrritable.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Location = new System.Drawing.Point(408, 8);
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Name = "checkBoxctrlTwoMonthVisitSignalIrritable";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalIrritable, true);
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Size = new System.Drawing.Size(64, 16);
            this.checkBoxctrlTwoMonthVisitSignalIrritable.TabIndex = 4;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Text = "Pirrelig";
            this.checkBoxctrlTwoMonthVisitSignalIrritable.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitSignalSad
            // 
            this.checkBoxctrlTwoMonthVisitSignalSad.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalSad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalSad.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalSad.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalSad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalSad.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlTwoMonthVisitSignalSad.Name = "checkBoxctrlTwoMonthVisitSignalSad";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalSad, true);
            this.checkBoxctrlTwoMonthVisitSignalSad.Size = new System.Drawing.Size(64, 16);
            this.checkBoxctrlTwoMonthVisitSignalSad.TabIndex = 5;
            this.checkBoxctrlTwoMonthVisitSignalSad.Text = "Trist";
            this.checkBoxctrlTwoMonthVisitSignalSad.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSignalSad.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitSignalOther
            // 
            this.checkBoxctrlTwoMonthVisitSignalOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalOther.Location = new System.Drawing.Point(408, 24);
            this.checkBoxctrlTwoMonthVisitSignalOther.Name = "checkBoxctrlTwoMonthVisitSignalOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalOther, true);
            this.checkBoxctrlTwoMonthVisitSignalOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlTwoMonthVisitSignalOther.TabIndex = 6;
            this.checkBoxctrlTwoMonthVisitSignalOther.Text = "Andet";
            this.checkBoxctrlTwoMonthVisitSignalOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSignalOther.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitChildSignalDayRythm
            // 
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Location = new System.Drawing.Point(8, 8);
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Name = "checkBoxctrlTwoMonthVisitChildSignalDayRythm";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitChildSignalDayRythm, true);
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Size = new System.Drawing.Size(76, 16);
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Text = "Døgnrytme";
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitSignalSleep
            // 
            this.checkBoxctrlTwoMonthVisitSignalSleep.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalSleep.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalSleep.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalSleep.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalSleep.Location = new System.Drawing.Point(120, 8);
            this.checkBoxctrlTwoMonthVisitSignalSleep.Name = "checkBoxctrlTwoMonthVisitSignalSleep";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalSleep, true);
            this.checkBoxctrlTwoMonthVisitSignalSleep.Size = new System.Drawing.Size(64, 16);
            this.checkBoxctrlTwoMonthVisitSignalSleep.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitSignalSleep.Text = "Søvn";
            this.checkBoxctrlTwoMonthVisitSignalSleep.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSignalSleep.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlTwoMonthVisitSignalCrying
            // 
            this.checkBoxctrlTwoMonthVisitSignalCrying.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalCrying.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalCrying.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalCrying.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalCrying.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalCrying.Location = new System.Drawing.Point(184, 8);
            this.checkBoxctrlTwoMonthVisitSignalCrying.Name = "checkBoxctrlTwoMonthVisitSignalCrying";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalCrying, true);
            this.checkBoxctrlTwoMonthVisitSignalCrying.Size = new System.Drawing.Size(64, 16);
            this.checkBoxctrlTwoMonthVisitSignalCrying.TabIndex = 2;
            this.checkBoxctrlTwoMonthVisitSignalCrying.Text = "Uro/gråd";
            this.checkBoxctrlTwoMonthVisitSignalCrying.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalCrying.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSignalCrying.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // panel16
            // 
            this.panel16.BackColor = System.Drawing.Color.White;
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.validatingParentChildLabel);
            this.panel16.Controls.Add(this.checkBoxctrlTwoMonthVisitParentChildNoComment);
            this.panel16.Controls.Add(this.labelctrlTwoMonthVisitParentChildContact);
            this.panel16.Location = new System.Drawing.Point(0, 160);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(144, 80);
            this.panel16.TabIndex = 14;
            // 
            // validatingParentChildLabel
            // 
            this.validatingParentChildLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingParentChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingParentChildLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingParentChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingParentChildLabel.Location = new System.Drawing.Point(110, 24);
            this.validatingParentChildLabel.Name = "validatingParentChildLabel";
            this.validatingParentChildLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingParentChildLabel.TabIndex = 18;
            this.validatingParentChildLabel.Text = "A";
            this.validatingParentChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitParentChildNoComment
            // 
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Location = new System.Drawing.Point(8, 48);
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Name = "checkBoxctrlTwoMonthVisitParentChildNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentChildNoComment, true);
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Size = new System.Drawing.Size(140, 16);
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitParentChildNoComment_CheckedChanged);
            // 
            // labelctrlTwoMonthVisitParentChildContact
            // 
            this.labelctrlTwoMonthVisitParentChildContact.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitParentChildContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitParentChildContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitParentChildContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitParentChildContact.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitParentChildContact.Name = "labelctrlTwoMonthVisitParentChildContact";
            this.labelctrlTwoMonthVisitParentChildContact.Size = new System.Drawing.Size(146, 24);
            this.labelctrlTwoMonthVisitParentChildContact.TabIndex = 0;
            this.labelctrlTwoMonthVisitParentChildContact.Text = "Forældre-barn kontakt og samspil";
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.White;
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxctrlTwoMonthVisitHealthReferred);
            this.panel28.Location = new System.Drawing.Point(608, 304);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(71, 54);
            this.panel28.TabIndex = 22;
            // 
            // checkBoxctrlTwoMonthVisitHealthReferred
            // 
            this.checkBoxctrlTwoMonthVisitHealthReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Enabled = false;
            this.checkBoxctrlTwoMonthVisitHealthReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitHealthReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitHealthReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlTwoMonthVisitHealthReferred.Name = "checkBoxctrlTwoMonthVisitHealthReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitHealthReferred, true);
            this.checkBoxctrlTwoMonthVisitHealthReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxctrlTwoMonthVisitHealthReferred.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Text = "Henvist";
            this.checkBoxctrlTwoMonthVisitHealthReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.White;
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.validatingExaminationObservationtLabel);
            this.panel7.Controls.Add(this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments);
            this.panel7.Controls.Add(this.labelctrlTwoMonthVisitExaminationObservation);
            this.panel7.Location = new System.Drawing.Point(0, 48);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(144, 56);
            this.panel7.TabIndex = 2;
            // 
            // validatingExaminationObservationtLabel
            // 
            this.validatingExaminationObservationtLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingExaminationObservationtLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingExaminationObservationtLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingExaminationObservationtLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingExaminationObservationtLabel.Location = new System.Drawing.Point(110, 8);
            this.validatingExaminationObservationtLabel.Name = "validatingExaminationObservationtLabel";
            this.validatingExaminationObservationtLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingExaminationObservationtLabel.TabIndex = 15;
            this.validatingExaminationObservationtLabel.Text = "A";
            this.validatingExaminationObservationtLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitExaminationObservationNoComments
            // 
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Name = "checkBoxctrlTwoMonthVisitExaminationObservationNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments, true);
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Size = new System.Drawing.Size(134, 16);
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments_CheckedChanged);
            // 
            // labelctrlTwoMonthVisitExaminationObservation
            // 
            this.labelctrlTwoMonthVisitExaminationObservation.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitExaminationObservation.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitExaminationObservation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitExaminationObservation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitExaminationObservation.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitExaminationObservation.Name = "labelctrlTwoMonthVisitExaminationObservation";
            this.labelctrlTwoMonthVisitExaminationObservation.Size = new System.Drawing.Size(96, 29);
            this.labelctrlTwoMonthVisitExaminationObservation.TabIndex = 0;
            this.labelctrlTwoMonthVisitExaminationObservation.Text = "Undersøgelser og observationer";
            // 
            // panel17
            // 
            this.panel17.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel17.BackColor = System.Drawing.Color.White;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.checkBoxctrlTwoMonthVisitParentReferred);
            this.panel17.Location = new System.Drawing.Point(608, 160);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(71, 80);
            this.panel17.TabIndex = 16;
            // 
            // checkBoxctrlTwoMonthVisitParentReferred
            // 
            this.checkBoxctrlTwoMonthVisitParentReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentReferred.Enabled = false;
            this.checkBoxctrlTwoMonthVisitParentReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentReferred.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlTwoMonthVisitParentReferred.Name = "checkBoxctrlTwoMonthVisitParentReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentReferred, true);
            this.checkBoxctrlTwoMonthVisitParentReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxctrlTwoMonthVisitParentReferred.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitParentReferred.Text = "Henvist";
            this.checkBoxctrlTwoMonthVisitParentReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel10
            // 
            this.panel10.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.checkBoxctrlTwoMonthVisitExaminationObservationReferred);
            this.panel10.Location = new System.Drawing.Point(608, 48);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(71, 56);
            this.panel10.TabIndex = 4;
            // 
            // checkBoxctrlTwoMonthVisitExaminationObservationReferred
            // 
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Enabled = false;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Name = "checkBoxctrlTwoMonthVisitExaminationObservationReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitExaminationObservationReferred, true);
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Text = "Henvist";
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.White;
            this.panel24.BackColor2 = System.Drawing.Color.White;
            this.panel24.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel24.Controls.Add(this.labelctrlTwoMonthVisitHealthComments);
            this.panel24.Controls.Add(this.textBoxctrlTwoMonthVisitHealthComments);
            this.panel24.Location = new System.Drawing.Point(144, 304);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(464, 54);
            this.panel24.TabIndex = 21;
            // 
            // labelctrlTwoMonthVisitHealthComments
            // 
            this.labelctrlTwoMonthVisitHealthComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitHealthComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitHealthComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlTwoMonthVisitHealthComments.Name = "labelctrlTwoMonthVisitHealthComments";
            this.labelctrlTwoMonthVisitHealthComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitHealthComments.TabIndex = 0;
            this.labelctrlTwoMonthVisitHealthComments.Text = "Bemærkninger";
            // 
            // textBoxctrlTwoMonthVisitHealthComments
            // 
            this.textBoxctrlTwoMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitHealthComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlTwoMonthVisitHealthComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitHealthComments.Name = "textBoxctrlTwoMonthVisitHealthComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitHealthComments, true);
            this.textBoxctrlTwoMonthVisitHealthComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitHealthComments.TabIndex = 1;
            this.textBoxctrlTwoMonthVisitHealthComments.TextChanged += new System.EventHandler(this.Contact_Changed);
            // 
            // panel2
            // 
            this.panel2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.textBoxctrlTwoMonthVisitSinceLastVisitComments);
            this.panel2.Controls.Add(this.labelctrlTwoMonthVisitSincelastVisitComments);
            this.panel2.Location = new System.Drawing.Point(144, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(535, 48);
            this.panel2.TabIndex = 1;
            // 
            // textBoxctrlTwoMonthVisitSinceLastVisitComments
            // 
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Name = "textBoxctrlTwoMonthVisitSinceLastVisitComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitSinceLastVisitComments, true);
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.TabIndex = 1;
            // 
            // labelctrlTwoMonthVisitSincelastVisitComments
            // 
            this.labelctrlTwoMonthVisitSincelastVisitComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitSincelastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitSincelastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitSincelastVisitComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitSincelastVisitComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlTwoMonthVisitSincelastVisitComments.Name = "labelctrlTwoMonthVisitSincelastVisitComments";
            this.labelctrlTwoMonthVisitSincelastVisitComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitSincelastVisitComments.TabIndex = 0;
            this.labelctrlTwoMonthVisitSincelastVisitComments.Text = "Bemærkninger";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.validatingSinceLastLabel);
            this.panel3.Controls.Add(this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment);
            this.panel3.Controls.Add(this.labelctrlTwoMonthSinceLastVisit);
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(144, 48);
            this.panel3.TabIndex = 0;
            // 
            // validatingSinceLastLabel
            // 
            this.validatingSinceLastLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSinceLastLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSinceLastLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSinceLastLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSinceLastLabel.Location = new System.Drawing.Point(110, 5);
            this.validatingSinceLastLabel.Name = "validatingSinceLastLabel";
            this.validatingSinceLastLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSinceLastLabel.TabIndex = 14;
            this.validatingSinceLastLabel.Text = "A";
            this.validatingSinceLastLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment
            // 
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Name = "checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment, true);
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Size = new System.Drawing.Size(125, 16);
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment_CheckedChanged);
            // 
            // labelctrlTwoMonthSinceLastVisit
            // 
            this.labelctrlTwoMonthSinceLastVisit.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthSinceLastVisit.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthSinceLastVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthSinceLastVisit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthSinceLastVisit.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthSinceLastVisit.Name = "labelctrlTwoMonthSinceLastVisit";
            this.labelctrlTwoMonthSinceLastVisit.Size = new System.Drawing.Size(120, 16);
            this.labelctrlTwoMonthSinceLastVisit.TabIndex = 0;
            this.labelctrlTwoMonthSinceLastVisit.Text = "Siden sidst";
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.validatingChildLabel);
            this.panel20.Controls.Add(this.checkBoxctrlTwoMonthVisitChildNoComments);
            this.panel20.Controls.Add(this.labelctrlTwoMonthVisitChildSignal);
            this.panel20.Location = new System.Drawing.Point(0, 240);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(144, 64);
            this.panel20.TabIndex = 17;
            // 
            // validatingChildLabel
            // 
            this.validatingChildLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingChildLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingChildLabel.Location = new System.Drawing.Point(110, 8);
            this.validatingChildLabel.Name = "validatingChildLabel";
            this.validatingChildLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingChildLabel.TabIndex = 19;
            this.validatingChildLabel.Text = "A";
            this.validatingChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitChildNoComments
            // 
            this.checkBoxctrlTwoMonthVisitChildNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitChildNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitChildNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitChildNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitChildNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitChildNoComments.Location = new System.Drawing.Point(8, 40);
            this.checkBoxctrlTwoMonthVisitChildNoComments.Name = "checkBoxctrlTwoMonthVisitChildNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitChildNoComments, true);
            this.checkBoxctrlTwoMonthVisitChildNoComments.Size = new System.Drawing.Size(136, 16);
            this.checkBoxctrlTwoMonthVisitChildNoComments.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitChildNoComments.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitChildNoComments.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitChildNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitChildNoComments.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitChildNoComments_CheckedChanged);
            // 
            // labelctrlTwoMonthVisitChildSignal
            // 
            this.labelctrlTwoMonthVisitChildSignal.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitChildSignal.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitChildSignal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitChildSignal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitChildSignal.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitChildSignal.Name = "labelctrlTwoMonthVisitChildSignal";
            this.labelctrlTwoMonthVisitChildSignal.Size = new System.Drawing.Size(104, 29);
            this.labelctrlTwoMonthVisitChildSignal.TabIndex = 0;
            this.labelctrlTwoMonthVisitChildSignal.Text = "Barnets signaler og reaktioner";
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.labelctrlTwoMonthVisitNutritionComments);
            this.panel8.Controls.Add(this.textBoxctrlTwoMonthVisitNutritionComments);
            this.panel8.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritionMMEAddition);
            this.panel8.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively);
            this.panel8.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritionProblems);
            this.panel8.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritionOther);
            this.panel8.Location = new System.Drawing.Point(144, 104);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(464, 56);
            this.panel8.TabIndex = 6;
            // 
            // labelctrlTwoMonthVisitNutritionComments
            // 
            this.labelctrlTwoMonthVisitNutritionComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitNutritionComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitNutritionComments.Location = new System.Drawing.Point(8, 32);
            this.labelctrlTwoMonthVisitNutritionComments.Name = "labelctrlTwoMonthVisitNutritionComments";
            this.labelctrlTwoMonthVisitNutritionComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitNutritionComments.TabIndex = 4;
            this.labelctrlTwoMonthVisitNutritionComments.Text = "Bemærkninger";
            // 
            // textBoxctrlTwoMonthVisitNutritionComments
            // 
            this.textBoxctrlTwoMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitNutritionComments.Location = new System.Drawing.Point(104, 32);
            this.textBoxctrlTwoMonthVisitNutritionComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitNutritionComments.Name = "textBoxctrlTwoMonthVisitNutritionComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitNutritionComments, true);
            this.textBoxctrlTwoMonthVisitNutritionComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitNutritionComments.TabIndex = 5;
            this.textBoxctrlTwoMonthVisitNutritionComments.TextChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlTwoMonthVisitNutritionMMEAddition
            // 
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Location = new System.Drawing.Point(8, 8);
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Name = "checkBoxctrlTwoMonthVisitNutritionMMEAddition";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritionMMEAddition, true);
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Size = new System.Drawing.Size(96, 16);
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Text = "Tilskud af MME";
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlTwoMonthVisitNutritionMMEExclusively
            // 
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Location = new System.Drawing.Point(120, 8);
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Name = "checkBoxctrlTwoMonthVisitNutritionMMEExclusively";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively, true);
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Size = new System.Drawing.Size(112, 16);
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Text = "Udelukkende MME";
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlTwoMonthVisitNutritionProblems
            // 
            this.checkBoxctrlTwoMonthVisitNutritionProblems.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritionProblems.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritionProblems.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Location = new System.Drawing.Point(248, 8);
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Name = "checkBoxctrlTwoMonthVisitNutritionProblems";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritionProblems, true);
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Size = new System.Drawing.Size(136, 16);
            this.checkBoxctrlTwoMonthVisitNutritionProblems.TabIndex = 2;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Text = "Problemer med spisning";
            this.checkBoxctrlTwoMonthVisitNutritionProblems.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlTwoMonthVisitNutritionOther
            // 
            this.checkBoxctrlTwoMonthVisitNutritionOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritionOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritionOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritionOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritionOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritionOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxctrlTwoMonthVisitNutritionOther.Name = "checkBoxctrlTwoMonthVisitNutritionOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritionOther, true);
            this.checkBoxctrlTwoMonthVisitNutritionOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlTwoMonthVisitNutritionOther.TabIndex = 3;
            this.checkBoxctrlTwoMonthVisitNutritionOther.Text = "Andet";
            this.checkBoxctrlTwoMonthVisitNutritionOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitNutritionOther.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // panel22
            // 
            this.panel22.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.checkBoxctrlTwoMonthVisitSignalReferred);
            this.panel22.Location = new System.Drawing.Point(608, 240);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(71, 64);
            this.panel22.TabIndex = 19;
            // 
            // checkBoxctrlTwoMonthVisitSignalReferred
            // 
            this.checkBoxctrlTwoMonthVisitSignalReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Enabled = false;
            this.checkBoxctrlTwoMonthVisitSignalReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitSignalReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitSignalReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlTwoMonthVisitSignalReferred.Name = "checkBoxctrlTwoMonthVisitSignalReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitSignalReferred, true);
            this.checkBoxctrlTwoMonthVisitSignalReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxctrlTwoMonthVisitSignalReferred.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Text = "Henvist";
            this.checkBoxctrlTwoMonthVisitSignalReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel15
            // 
            this.panel15.BackColor = System.Drawing.Color.White;
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.checkBoxctrlTwoMonthVisitParentsOther);
            this.panel15.Controls.Add(this.textBoxctrlTwoMonthVisitParentComments);
            this.panel15.Controls.Add(this.labelctrlTwoMonthVisitParentComments);
            this.panel15.Controls.Add(this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals);
            this.panel15.Controls.Add(this.checkBoxctrlTwoMonthVisitParentCare);
            this.panel15.Controls.Add(this.checkBoxctrlTwoMonthVisitParentsSiblings);
            this.panel15.Location = new System.Drawing.Point(144, 160);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(464, 80);
            this.panel15.TabIndex = 15;
            // 
            // checkBoxctrlTwoMonthVisitParentsOther
            // 
            this.checkBoxctrlTwoMonthVisitParentsOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentsOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentsOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentsOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentsOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentsOther.Location = new System.Drawing.Point(408, 40);
            this.checkBoxctrlTwoMonthVisitParentsOther.Name = "checkBoxctrlTwoMonthVisitParentsOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentsOther, true);
            this.checkBoxctrlTwoMonthVisitParentsOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlTwoMonthVisitParentsOther.TabIndex = 4;
            this.checkBoxctrlTwoMonthVisitParentsOther.Text = "Andet";
            this.checkBoxctrlTwoMonthVisitParentsOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentsOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitParentsOther.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // textBoxctrlTwoMonthVisitParentComments
            // 
            this.textBoxctrlTwoMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlTwoMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxctrlTwoMonthVisitParentComments.Location = new System.Drawing.Point(104, 56);
            this.textBoxctrlTwoMonthVisitParentComments.MaxLength = 255;
            this.textBoxctrlTwoMonthVisitParentComments.Name = "textBoxctrlTwoMonthVisitParentComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlTwoMonthVisitParentComments, true);
            this.textBoxctrlTwoMonthVisitParentComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlTwoMonthVisitParentComments.TabIndex = 6;
            this.textBoxctrlTwoMonthVisitParentComments.TextChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // labelctrlTwoMonthVisitParentComments
            // 
            this.labelctrlTwoMonthVisitParentComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitParentComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitParentComments.Location = new System.Drawing.Point(8, 56);
            this.labelctrlTwoMonthVisitParentComments.Name = "labelctrlTwoMonthVisitParentComments";
            this.labelctrlTwoMonthVisitParentComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlTwoMonthVisitParentComments.TabIndex = 5;
            this.labelctrlTwoMonthVisitParentComments.Text = "Bemærkninger";
            // 
            // checkBoxctrlTwoMonthVisitParentUnderstandingSignals
            // 
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Name = "checkBoxctrlTwoMonthVisitParentUnderstandingSignals";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals, true);
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Size = new System.Drawing.Size(440, 16);
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.TabIndex = 2;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Text = "Barn og forældre i gensidigt samspil";
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlTwoMonthVisitParentCare
            // 
            this.checkBoxctrlTwoMonthVisitParentCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentCare.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentCare.Location = new System.Drawing.Point(8, 8);
            this.checkBoxctrlTwoMonthVisitParentCare.Name = "checkBoxctrlTwoMonthVisitParentCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentCare, true);
            this.checkBoxctrlTwoMonthVisitParentCare.Size = new System.Drawing.Size(300, 16);
            this.checkBoxctrlTwoMonthVisitParentCare.TabIndex = 0;
            this.checkBoxctrlTwoMonthVisitParentCare.Text = "Barnet søger tilknytning til primære omsorgspersoner";
            this.checkBoxctrlTwoMonthVisitParentCare.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitParentCare.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlTwoMonthVisitParentsSiblings
            // 
            this.checkBoxctrlTwoMonthVisitParentsSiblings.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitParentsSiblings.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitParentsSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Location = new System.Drawing.Point(8, 40);
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Name = "checkBoxctrlTwoMonthVisitParentsSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitParentsSiblings, true);
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Size = new System.Drawing.Size(416, 16);
            this.checkBoxctrlTwoMonthVisitParentsSiblings.TabIndex = 3;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Text = "Forældrene forstår og handler på barnets signaler og behov";
            this.checkBoxctrlTwoMonthVisitParentsSiblings.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.validatingNutritionLabel);
            this.panel9.Controls.Add(this.checkBoxctrlTwoMonthVisitNutritrionNoComment);
            this.panel9.Controls.Add(this.labelctrlTwoMonthVisitNutritionDiet);
            this.panel9.Location = new System.Drawing.Point(0, 104);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(144, 56);
            this.panel9.TabIndex = 5;
            // 
            // validatingNutritionLabel
            // 
            this.validatingNutritionLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingNutritionLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingNutritionLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingNutritionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingNutritionLabel.Location = new System.Drawing.Point(110, 8);
            this.validatingNutritionLabel.Name = "validatingNutritionLabel";
            this.validatingNutritionLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingNutritionLabel.TabIndex = 16;
            this.validatingNutritionLabel.Text = "A";
            this.validatingNutritionLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlTwoMonthVisitNutritrionNoComment
            // 
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Name = "checkBoxctrlTwoMonthVisitNutritrionNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitNutritrionNoComment, true);
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Size = new System.Drawing.Size(134, 16);
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.TabIndex = 1;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlTwoMonthVisitNutritrionNoComment_CheckedChanged);
            // 
            // labelctrlTwoMonthVisitNutritionDiet
            // 
            this.labelctrlTwoMonthVisitNutritionDiet.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitNutritionDiet.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitNutritionDiet.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitNutritionDiet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitNutritionDiet.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitNutritionDiet.Name = "labelctrlTwoMonthVisitNutritionDiet";
            this.labelctrlTwoMonthVisitNutritionDiet.Size = new System.Drawing.Size(112, 24);
            this.labelctrlTwoMonthVisitNutritionDiet.TabIndex = 0;
            this.labelctrlTwoMonthVisitNutritionDiet.Text = "Barnets ernæring og spisning";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelctrlTwoMonthVisitContinuationNote);
            this.panelBottom.Controls.Add(this.labelctrlTwoMonthVisitConclusion);
            this.panelBottom.Controls.Add(this.buttonctrlTwoMonthVisitSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 406);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 50);
            this.panelBottom.TabIndex = 2;
            // 
            // labelctrlTwoMonthVisitContinuationNote
            // 
            this.labelctrlTwoMonthVisitContinuationNote.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitContinuationNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitContinuationNote.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitContinuationNote.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitContinuationNote.Location = new System.Drawing.Point(8, 24);
            this.labelctrlTwoMonthVisitContinuationNote.Name = "labelctrlTwoMonthVisitContinuationNote";
            this.labelctrlTwoMonthVisitContinuationNote.Size = new System.Drawing.Size(292, 16);
            this.labelctrlTwoMonthVisitContinuationNote.TabIndex = 1;
            this.labelctrlTwoMonthVisitContinuationNote.Text = "Bemærkninger overført til kontinuationsnotat fra dags dato";
            // 
            // labelctrlTwoMonthVisitConclusion
            // 
            this.labelctrlTwoMonthVisitConclusion.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitConclusion.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitConclusion.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitConclusion.Name = "labelctrlTwoMonthVisitConclusion";
            this.labelctrlTwoMonthVisitConclusion.Size = new System.Drawing.Size(248, 16);
            this.labelctrlTwoMonthVisitConclusion.TabIndex = 0;
            this.labelctrlTwoMonthVisitConclusion.Text = "Vejledning og konklusion skrives i kontinuationen";
            // 
            // buttonctrlTwoMonthVisitSave
            // 
            this.buttonctrlTwoMonthVisitSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonctrlTwoMonthVisitSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonctrlTwoMonthVisitSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonctrlTwoMonthVisitSave.Enabled = false;
            this.buttonctrlTwoMonthVisitSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonctrlTwoMonthVisitSave.Location = new System.Drawing.Point(584, 16);
            this.buttonctrlTwoMonthVisitSave.Name = "buttonctrlTwoMonthVisitSave";
            this.buttonctrlTwoMonthVisitSave.Size = new System.Drawing.Size(88, 20);
            this.buttonctrlTwoMonthVisitSave.TabIndex = 2;
            this.buttonctrlTwoMonthVisitSave.Text = "&Gem";
            this.buttonctrlTwoMonthVisitSave.UseVisualStyleBackColor = false;
            this.buttonctrlTwoMonthVisitSave.Click += new System.EventHandler(this.buttonctrlTwoMonthVisitSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.validatingPresentLabel);
            this.panelTop.Controls.Add(this.simpleDateTimePickerctrlEightMonthVisitationdate);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitCreator);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthCreateDate);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitCreatorValue);
            this.panelTop.Controls.Add(this.checkBoxctrlTwoMonthVisitationOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxctrlTwoMonthVisitationFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxctrlTwoMonthVisitationMotherPresent);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitationPresent);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitVisitationdate);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitD);
            this.panelTop.Controls.Add(this.labelctrlTwoMonthVisitCreateDateValue);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 48);
            this.panelTop.TabIndex = 0;
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(238, 24);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPresentLabel.TabIndex = 13;
            this.validatingPresentLabel.Text = "A";
            // 
            // simpleDateTimePickerctrlEightMonthVisitationdate
            // 
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerctrlEightMonthVisitationdate.FourDigitYear = false;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Name = "simpleDateTimePickerctrlEightMonthVisitationdate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerctrlEightMonthVisitationdate, true);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.TabIndex = 6;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelctrlTwoMonthVisitCreator
            // 
            this.labelctrlTwoMonthVisitCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitCreator.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitCreator.Location = new System.Drawing.Point(424, 8);
            this.labelctrlTwoMonthVisitCreator.Name = "labelctrlTwoMonthVisitCreator";
            this.labelctrlTwoMonthVisitCreator.Size = new System.Drawing.Size(28, 16);
            this.labelctrlTwoMonthVisitCreator.TabIndex = 3;
            this.labelctrlTwoMonthVisitCreator.Text = "Af";
            // 
            // labelctrlTwoMonthCreateDate
            // 
            this.labelctrlTwoMonthCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthCreateDate.Location = new System.Drawing.Point(272, 8);
            this.labelctrlTwoMonthCreateDate.Name = "labelctrlTwoMonthCreateDate";
            this.labelctrlTwoMonthCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelctrlTwoMonthCreateDate.TabIndex = 1;
            this.labelctrlTwoMonthCreateDate.Text = "Opret dato";
            // 
            // labelctrlTwoMonthVisitCreatorValue
            // 
            this.labelctrlTwoMonthVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitCreatorValue.Location = new System.Drawing.Point(456, 8);
            this.labelctrlTwoMonthVisitCreatorValue.Name = "labelctrlTwoMonthVisitCreatorValue";
            this.labelctrlTwoMonthVisitCreatorValue.Size = new System.Drawing.Size(120, 16);
            this.labelctrlTwoMonthVisitCreatorValue.TabIndex = 4;
            this.labelctrlTwoMonthVisitCreatorValue.Text = "Login-navn";
            // 
            // checkBoxctrlTwoMonthVisitationOthersPresent
            // 
            this.checkBoxctrlTwoMonthVisitationOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitationOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitationOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Location = new System.Drawing.Point(480, 24);
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Name = "checkBoxctrlTwoMonthVisitationOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitationOthersPresent, true);
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlTwoMonthVisitationOthersPresent.TabIndex = 10;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Text = "Andre";
            this.checkBoxctrlTwoMonthVisitationOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxctrlTwoMonthVisitationFatherPresent
            // 
            this.checkBoxctrlTwoMonthVisitationFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitationFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitationFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Location = new System.Drawing.Point(392, 24);
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Name = "checkBoxctrlTwoMonthVisitationFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitationFatherPresent, true);
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Size = new System.Drawing.Size(97, 16);
            this.checkBoxctrlTwoMonthVisitationFatherPresent.TabIndex = 9;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Text = "Far/partner";
            this.checkBoxctrlTwoMonthVisitationFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxctrlTwoMonthVisitationMotherPresent
            // 
            this.checkBoxctrlTwoMonthVisitationMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlTwoMonthVisitationMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxctrlTwoMonthVisitationMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Location = new System.Drawing.Point(344, 24);
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Name = "checkBoxctrlTwoMonthVisitationMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlTwoMonthVisitationMotherPresent, true);
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlTwoMonthVisitationMotherPresent.TabIndex = 8;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Text = "Mor";
            this.checkBoxctrlTwoMonthVisitationMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelctrlTwoMonthVisitationPresent
            // 
            this.labelctrlTwoMonthVisitationPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitationPresent.Location = new System.Drawing.Point(272, 24);
            this.labelctrlTwoMonthVisitationPresent.Name = "labelctrlTwoMonthVisitationPresent";
            this.labelctrlTwoMonthVisitationPresent.Size = new System.Drawing.Size(64, 16);
            this.labelctrlTwoMonthVisitationPresent.TabIndex = 7;
            this.labelctrlTwoMonthVisitationPresent.Text = "Til stede";
            // 
            // labelctrlTwoMonthVisitVisitationdate
            // 
            this.labelctrlTwoMonthVisitVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelctrlTwoMonthVisitVisitationdate.Name = "labelctrlTwoMonthVisitVisitationdate";
            this.labelctrlTwoMonthVisitVisitationdate.Size = new System.Drawing.Size(88, 16);
            this.labelctrlTwoMonthVisitVisitationdate.TabIndex = 5;
            this.labelctrlTwoMonthVisitVisitationdate.Text = "Besøgsdato";
            // 
            // labelctrlTwoMonthVisitD
            // 
            this.labelctrlTwoMonthVisitD.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitD.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitD.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitD.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitD.Location = new System.Drawing.Point(8, 8);
            this.labelctrlTwoMonthVisitD.Name = "labelctrlTwoMonthVisitD";
            this.labelctrlTwoMonthVisitD.Size = new System.Drawing.Size(32, 16);
            this.labelctrlTwoMonthVisitD.TabIndex = 0;
            // 
            // labelctrlTwoMonthVisitCreateDateValue
            // 
            this.labelctrlTwoMonthVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlTwoMonthVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlTwoMonthVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlTwoMonthVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlTwoMonthVisitCreateDateValue.Location = new System.Drawing.Point(344, 8);
            this.labelctrlTwoMonthVisitCreateDateValue.Name = "labelctrlTwoMonthVisitCreateDateValue";
            this.labelctrlTwoMonthVisitCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelctrlTwoMonthVisitCreateDateValue.TabIndex = 2;
            this.labelctrlTwoMonthVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // TwoMonthVisitControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlTwoMonthVisit";
            this.Size = new System.Drawing.Size(680, 456);
            this.panelMid.ResumeLayout(false);
            this.panelTwoMonthVisitDetail.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.twoMonthVisitErrorProvider)).EndInit();
            this.panel12.ResumeLayout(false);
            this.panel25.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel23.ResumeLayout(false);
            this.panel23.PerformLayout();
            this.panel16.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel24.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            this.panel22.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel15.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitContinuationNote;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitConclusion;
        private PrireRel.ObdeRa.Controls.Button buttonctrlTwoMonthVisitSave;
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalIrritable;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalSad;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitChildSignalDayRythm;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalSleep;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalCrying;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        private PrireRel.ObdeRa.Controls.Panel panel3;
        private PrireRel.ObdeRa.Controls.Panel panel6;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.Panel panel16;
        private PrireRel.ObdeRa.Controls.Panel panel17;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.Panel panel22;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        private PrireRel.ObdeRa.Controls.Panel panel25;
        private PrireRel.ObdeRa.Controls.Panel panel28;
        private System.Windows.Forms.Panel panelTwoMonthVisitDetail;
        
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritionReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitHealthNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitHealthContact;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitExaminationObservationComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitExaminationObservationComments;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentChildNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitParentChildContact;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitHealthReferred;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitExaminationObservationNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitExaminationObservation;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentReferred;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitHealthComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitHealthComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitSinceLastVisitComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitSincelastVisitComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthSinceLastVisit;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitChildNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitChildSignal;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritionMMEAddition;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritionMMEExclusively;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritionProblems;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritionOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitSignalReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentsOther;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlTwoMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentsSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitNutritrionNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitNutritionDiet;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitationOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitationFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitationMotherPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitationPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitD;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitCreateDateValue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitExaminationObservationReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlTwoMonthVisitParentUnderstandingSignals;
        private PrireRel.ObdeRa.Controls.Label labelctrlTwoMonthVisitVisitationdate;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerctrlEightMonthVisitationdate;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingHealthLabel;
        private PrireRel.ObdeRa.Controls.Label validatingParentChildLabel;
        private PrireRel.ObdeRa.Controls.Label validatingExaminationObservationtLabel;
        private PrireRel.ObdeRa.Controls.Label validatingSinceLastLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildLabel;
        private PrireRel.ObdeRa.Controls.Label validatingNutritionLabel;
        private System.Windows.Forms.ErrorProvider twoMonthVisitErrorProvider;
    }
}
