using System;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit
{
    public class FourMonthVisitControl : System.Windows.Forms.UserControl
    {
        /// <summary> 
        /// Required designer variable.
        /// Krævet designer variabel.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public FourMonthVisitControl()
        {
            InitializeComponent();
            setValidatingLabels();
            labelctrlFourMonthVisitC.Text = SchemaUIHelper.SchemaTextC1;
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// Ryd alle anvendte ressourcer.
        /// </summary>
        /// <param name="disposing">sand, hvis administrerede ressourcer skal bortskaffes; ellers falsk.true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose( bool disposing )
        {
            if( disposing && (components != null) )
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalIrritable;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalSad;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitChildSignalDayRythm;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalSleep;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalCrying;
        private PrireRel.ObdeRa.Controls.Panel panel22;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentsOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentsSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentActivities;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitNutritionEatingDisorder;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitNutritionOther;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitExaminationObservationComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitExaminationObservationComments;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel25;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitHealthNoComment;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitChildNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitChildSignal;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentChildNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitParentChildContact;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitNutritrionNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitNutritionDiet;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitExaminationObservationNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitExaminationObservation;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthSinceLastVisit;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitationOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitationFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitationMotherPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitationPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitVisitationdate;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitC;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitContinuationNote;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitConclusion;
        private PrireRel.ObdeRa.Controls.Button buttonctrlFourMonthVisitSave;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Panel panel32;
        private PrireRel.ObdeRa.Controls.Panel panel36;
        private PrireRel.ObdeRa.Controls.Panel panel44;
        private PrireRel.ObdeRa.Controls.Panel panel48;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitHealthReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitNutritionReferred;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitHealthComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitHealthComments;
        private System.Windows.Forms.Panel panelFourMonthVisitDetail;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitParentUnderstandingSignals;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitHealthContact;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlFourMonthVisitSinceLastVisitComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitSincelastVisitComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthCreateDateValue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitExaminationObservationReferred;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerctrlFourMonthVisitationdate;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private System.Windows.Forms.ErrorProvider fourMonthVisitErrorProvider;
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingNutritionLabel;
        private PrireRel.ObdeRa.Controls.Label validatingExaminatiobObservationLabel;
        private PrireRel.ObdeRa.Controls.Label validatingSinceLastVisitLabel;
        private PrireRel.ObdeRa.Controls.Label validatingHealthLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildLabel;
        private PrireRel.ObdeRa.Controls.Label validatingParentChildLabel;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// Krævet metode til Designer-understøttelse - ret ikke
        /// indholdet af denne metode med kodeeditoren.
        /// </summary>
        private void InitializeComponent()
        {
			this.components = new System.ComponentModel.Container();
			this.panelMid = new System.Windows.Forms.Panel();
			this.panelFourMonthVisitDetail = new System.Windows.Forms.Panel();
			this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingNutritionLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitNutritrionNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitNutritionDiet = new PrireRel.ObdeRa.Controls.Label();
			this.panel48 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlFourMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlFourMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitNutritionOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingExaminatiobObservationLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitExaminationObservation = new PrireRel.ObdeRa.Controls.Label();
			this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingSinceLastVisitLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthSinceLastVisit = new PrireRel.ObdeRa.Controls.Label();
			this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlFourMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlFourMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxctrlFourMonthVisitSinceLastVisitComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelctrlFourMonthVisitSincelastVisitComments = new PrireRel.ObdeRa.Controls.Label();
			this.panel44 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitNutritionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlFourMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlFourMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxctrlFourMonthVisitSignalIrritable = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitSignalSad = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitSignalOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitSignalSleep = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitSignalCrying = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel36 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitParentReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitParentCare = new PrireRel.ObdeRa.Controls.CheckBox();
			this.textBoxctrlFourMonthVisitParentComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.labelctrlFourMonthVisitParentComments = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitParentsOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitParentsSiblings = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitParentActivities = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitSignalReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxctrlFourMonthVisitHealthReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingHealthLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitHealthNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitHealthContact = new PrireRel.ObdeRa.Controls.Label();
			this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingChildLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitChildNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitChildSignal = new PrireRel.ObdeRa.Controls.Label();
			this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingParentChildLabel = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitParentChildNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitParentChildContact = new PrireRel.ObdeRa.Controls.Label();
			this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlFourMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxctrlFourMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
			this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
			this.simpleDateTimePickerctrlFourMonthVisitationdate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.labelctrlFourMonthVisitCreator = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthCreateDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxctrlFourMonthVisitationOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitationFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxctrlFourMonthVisitationMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelctrlFourMonthVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthVisitVisitationdate = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthVisitC = new PrireRel.ObdeRa.Controls.Label();
			this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
			this.labelctrlFourMonthVisitContinuationNote = new PrireRel.ObdeRa.Controls.Label();
			this.labelctrlFourMonthVisitConclusion = new PrireRel.ObdeRa.Controls.Label();
			this.buttonctrlFourMonthVisitSave = new PrireRel.ObdeRa.Controls.Button();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.fourMonthVisitErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
			this.panelMid.SuspendLayout();
			this.panelFourMonthVisitDetail.SuspendLayout();
			this.panel15.SuspendLayout();
			this.panel48.SuspendLayout();
			this.panel14.SuspendLayout();
			this.panel8.SuspendLayout();
			this.panel5.SuspendLayout();
			this.panel9.SuspendLayout();
			this.panel7.SuspendLayout();
			this.panel44.SuspendLayout();
			this.panel23.SuspendLayout();
			this.panel36.SuspendLayout();
			this.panel22.SuspendLayout();
			this.panel32.SuspendLayout();
			this.panel12.SuspendLayout();
			this.panel25.SuspendLayout();
			this.panel21.SuspendLayout();
			this.panel20.SuspendLayout();
			this.panel24.SuspendLayout();
			this.panelTop.SuspendLayout();
			this.panelBottom.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.fourMonthVisitErrorProvider)).BeginInit();
			this.SuspendLayout();
			// 
			// panelMid
			// 
			this.panelMid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelMid.Controls.Add(this.panelFourMonthVisitDetail);
			this.panelMid.Location = new System.Drawing.Point(0, 48);
			this.panelMid.Name = "panelMid";
			this.panelMid.Size = new System.Drawing.Size(680, 376);
			this.panelMid.TabIndex = 1;
			// 
			// panelFourMonthVisitDetail
			// 
			this.panelFourMonthVisitDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panelFourMonthVisitDetail.AutoScroll = true;
			this.panelFourMonthVisitDetail.AutoScrollMinSize = new System.Drawing.Size(675, 358);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel15);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel48);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel14);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel8);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel5);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel9);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel7);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel44);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel23);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel36);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel22);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel32);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel12);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel25);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel21);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel20);
			this.panelFourMonthVisitDetail.Controls.Add(this.panel24);
			this.panelFourMonthVisitDetail.Location = new System.Drawing.Point(0, 0);
			this.panelFourMonthVisitDetail.Name = "panelFourMonthVisitDetail";
			this.panelFourMonthVisitDetail.Size = new System.Drawing.Size(680, 374);
			this.panelFourMonthVisitDetail.TabIndex = 0;
			// 
			// panel15
			// 
			this.panel15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel15.BackColor2 = System.Drawing.Color.White;
			this.panel15.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel15.Controls.Add(this.validatingNutritionLabel);
			this.panel15.Controls.Add(this.checkBoxctrlFourMonthVisitNutritrionNoComment);
			this.panel15.Controls.Add(this.labelctrlFourMonthVisitNutritionDiet);
			this.panel15.Location = new System.Drawing.Point(0, 104);
			this.panel15.Name = "panel15";
			this.panel15.Size = new System.Drawing.Size(144, 56);
			this.panel15.TabIndex = 5;
			// 
			// validatingNutritionLabel
			// 
			this.validatingNutritionLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingNutritionLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingNutritionLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingNutritionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingNutritionLabel.Location = new System.Drawing.Point(109, 20);
			this.validatingNutritionLabel.Name = "validatingNutritionLabel";
			this.validatingNutritionLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingNutritionLabel.TabIndex = 14;
			this.validatingNutritionLabel.Text = "A";
			this.validatingNutritionLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitNutritrionNoComment
			// 
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Location = new System.Drawing.Point(8, 32);
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Name = "checkBoxctrlFourMonthVisitNutritrionNoComment";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitNutritrionNoComment, true);
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Size = new System.Drawing.Size(138, 16);
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitNutritrionNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitNutritrionNoComment_CheckedChanged);
			// 
			// labelctrlFourMonthVisitNutritionDiet
			// 
			this.labelctrlFourMonthVisitNutritionDiet.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitNutritionDiet.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitNutritionDiet.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitNutritionDiet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitNutritionDiet.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitNutritionDiet.Name = "labelctrlFourMonthVisitNutritionDiet";
			this.labelctrlFourMonthVisitNutritionDiet.Size = new System.Drawing.Size(128, 28);
			this.labelctrlFourMonthVisitNutritionDiet.TabIndex = 0;
			this.labelctrlFourMonthVisitNutritionDiet.Text = "Barnets ernæring og spisning";
			// 
			// panel48
			// 
			this.panel48.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel48.BackColor = System.Drawing.Color.White;
			this.panel48.BackColor2 = System.Drawing.Color.White;
			this.panel48.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel48.Controls.Add(this.checkBoxctrlFourMonthVisitExaminationObservationReferred);
			this.panel48.Location = new System.Drawing.Point(608, 48);
			this.panel48.Name = "panel48";
			this.panel48.Size = new System.Drawing.Size(71, 56);
			this.panel48.TabIndex = 4;
			// 
			// checkBoxctrlFourMonthVisitExaminationObservationReferred
			// 
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Enabled = false;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Location = new System.Drawing.Point(8, 16);
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Name = "checkBoxctrlFourMonthVisitExaminationObservationReferred";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitExaminationObservationReferred, true);
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Size = new System.Drawing.Size(62, 16);
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Text = "Henvist";
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitExaminationObservationReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel14
			// 
			this.panel14.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel14.BackColor2 = System.Drawing.Color.White;
			this.panel14.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel14.Controls.Add(this.labelctrlFourMonthVisitNutritionComments);
			this.panel14.Controls.Add(this.textBoxctrlFourMonthVisitNutritionComments);
			this.panel14.Controls.Add(this.checkBoxctrlFourMonthVisitNutritionEatingDisorder);
			this.panel14.Controls.Add(this.checkBoxctrlFourMonthVisitNutritionOther);
			this.panel14.Location = new System.Drawing.Point(144, 104);
			this.panel14.Name = "panel14";
			this.panel14.Size = new System.Drawing.Size(464, 56);
			this.panel14.TabIndex = 6;
			// 
			// labelctrlFourMonthVisitNutritionComments
			// 
			this.labelctrlFourMonthVisitNutritionComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitNutritionComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitNutritionComments.Location = new System.Drawing.Point(8, 32);
			this.labelctrlFourMonthVisitNutritionComments.Name = "labelctrlFourMonthVisitNutritionComments";
			this.labelctrlFourMonthVisitNutritionComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitNutritionComments.TabIndex = 2;
			this.labelctrlFourMonthVisitNutritionComments.Text = "Bemærkninger";
			// 
			// textBoxctrlFourMonthVisitNutritionComments
			// 
			this.textBoxctrlFourMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitNutritionComments.Location = new System.Drawing.Point(104, 32);
			this.textBoxctrlFourMonthVisitNutritionComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitNutritionComments.Name = "textBoxctrlFourMonthVisitNutritionComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitNutritionComments, true);
			this.textBoxctrlFourMonthVisitNutritionComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitNutritionComments.TabIndex = 3;
			this.textBoxctrlFourMonthVisitNutritionComments.TextChanged += new System.EventHandler(this.Nutrition_Changed);
			// 
			// checkBoxctrlFourMonthVisitNutritionEatingDisorder
			// 
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Location = new System.Drawing.Point(8, 8);
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Name = "checkBoxctrlFourMonthVisitNutritionEatingDisorder";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitNutritionEatingDisorder, true);
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Size = new System.Drawing.Size(136, 16);
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Text = "Problemer med spisning";
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitNutritionEatingDisorder.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
			// 
			// checkBoxctrlFourMonthVisitNutritionOther
			// 
			this.checkBoxctrlFourMonthVisitNutritionOther.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitNutritionOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitNutritionOther.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitNutritionOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitNutritionOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitNutritionOther.Location = new System.Drawing.Point(408, 8);
			this.checkBoxctrlFourMonthVisitNutritionOther.Name = "checkBoxctrlFourMonthVisitNutritionOther";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitNutritionOther, true);
			this.checkBoxctrlFourMonthVisitNutritionOther.Size = new System.Drawing.Size(48, 16);
			this.checkBoxctrlFourMonthVisitNutritionOther.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitNutritionOther.Text = "Andet";
			this.checkBoxctrlFourMonthVisitNutritionOther.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitNutritionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitNutritionOther.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
			// 
			// panel8
			// 
			this.panel8.BackColor = System.Drawing.Color.White;
			this.panel8.BackColor2 = System.Drawing.Color.White;
			this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel8.Controls.Add(this.validatingExaminatiobObservationLabel);
			this.panel8.Controls.Add(this.checkBoxctrlFourMonthVisitExaminationObservationNoComments);
			this.panel8.Controls.Add(this.labelctrlFourMonthVisitExaminationObservation);
			this.panel8.Location = new System.Drawing.Point(0, 48);
			this.panel8.Name = "panel8";
			this.panel8.Size = new System.Drawing.Size(144, 56);
			this.panel8.TabIndex = 2;
			// 
			// validatingExaminatiobObservationLabel
			// 
			this.validatingExaminatiobObservationLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingExaminatiobObservationLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingExaminatiobObservationLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingExaminatiobObservationLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingExaminatiobObservationLabel.Location = new System.Drawing.Point(109, 8);
			this.validatingExaminatiobObservationLabel.Name = "validatingExaminatiobObservationLabel";
			this.validatingExaminatiobObservationLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingExaminatiobObservationLabel.TabIndex = 14;
			this.validatingExaminatiobObservationLabel.Text = "A";
			this.validatingExaminatiobObservationLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitExaminationObservationNoComments
			// 
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Location = new System.Drawing.Point(8, 32);
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Name = "checkBoxctrlFourMonthVisitExaminationObservationNoComments";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitExaminationObservationNoComments, true);
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Size = new System.Drawing.Size(134, 16);
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitExaminationObservationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitExaminationObservationNoComments_CheckedChanged);
			// 
			// labelctrlFourMonthVisitExaminationObservation
			// 
			this.labelctrlFourMonthVisitExaminationObservation.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitExaminationObservation.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitExaminationObservation.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitExaminationObservation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitExaminationObservation.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitExaminationObservation.Name = "labelctrlFourMonthVisitExaminationObservation";
			this.labelctrlFourMonthVisitExaminationObservation.Size = new System.Drawing.Size(128, 24);
			this.labelctrlFourMonthVisitExaminationObservation.TabIndex = 0;
			this.labelctrlFourMonthVisitExaminationObservation.Text = "Undersøgelser og observationer";
			// 
			// panel5
			// 
			this.panel5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel5.BackColor2 = System.Drawing.Color.White;
			this.panel5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel5.Controls.Add(this.validatingSinceLastVisitLabel);
			this.panel5.Controls.Add(this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment);
			this.panel5.Controls.Add(this.labelctrlFourMonthSinceLastVisit);
			this.panel5.Location = new System.Drawing.Point(0, 0);
			this.panel5.Name = "panel5";
			this.panel5.Size = new System.Drawing.Size(144, 48);
			this.panel5.TabIndex = 0;
			// 
			// validatingSinceLastVisitLabel
			// 
			this.validatingSinceLastVisitLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingSinceLastVisitLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingSinceLastVisitLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingSinceLastVisitLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingSinceLastVisitLabel.Location = new System.Drawing.Point(109, 5);
			this.validatingSinceLastVisitLabel.Name = "validatingSinceLastVisitLabel";
			this.validatingSinceLastVisitLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingSinceLastVisitLabel.TabIndex = 14;
			this.validatingSinceLastVisitLabel.Text = "A";
			this.validatingSinceLastVisitLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment
			// 
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Location = new System.Drawing.Point(8, 24);
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Name = "checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment, true);
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Size = new System.Drawing.Size(125, 16);
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment_CheckedChanged);
			// 
			// labelctrlFourMonthSinceLastVisit
			// 
			this.labelctrlFourMonthSinceLastVisit.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthSinceLastVisit.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthSinceLastVisit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthSinceLastVisit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthSinceLastVisit.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthSinceLastVisit.Name = "labelctrlFourMonthSinceLastVisit";
			this.labelctrlFourMonthSinceLastVisit.Size = new System.Drawing.Size(64, 16);
			this.labelctrlFourMonthSinceLastVisit.TabIndex = 0;
			this.labelctrlFourMonthSinceLastVisit.Text = "Siden sidst";
			// 
			// panel9
			// 
			this.panel9.BackColor = System.Drawing.Color.White;
			this.panel9.BackColor2 = System.Drawing.Color.White;
			this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel9.Controls.Add(this.labelctrlFourMonthVisitExaminationObservationComments);
			this.panel9.Controls.Add(this.textBoxctrlFourMonthVisitExaminationObservationComments);
			this.panel9.Location = new System.Drawing.Point(144, 48);
			this.panel9.Name = "panel9";
			this.panel9.Size = new System.Drawing.Size(464, 56);
			this.panel9.TabIndex = 3;
			// 
			// labelctrlFourMonthVisitExaminationObservationComments
			// 
			this.labelctrlFourMonthVisitExaminationObservationComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitExaminationObservationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(8, 16);
			this.labelctrlFourMonthVisitExaminationObservationComments.Name = "labelctrlFourMonthVisitExaminationObservationComments";
			this.labelctrlFourMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitExaminationObservationComments.TabIndex = 0;
			this.labelctrlFourMonthVisitExaminationObservationComments.Text = "Bemærkninger";
			// 
			// textBoxctrlFourMonthVisitExaminationObservationComments
			// 
			this.textBoxctrlFourMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(104, 16);
			this.textBoxctrlFourMonthVisitExaminationObservationComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitExaminationObservationComments.Name = "textBoxctrlFourMonthVisitExaminationObservationComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitExaminationObservationComments, true);
			this.textBoxctrlFourMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitExaminationObservationComments.TabIndex = 1;
			this.textBoxctrlFourMonthVisitExaminationObservationComments.TextChanged += new System.EventHandler(this.Examination_Changed);
			// 
			// panel7
			// 
			this.panel7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel7.BackColor2 = System.Drawing.Color.White;
			this.panel7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel7.Controls.Add(this.textBoxctrlFourMonthVisitSinceLastVisitComments);
			this.panel7.Controls.Add(this.labelctrlFourMonthVisitSincelastVisitComments);
			this.panel7.Location = new System.Drawing.Point(144, 0);
			this.panel7.Name = "panel7";
			this.panel7.Size = new System.Drawing.Size(535, 48);
			this.panel7.TabIndex = 1;
			// 
			// textBoxctrlFourMonthVisitSinceLastVisitComments
			// 
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.Location = new System.Drawing.Point(104, 16);
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.Name = "textBoxctrlFourMonthVisitSinceLastVisitComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitSinceLastVisitComments, true);
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitSinceLastVisitComments.TabIndex = 1;
			// 
			// labelctrlFourMonthVisitSincelastVisitComments
			// 
			this.labelctrlFourMonthVisitSincelastVisitComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitSincelastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitSincelastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitSincelastVisitComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitSincelastVisitComments.Location = new System.Drawing.Point(8, 16);
			this.labelctrlFourMonthVisitSincelastVisitComments.Name = "labelctrlFourMonthVisitSincelastVisitComments";
			this.labelctrlFourMonthVisitSincelastVisitComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitSincelastVisitComments.TabIndex = 0;
			this.labelctrlFourMonthVisitSincelastVisitComments.Text = "Bemærkninger";
			// 
			// panel44
			// 
			this.panel44.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel44.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel44.BackColor2 = System.Drawing.Color.White;
			this.panel44.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel44.Controls.Add(this.checkBoxctrlFourMonthVisitNutritionReferred);
			this.panel44.Location = new System.Drawing.Point(608, 104);
			this.panel44.Name = "panel44";
			this.panel44.Size = new System.Drawing.Size(71, 56);
			this.panel44.TabIndex = 7;
			// 
			// checkBoxctrlFourMonthVisitNutritionReferred
			// 
			this.checkBoxctrlFourMonthVisitNutritionReferred.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitNutritionReferred.Enabled = false;
			this.checkBoxctrlFourMonthVisitNutritionReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitNutritionReferred.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitNutritionReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitNutritionReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitNutritionReferred.Location = new System.Drawing.Point(8, 16);
			this.checkBoxctrlFourMonthVisitNutritionReferred.Name = "checkBoxctrlFourMonthVisitNutritionReferred";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitNutritionReferred, true);
			this.checkBoxctrlFourMonthVisitNutritionReferred.Size = new System.Drawing.Size(62, 16);
			this.checkBoxctrlFourMonthVisitNutritionReferred.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitNutritionReferred.Text = "Henvist";
			this.checkBoxctrlFourMonthVisitNutritionReferred.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitNutritionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel23
			// 
			this.panel23.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel23.BackColor2 = System.Drawing.Color.White;
			this.panel23.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel23.Controls.Add(this.labelctrlFourMonthVisitSignalComments);
			this.panel23.Controls.Add(this.textBoxctrlFourMonthVisitSignalComments);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalIrritable);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalSad);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalOther);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitChildSignalDayRythm);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalSleep);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalCrying);
			this.panel23.Controls.Add(this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers);
			this.panel23.Location = new System.Drawing.Point(144, 256);
			this.panel23.Name = "panel23";
			this.panel23.Size = new System.Drawing.Size(464, 64);
			this.panel23.TabIndex = 18;
			// 
			// labelctrlFourMonthVisitSignalComments
			// 
			this.labelctrlFourMonthVisitSignalComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitSignalComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitSignalComments.Location = new System.Drawing.Point(8, 40);
			this.labelctrlFourMonthVisitSignalComments.Name = "labelctrlFourMonthVisitSignalComments";
			this.labelctrlFourMonthVisitSignalComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitSignalComments.TabIndex = 7;
			this.labelctrlFourMonthVisitSignalComments.Text = "Bemærkninger";
			// 
			// textBoxctrlFourMonthVisitSignalComments
			// 
			this.textBoxctrlFourMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitSignalComments.Location = new System.Drawing.Point(104, 40);
			this.textBoxctrlFourMonthVisitSignalComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitSignalComments.Name = "textBoxctrlFourMonthVisitSignalComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitSignalComments, true);
			this.textBoxctrlFourMonthVisitSignalComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitSignalComments.TabIndex = 8;
			this.textBoxctrlFourMonthVisitSignalComments.TextChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalIrritable
			// 
			this.checkBoxctrlFourMonthVisitSignalIrritable.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalIrritable.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalIrritable.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalIrritable.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalIrritable.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalIrritable.Location = new System.Drawing.Point(304, 8);
			this.checkBoxctrlFourMonthVisitSignalIrritable.Name = "checkBoxctrlFourMonthVisitSignalIrritable";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalIrritable, true);
			this.checkBoxctrlFourMonthVisitSignalIrritable.Size = new System.Drawing.Size(58, 16);
			this.checkBoxctrlFourMonthVisitSignalIrritable.TabIndex = 3;
			this.checkBoxctrlFourMonthVisitSignalIrritable.Text = "Pirrelig";
			this.checkBoxctrlFourMonthVisitSignalIrritable.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalIrritable.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalIrritable.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalSad
			// 
			this.checkBoxctrlFourMonthVisitSignalSad.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalSad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalSad.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalSad.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalSad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalSad.Location = new System.Drawing.Point(408, 8);
			this.checkBoxctrlFourMonthVisitSignalSad.Name = "checkBoxctrlFourMonthVisitSignalSad";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalSad, true);
			this.checkBoxctrlFourMonthVisitSignalSad.Size = new System.Drawing.Size(42, 16);
			this.checkBoxctrlFourMonthVisitSignalSad.TabIndex = 4;
			this.checkBoxctrlFourMonthVisitSignalSad.Text = "Trist";
			this.checkBoxctrlFourMonthVisitSignalSad.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalSad.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalOther
			// 
			this.checkBoxctrlFourMonthVisitSignalOther.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalOther.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalOther.Location = new System.Drawing.Point(408, 24);
			this.checkBoxctrlFourMonthVisitSignalOther.Name = "checkBoxctrlFourMonthVisitSignalOther";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalOther, true);
			this.checkBoxctrlFourMonthVisitSignalOther.Size = new System.Drawing.Size(48, 16);
			this.checkBoxctrlFourMonthVisitSignalOther.TabIndex = 6;
			this.checkBoxctrlFourMonthVisitSignalOther.Text = "Andet";
			this.checkBoxctrlFourMonthVisitSignalOther.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalOther.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitChildSignalDayRythm
			// 
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Location = new System.Drawing.Point(8, 8);
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Name = "checkBoxctrlFourMonthVisitChildSignalDayRythm";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitChildSignalDayRythm, true);
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Size = new System.Drawing.Size(80, 16);
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Text = "Døgnrytme";
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitChildSignalDayRythm.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalSleep
			// 
			this.checkBoxctrlFourMonthVisitSignalSleep.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalSleep.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalSleep.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalSleep.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalSleep.Location = new System.Drawing.Point(120, 8);
			this.checkBoxctrlFourMonthVisitSignalSleep.Name = "checkBoxctrlFourMonthVisitSignalSleep";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalSleep, true);
			this.checkBoxctrlFourMonthVisitSignalSleep.Size = new System.Drawing.Size(48, 16);
			this.checkBoxctrlFourMonthVisitSignalSleep.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitSignalSleep.Text = "Søvn";
			this.checkBoxctrlFourMonthVisitSignalSleep.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalSleep.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalCrying
			// 
			this.checkBoxctrlFourMonthVisitSignalCrying.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalCrying.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalCrying.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalCrying.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalCrying.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalCrying.Location = new System.Drawing.Point(184, 8);
			this.checkBoxctrlFourMonthVisitSignalCrying.Name = "checkBoxctrlFourMonthVisitSignalCrying";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalCrying, true);
			this.checkBoxctrlFourMonthVisitSignalCrying.Size = new System.Drawing.Size(66, 16);
			this.checkBoxctrlFourMonthVisitSignalCrying.TabIndex = 2;
			this.checkBoxctrlFourMonthVisitSignalCrying.Text = "Uro/gråd";
			this.checkBoxctrlFourMonthVisitSignalCrying.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalCrying.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalCrying.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers
			// 
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Location = new System.Drawing.Point(8, 24);
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Name = "checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers, true);
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Size = new System.Drawing.Size(342, 16);
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.TabIndex = 5;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Text = "Begyndende differentiering mellem forældrene og andre personer";
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.CheckedChanged += new System.EventHandler(this.Signal_Changed);
			// 
			// panel36
			// 
			this.panel36.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel36.BackColor = System.Drawing.Color.White;
			this.panel36.BackColor2 = System.Drawing.Color.White;
			this.panel36.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel36.Controls.Add(this.checkBoxctrlFourMonthVisitParentReferred);
			this.panel36.Location = new System.Drawing.Point(608, 160);
			this.panel36.Name = "panel36";
			this.panel36.Size = new System.Drawing.Size(71, 96);
			this.panel36.TabIndex = 16;
			// 
			// checkBoxctrlFourMonthVisitParentReferred
			// 
			this.checkBoxctrlFourMonthVisitParentReferred.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentReferred.Enabled = false;
			this.checkBoxctrlFourMonthVisitParentReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentReferred.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentReferred.Location = new System.Drawing.Point(8, 32);
			this.checkBoxctrlFourMonthVisitParentReferred.Name = "checkBoxctrlFourMonthVisitParentReferred";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentReferred, true);
			this.checkBoxctrlFourMonthVisitParentReferred.Size = new System.Drawing.Size(62, 16);
			this.checkBoxctrlFourMonthVisitParentReferred.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitParentReferred.Text = "Henvist";
			this.checkBoxctrlFourMonthVisitParentReferred.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel22
			// 
			this.panel22.BackColor = System.Drawing.Color.White;
			this.panel22.BackColor2 = System.Drawing.Color.White;
			this.panel22.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel22.Controls.Add(this.checkBoxctrlFourMonthVisitParentCare);
			this.panel22.Controls.Add(this.textBoxctrlFourMonthVisitParentComments);
			this.panel22.Controls.Add(this.labelctrlFourMonthVisitParentComments);
			this.panel22.Controls.Add(this.checkBoxctrlFourMonthVisitParentsOther);
			this.panel22.Controls.Add(this.checkBoxctrlFourMonthVisitParentsSiblings);
			this.panel22.Controls.Add(this.checkBoxctrlFourMonthVisitParentUnderstandingSignals);
			this.panel22.Controls.Add(this.checkBoxctrlFourMonthVisitParentActivities);
			this.panel22.Location = new System.Drawing.Point(144, 160);
			this.panel22.Name = "panel22";
			this.panel22.Size = new System.Drawing.Size(464, 96);
			this.panel22.TabIndex = 15;
			// 
			// checkBoxctrlFourMonthVisitParentCare
			// 
			this.checkBoxctrlFourMonthVisitParentCare.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentCare.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentCare.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentCare.Location = new System.Drawing.Point(8, 8);
			this.checkBoxctrlFourMonthVisitParentCare.Name = "checkBoxctrlFourMonthVisitParentCare";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentCare, true);
			this.checkBoxctrlFourMonthVisitParentCare.Size = new System.Drawing.Size(440, 16);
			this.checkBoxctrlFourMonthVisitParentCare.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitParentCare.Text = "Barn foretrækker primære omsorgspersoner";
			this.checkBoxctrlFourMonthVisitParentCare.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentCare.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// textBoxctrlFourMonthVisitParentComments
			// 
			this.textBoxctrlFourMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitParentComments.Location = new System.Drawing.Point(104, 72);
			this.textBoxctrlFourMonthVisitParentComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitParentComments.Name = "textBoxctrlFourMonthVisitParentComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitParentComments, true);
			this.textBoxctrlFourMonthVisitParentComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitParentComments.TabIndex = 6;
			this.textBoxctrlFourMonthVisitParentComments.TextChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// labelctrlFourMonthVisitParentComments
			// 
			this.labelctrlFourMonthVisitParentComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitParentComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitParentComments.Location = new System.Drawing.Point(8, 72);
			this.labelctrlFourMonthVisitParentComments.Name = "labelctrlFourMonthVisitParentComments";
			this.labelctrlFourMonthVisitParentComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitParentComments.TabIndex = 5;
			this.labelctrlFourMonthVisitParentComments.Text = "Bemærkninger";
			// 
			// checkBoxctrlFourMonthVisitParentsOther
			// 
			this.checkBoxctrlFourMonthVisitParentsOther.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentsOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentsOther.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentsOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentsOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentsOther.Location = new System.Drawing.Point(408, 56);
			this.checkBoxctrlFourMonthVisitParentsOther.Name = "checkBoxctrlFourMonthVisitParentsOther";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentsOther, true);
			this.checkBoxctrlFourMonthVisitParentsOther.Size = new System.Drawing.Size(48, 16);
			this.checkBoxctrlFourMonthVisitParentsOther.TabIndex = 4;
			this.checkBoxctrlFourMonthVisitParentsOther.Text = "Andet";
			this.checkBoxctrlFourMonthVisitParentsOther.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentsOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentsOther.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// checkBoxctrlFourMonthVisitParentsSiblings
			// 
			this.checkBoxctrlFourMonthVisitParentsSiblings.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentsSiblings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentsSiblings.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentsSiblings.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentsSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentsSiblings.Location = new System.Drawing.Point(8, 56);
			this.checkBoxctrlFourMonthVisitParentsSiblings.Name = "checkBoxctrlFourMonthVisitParentsSiblings";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentsSiblings, true);
			this.checkBoxctrlFourMonthVisitParentsSiblings.Size = new System.Drawing.Size(342, 16);
			this.checkBoxctrlFourMonthVisitParentsSiblings.TabIndex = 3;
			this.checkBoxctrlFourMonthVisitParentsSiblings.Text = "Barn og forældre i gensidigt samspil";
			this.checkBoxctrlFourMonthVisitParentsSiblings.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentsSiblings.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentsSiblings.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// checkBoxctrlFourMonthVisitParentUnderstandingSignals
			// 
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Location = new System.Drawing.Point(8, 40);
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Name = "checkBoxctrlFourMonthVisitParentUnderstandingSignals";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentUnderstandingSignals, true);
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Size = new System.Drawing.Size(442, 16);
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.TabIndex = 2;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Text = "Forældre forstår og handler på barnets signaler og behov";
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentUnderstandingSignals.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// checkBoxctrlFourMonthVisitParentActivities
			// 
			this.checkBoxctrlFourMonthVisitParentActivities.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentActivities.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentActivities.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentActivities.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentActivities.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentActivities.Location = new System.Drawing.Point(8, 24);
			this.checkBoxctrlFourMonthVisitParentActivities.Name = "checkBoxctrlFourMonthVisitParentActivities";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentActivities, true);
			this.checkBoxctrlFourMonthVisitParentActivities.Size = new System.Drawing.Size(440, 16);
			this.checkBoxctrlFourMonthVisitParentActivities.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitParentActivities.Text = "Barn har begyndende interesse for andre";
			this.checkBoxctrlFourMonthVisitParentActivities.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentActivities.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentActivities.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
			// 
			// panel32
			// 
			this.panel32.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel32.BackColor2 = System.Drawing.Color.White;
			this.panel32.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel32.Controls.Add(this.checkBoxctrlFourMonthVisitSignalReferred);
			this.panel32.Location = new System.Drawing.Point(608, 256);
			this.panel32.Name = "panel32";
			this.panel32.Size = new System.Drawing.Size(71, 64);
			this.panel32.TabIndex = 19;
			// 
			// checkBoxctrlFourMonthVisitSignalReferred
			// 
			this.checkBoxctrlFourMonthVisitSignalReferred.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitSignalReferred.Enabled = false;
			this.checkBoxctrlFourMonthVisitSignalReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitSignalReferred.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitSignalReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitSignalReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitSignalReferred.Location = new System.Drawing.Point(8, 24);
			this.checkBoxctrlFourMonthVisitSignalReferred.Name = "checkBoxctrlFourMonthVisitSignalReferred";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitSignalReferred, true);
			this.checkBoxctrlFourMonthVisitSignalReferred.Size = new System.Drawing.Size(62, 16);
			this.checkBoxctrlFourMonthVisitSignalReferred.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitSignalReferred.Text = "Henvist";
			this.checkBoxctrlFourMonthVisitSignalReferred.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitSignalReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel12
			// 
			this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.panel12.BackColor = System.Drawing.Color.White;
			this.panel12.BackColor2 = System.Drawing.Color.White;
			this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel12.Controls.Add(this.checkBoxctrlFourMonthVisitHealthReferred);
			this.panel12.Location = new System.Drawing.Point(608, 320);
			this.panel12.Name = "panel12";
			this.panel12.Size = new System.Drawing.Size(71, 54);
			this.panel12.TabIndex = 22;
			// 
			// checkBoxctrlFourMonthVisitHealthReferred
			// 
			this.checkBoxctrlFourMonthVisitHealthReferred.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitHealthReferred.Enabled = false;
			this.checkBoxctrlFourMonthVisitHealthReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitHealthReferred.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitHealthReferred.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitHealthReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitHealthReferred.Location = new System.Drawing.Point(8, 16);
			this.checkBoxctrlFourMonthVisitHealthReferred.Name = "checkBoxctrlFourMonthVisitHealthReferred";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitHealthReferred, true);
			this.checkBoxctrlFourMonthVisitHealthReferred.Size = new System.Drawing.Size(62, 16);
			this.checkBoxctrlFourMonthVisitHealthReferred.TabIndex = 0;
			this.checkBoxctrlFourMonthVisitHealthReferred.Text = "Henvist";
			this.checkBoxctrlFourMonthVisitHealthReferred.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitHealthReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel25
			// 
			this.panel25.BackColor = System.Drawing.Color.White;
			this.panel25.BackColor2 = System.Drawing.Color.White;
			this.panel25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel25.Controls.Add(this.validatingHealthLabel);
			this.panel25.Controls.Add(this.checkBoxctrlFourMonthVisitHealthNoComment);
			this.panel25.Controls.Add(this.labelctrlFourMonthVisitHealthContact);
			this.panel25.Location = new System.Drawing.Point(0, 320);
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
			this.validatingHealthLabel.Location = new System.Drawing.Point(109, 19);
			this.validatingHealthLabel.Name = "validatingHealthLabel";
			this.validatingHealthLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingHealthLabel.TabIndex = 14;
			this.validatingHealthLabel.Text = "A";
			this.validatingHealthLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitHealthNoComment
			// 
			this.checkBoxctrlFourMonthVisitHealthNoComment.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitHealthNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitHealthNoComment.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitHealthNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitHealthNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitHealthNoComment.Location = new System.Drawing.Point(8, 32);
			this.checkBoxctrlFourMonthVisitHealthNoComment.Name = "checkBoxctrlFourMonthVisitHealthNoComment";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitHealthNoComment, true);
			this.checkBoxctrlFourMonthVisitHealthNoComment.Size = new System.Drawing.Size(136, 16);
			this.checkBoxctrlFourMonthVisitHealthNoComment.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitHealthNoComment.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitHealthNoComment.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitHealthNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitHealthNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitHealthNoComment_CheckedChanged);
			// 
			// labelctrlFourMonthVisitHealthContact
			// 
			this.labelctrlFourMonthVisitHealthContact.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitHealthContact.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitHealthContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitHealthContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitHealthContact.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitHealthContact.Name = "labelctrlFourMonthVisitHealthContact";
			this.labelctrlFourMonthVisitHealthContact.Size = new System.Drawing.Size(144, 24);
			this.labelctrlFourMonthVisitHealthContact.TabIndex = 0;
			this.labelctrlFourMonthVisitHealthContact.Text = "Sundhedsplejerskens kontakt med barnet";
			// 
			// panel21
			// 
			this.panel21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.panel21.BackColor2 = System.Drawing.Color.White;
			this.panel21.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel21.Controls.Add(this.validatingChildLabel);
			this.panel21.Controls.Add(this.checkBoxctrlFourMonthVisitChildNoComments);
			this.panel21.Controls.Add(this.labelctrlFourMonthVisitChildSignal);
			this.panel21.Location = new System.Drawing.Point(0, 256);
			this.panel21.Name = "panel21";
			this.panel21.Size = new System.Drawing.Size(144, 64);
			this.panel21.TabIndex = 17;
			// 
			// validatingChildLabel
			// 
			this.validatingChildLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingChildLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingChildLabel.Location = new System.Drawing.Point(109, 20);
			this.validatingChildLabel.Name = "validatingChildLabel";
			this.validatingChildLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingChildLabel.TabIndex = 14;
			this.validatingChildLabel.Text = "A";
			this.validatingChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitChildNoComments
			// 
			this.checkBoxctrlFourMonthVisitChildNoComments.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitChildNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitChildNoComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitChildNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitChildNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitChildNoComments.Location = new System.Drawing.Point(8, 40);
			this.checkBoxctrlFourMonthVisitChildNoComments.Name = "checkBoxctrlFourMonthVisitChildNoComments";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitChildNoComments, true);
			this.checkBoxctrlFourMonthVisitChildNoComments.Size = new System.Drawing.Size(140, 16);
			this.checkBoxctrlFourMonthVisitChildNoComments.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitChildNoComments.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitChildNoComments.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitChildNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitChildNoComments.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitChildNoComments_CheckedChanged);
			// 
			// labelctrlFourMonthVisitChildSignal
			// 
			this.labelctrlFourMonthVisitChildSignal.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitChildSignal.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitChildSignal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitChildSignal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitChildSignal.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitChildSignal.Name = "labelctrlFourMonthVisitChildSignal";
			this.labelctrlFourMonthVisitChildSignal.Size = new System.Drawing.Size(136, 28);
			this.labelctrlFourMonthVisitChildSignal.TabIndex = 0;
			this.labelctrlFourMonthVisitChildSignal.Text = "Barnets signaler og reaktioner";
			// 
			// panel20
			// 
			this.panel20.BackColor = System.Drawing.Color.White;
			this.panel20.BackColor2 = System.Drawing.Color.White;
			this.panel20.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel20.Controls.Add(this.validatingParentChildLabel);
			this.panel20.Controls.Add(this.checkBoxctrlFourMonthVisitParentChildNoComment);
			this.panel20.Controls.Add(this.labelctrlFourMonthVisitParentChildContact);
			this.panel20.Location = new System.Drawing.Point(0, 160);
			this.panel20.Name = "panel20";
			this.panel20.Size = new System.Drawing.Size(144, 96);
			this.panel20.TabIndex = 14;
			// 
			// validatingParentChildLabel
			// 
			this.validatingParentChildLabel.BackColor = System.Drawing.Color.Transparent;
			this.validatingParentChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
			this.validatingParentChildLabel.ForeColor = System.Drawing.Color.Black;
			this.validatingParentChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.validatingParentChildLabel.Location = new System.Drawing.Point(109, 22);
			this.validatingParentChildLabel.Name = "validatingParentChildLabel";
			this.validatingParentChildLabel.Size = new System.Drawing.Size(10, 16);
			this.validatingParentChildLabel.TabIndex = 14;
			this.validatingParentChildLabel.Text = "A";
			this.validatingParentChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// checkBoxctrlFourMonthVisitParentChildNoComment
			// 
			this.checkBoxctrlFourMonthVisitParentChildNoComment.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitParentChildNoComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitParentChildNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Location = new System.Drawing.Point(8, 40);
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Name = "checkBoxctrlFourMonthVisitParentChildNoComment";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitParentChildNoComment, true);
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Size = new System.Drawing.Size(138, 16);
			this.checkBoxctrlFourMonthVisitParentChildNoComment.TabIndex = 1;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Text = "Ingen bemærkninger";
			this.checkBoxctrlFourMonthVisitParentChildNoComment.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxctrlFourMonthVisitParentChildNoComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlFourMonthVisitParentChildNoComment_CheckedChanged);
			// 
			// labelctrlFourMonthVisitParentChildContact
			// 
			this.labelctrlFourMonthVisitParentChildContact.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitParentChildContact.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitParentChildContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitParentChildContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitParentChildContact.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitParentChildContact.Name = "labelctrlFourMonthVisitParentChildContact";
			this.labelctrlFourMonthVisitParentChildContact.Size = new System.Drawing.Size(160, 24);
			this.labelctrlFourMonthVisitParentChildContact.TabIndex = 0;
			this.labelctrlFourMonthVisitParentChildContact.Text = "Forældre-barn kontakt og samspil";
			// 
			// panel24
			// 
			this.panel24.BackColor = System.Drawing.Color.White;
			this.panel24.BackColor2 = System.Drawing.Color.White;
			this.panel24.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel24.Controls.Add(this.labelctrlFourMonthVisitHealthComments);
			this.panel24.Controls.Add(this.textBoxctrlFourMonthVisitHealthComments);
			this.panel24.Location = new System.Drawing.Point(144, 320);
			this.panel24.Name = "panel24";
			this.panel24.Size = new System.Drawing.Size(464, 54);
			this.panel24.TabIndex = 21;
			// 
			// labelctrlFourMonthVisitHealthComments
			// 
			this.labelctrlFourMonthVisitHealthComments.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitHealthComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitHealthComments.Location = new System.Drawing.Point(8, 16);
			this.labelctrlFourMonthVisitHealthComments.Name = "labelctrlFourMonthVisitHealthComments";
			this.labelctrlFourMonthVisitHealthComments.Size = new System.Drawing.Size(80, 16);
			this.labelctrlFourMonthVisitHealthComments.TabIndex = 0;
			this.labelctrlFourMonthVisitHealthComments.Text = "Bemærkninger";
			// 
			// textBoxctrlFourMonthVisitHealthComments
			// 
			this.textBoxctrlFourMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxctrlFourMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxctrlFourMonthVisitHealthComments.Location = new System.Drawing.Point(104, 16);
			this.textBoxctrlFourMonthVisitHealthComments.MaxLength = 255;
			this.textBoxctrlFourMonthVisitHealthComments.Name = "textBoxctrlFourMonthVisitHealthComments";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlFourMonthVisitHealthComments, true);
			this.textBoxctrlFourMonthVisitHealthComments.Size = new System.Drawing.Size(344, 19);
			this.textBoxctrlFourMonthVisitHealthComments.TabIndex = 1;
			this.textBoxctrlFourMonthVisitHealthComments.TextChanged += new System.EventHandler(this.Contact_Changed);
			// 
			// panelTop
			// 
			this.panelTop.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelTop.Controls.Add(this.validatingPresentLabel);
			this.panelTop.Controls.Add(this.simpleDateTimePickerctrlFourMonthVisitationdate);
			this.panelTop.Controls.Add(this.labelctrlFourMonthVisitCreator);
			this.panelTop.Controls.Add(this.labelctrlFourMonthCreateDateValue);
			this.panelTop.Controls.Add(this.labelctrlFourMonthCreateDate);
			this.panelTop.Controls.Add(this.labelctrlFourMonthVisitCreatorValue);
			this.panelTop.Controls.Add(this.checkBoxctrlFourMonthVisitationOthersPresent);
			this.panelTop.Controls.Add(this.checkBoxctrlFourMonthVisitationFatherPresent);
			this.panelTop.Controls.Add(this.checkBoxctrlFourMonthVisitationMotherPresent);
			this.panelTop.Controls.Add(this.labelctrlFourMonthVisitationPresent);
			this.panelTop.Controls.Add(this.labelctrlFourMonthVisitVisitationdate);
			this.panelTop.Controls.Add(this.labelctrlFourMonthVisitC);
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
			this.validatingPresentLabel.TabIndex = 14;
			this.validatingPresentLabel.Text = "A";
			this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
			// 
			// simpleDateTimePickerctrlFourMonthVisitationdate
			// 
			this.simpleDateTimePickerctrlFourMonthVisitationdate.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerctrlFourMonthVisitationdate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.simpleDateTimePickerctrlFourMonthVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerctrlFourMonthVisitationdate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			this.simpleDateTimePickerctrlFourMonthVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerctrlFourMonthVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.simpleDateTimePickerctrlFourMonthVisitationdate.FourDigitYear = false;
			this.simpleDateTimePickerctrlFourMonthVisitationdate.Location = new System.Drawing.Point(88, 24);
			this.simpleDateTimePickerctrlFourMonthVisitationdate.Name = "simpleDateTimePickerctrlFourMonthVisitationdate";
			this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerctrlFourMonthVisitationdate, true);
			this.simpleDateTimePickerctrlFourMonthVisitationdate.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerctrlFourMonthVisitationdate.TabIndex = 6;
			this.simpleDateTimePickerctrlFourMonthVisitationdate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
			// 
			// labelctrlFourMonthVisitCreator
			// 
			this.labelctrlFourMonthVisitCreator.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitCreator.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitCreator.Location = new System.Drawing.Point(424, 8);
			this.labelctrlFourMonthVisitCreator.Name = "labelctrlFourMonthVisitCreator";
			this.labelctrlFourMonthVisitCreator.Size = new System.Drawing.Size(28, 16);
			this.labelctrlFourMonthVisitCreator.TabIndex = 3;
			this.labelctrlFourMonthVisitCreator.Text = "Af";
			// 
			// labelctrlFourMonthCreateDateValue
			// 
			this.labelctrlFourMonthCreateDateValue.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthCreateDateValue.Location = new System.Drawing.Point(344, 8);
			this.labelctrlFourMonthCreateDateValue.Name = "labelctrlFourMonthCreateDateValue";
			this.labelctrlFourMonthCreateDateValue.Size = new System.Drawing.Size(72, 16);
			this.labelctrlFourMonthCreateDateValue.TabIndex = 2;
			this.labelctrlFourMonthCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
			// 
			// labelctrlFourMonthCreateDate
			// 
			this.labelctrlFourMonthCreateDate.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthCreateDate.Location = new System.Drawing.Point(272, 8);
			this.labelctrlFourMonthCreateDate.Name = "labelctrlFourMonthCreateDate";
			this.labelctrlFourMonthCreateDate.Size = new System.Drawing.Size(72, 16);
			this.labelctrlFourMonthCreateDate.TabIndex = 1;
			this.labelctrlFourMonthCreateDate.Text = "Opret dato";
			// 
			// labelctrlFourMonthVisitCreatorValue
			// 
			this.labelctrlFourMonthVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitCreatorValue.Location = new System.Drawing.Point(456, 8);
			this.labelctrlFourMonthVisitCreatorValue.Name = "labelctrlFourMonthVisitCreatorValue";
			this.labelctrlFourMonthVisitCreatorValue.Size = new System.Drawing.Size(160, 16);
			this.labelctrlFourMonthVisitCreatorValue.TabIndex = 4;
			this.labelctrlFourMonthVisitCreatorValue.Text = "Login-navn";
			// 
			// checkBoxctrlFourMonthVisitationOthersPresent
			// 
			this.checkBoxctrlFourMonthVisitationOthersPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitationOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitationOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitationOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitationOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitationOthersPresent.Location = new System.Drawing.Point(480, 24);
			this.checkBoxctrlFourMonthVisitationOthersPresent.Name = "checkBoxctrlFourMonthVisitationOthersPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitationOthersPresent, true);
			this.checkBoxctrlFourMonthVisitationOthersPresent.Size = new System.Drawing.Size(56, 16);
			this.checkBoxctrlFourMonthVisitationOthersPresent.TabIndex = 10;
			this.checkBoxctrlFourMonthVisitationOthersPresent.Text = "Andre";
			this.checkBoxctrlFourMonthVisitationOthersPresent.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitationOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxctrlFourMonthVisitationFatherPresent
			// 
			this.checkBoxctrlFourMonthVisitationFatherPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitationFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitationFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitationFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitationFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitationFatherPresent.Location = new System.Drawing.Point(392, 24);
			this.checkBoxctrlFourMonthVisitationFatherPresent.Name = "checkBoxctrlFourMonthVisitationFatherPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitationFatherPresent, true);
			this.checkBoxctrlFourMonthVisitationFatherPresent.Size = new System.Drawing.Size(97, 16);
			this.checkBoxctrlFourMonthVisitationFatherPresent.TabIndex = 9;
			this.checkBoxctrlFourMonthVisitationFatherPresent.Text = "Far/partner";
			this.checkBoxctrlFourMonthVisitationFatherPresent.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitationFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxctrlFourMonthVisitationMotherPresent
			// 
			this.checkBoxctrlFourMonthVisitationMotherPresent.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxctrlFourMonthVisitationMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxctrlFourMonthVisitationMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxctrlFourMonthVisitationMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxctrlFourMonthVisitationMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxctrlFourMonthVisitationMotherPresent.Location = new System.Drawing.Point(344, 24);
			this.checkBoxctrlFourMonthVisitationMotherPresent.Name = "checkBoxctrlFourMonthVisitationMotherPresent";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlFourMonthVisitationMotherPresent, true);
			this.checkBoxctrlFourMonthVisitationMotherPresent.Size = new System.Drawing.Size(48, 16);
			this.checkBoxctrlFourMonthVisitationMotherPresent.TabIndex = 8;
			this.checkBoxctrlFourMonthVisitationMotherPresent.Text = "Mor";
			this.checkBoxctrlFourMonthVisitationMotherPresent.UseVisualStyleBackColor = false;
			this.checkBoxctrlFourMonthVisitationMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// labelctrlFourMonthVisitationPresent
			// 
			this.labelctrlFourMonthVisitationPresent.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitationPresent.Location = new System.Drawing.Point(272, 24);
			this.labelctrlFourMonthVisitationPresent.Name = "labelctrlFourMonthVisitationPresent";
			this.labelctrlFourMonthVisitationPresent.Size = new System.Drawing.Size(64, 16);
			this.labelctrlFourMonthVisitationPresent.TabIndex = 7;
			this.labelctrlFourMonthVisitationPresent.Text = "Til stede";
			// 
			// labelctrlFourMonthVisitVisitationdate
			// 
			this.labelctrlFourMonthVisitVisitationdate.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitVisitationdate.Location = new System.Drawing.Point(8, 24);
			this.labelctrlFourMonthVisitVisitationdate.Name = "labelctrlFourMonthVisitVisitationdate";
			this.labelctrlFourMonthVisitVisitationdate.Size = new System.Drawing.Size(88, 16);
			this.labelctrlFourMonthVisitVisitationdate.TabIndex = 5;
			this.labelctrlFourMonthVisitVisitationdate.Text = "Besøgsdato";
			// 
			// labelctrlFourMonthVisitC
			// 
			this.labelctrlFourMonthVisitC.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitC.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitC.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitC.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitC.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitC.Name = "labelctrlFourMonthVisitC";
			this.labelctrlFourMonthVisitC.Size = new System.Drawing.Size(16, 16);
			this.labelctrlFourMonthVisitC.TabIndex = 0;
			// 
			// panelBottom
			// 
			this.panelBottom.BackColor = System.Drawing.Color.White;
			this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelBottom.Controls.Add(this.labelctrlFourMonthVisitContinuationNote);
			this.panelBottom.Controls.Add(this.labelctrlFourMonthVisitConclusion);
			this.panelBottom.Controls.Add(this.buttonctrlFourMonthVisitSave);
			this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelBottom.Location = new System.Drawing.Point(0, 424);
			this.panelBottom.Name = "panelBottom";
			this.panelBottom.Size = new System.Drawing.Size(680, 48);
			this.panelBottom.TabIndex = 2;
			// 
			// labelctrlFourMonthVisitContinuationNote
			// 
			this.labelctrlFourMonthVisitContinuationNote.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitContinuationNote.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitContinuationNote.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitContinuationNote.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitContinuationNote.Location = new System.Drawing.Point(8, 24);
			this.labelctrlFourMonthVisitContinuationNote.Name = "labelctrlFourMonthVisitContinuationNote";
			this.labelctrlFourMonthVisitContinuationNote.Size = new System.Drawing.Size(300, 16);
			this.labelctrlFourMonthVisitContinuationNote.TabIndex = 1;
			this.labelctrlFourMonthVisitContinuationNote.Text = "Bemærkninger overført til kontinuationsnotat fra dags dato";
			// 
			// labelctrlFourMonthVisitConclusion
			// 
			this.labelctrlFourMonthVisitConclusion.BackColor = System.Drawing.Color.Transparent;
			this.labelctrlFourMonthVisitConclusion.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelctrlFourMonthVisitConclusion.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelctrlFourMonthVisitConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelctrlFourMonthVisitConclusion.Location = new System.Drawing.Point(8, 8);
			this.labelctrlFourMonthVisitConclusion.Name = "labelctrlFourMonthVisitConclusion";
			this.labelctrlFourMonthVisitConclusion.Size = new System.Drawing.Size(302, 16);
			this.labelctrlFourMonthVisitConclusion.TabIndex = 0;
			this.labelctrlFourMonthVisitConclusion.Text = "Vejledning og konklusion skrives i kontinuationen";
			// 
			// buttonctrlFourMonthVisitSave
			// 
			this.buttonctrlFourMonthVisitSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonctrlFourMonthVisitSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
			this.buttonctrlFourMonthVisitSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonctrlFourMonthVisitSave.Enabled = false;
			this.buttonctrlFourMonthVisitSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonctrlFourMonthVisitSave.Location = new System.Drawing.Point(584, 16);
			this.buttonctrlFourMonthVisitSave.Name = "buttonctrlFourMonthVisitSave";
			this.buttonctrlFourMonthVisitSave.Size = new System.Drawing.Size(88, 20);
			this.buttonctrlFourMonthVisitSave.TabIndex = 2;
			this.buttonctrlFourMonthVisitSave.Text = "&Gem";
			this.buttonctrlFourMonthVisitSave.UseVisualStyleBackColor = false;
			this.buttonctrlFourMonthVisitSave.Click += new System.EventHandler(this.buttonctrlFourMonthVisitSave_Click);
			// 
			// guiWatcher1
			// 
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// fourMonthVisitErrorProvider
			// 
			this.fourMonthVisitErrorProvider.ContainerControl = this;
			// 
			// FourMonthVisitControl
			// 
			this.Controls.Add(this.panelMid);
			this.Controls.Add(this.panelBottom);
			this.Controls.Add(this.panelTop);
			this.Name = "FourMonthVisitControl";
			this.Size = new System.Drawing.Size(680, 472);
			this.panelMid.ResumeLayout(false);
			this.panelFourMonthVisitDetail.ResumeLayout(false);
			this.panel15.ResumeLayout(false);
			this.panel48.ResumeLayout(false);
			this.panel14.ResumeLayout(false);
			this.panel14.PerformLayout();
			this.panel8.ResumeLayout(false);
			this.panel5.ResumeLayout(false);
			this.panel9.ResumeLayout(false);
			this.panel9.PerformLayout();
			this.panel7.ResumeLayout(false);
			this.panel7.PerformLayout();
			this.panel44.ResumeLayout(false);
			this.panel23.ResumeLayout(false);
			this.panel23.PerformLayout();
			this.panel36.ResumeLayout(false);
			this.panel22.ResumeLayout(false);
			this.panel22.PerformLayout();
			this.panel32.ResumeLayout(false);
			this.panel12.ResumeLayout(false);
			this.panel25.ResumeLayout(false);
			this.panel21.ResumeLayout(false);
			this.panel20.ResumeLayout(false);
			this.panel24.ResumeLayout(false);
			this.panel24.PerformLayout();
			this.panelTop.ResumeLayout(false);
			this.panelBottom.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.fourMonthVisitErrorProvider)).EndInit();
			this.ResumeLayout(false);

        }

        #region Custom Events
        /// <summary>
        /// Set up event for saving. 
        /// </summary>
        internal event EventHandler Save;

        /// <summary>
        /// Set up event for knowing when content has changed.
        /// </summary>
        internal event EventHandler ContentChanged;
        #endregion
        #region component handling
        private void buttonctrlFourMonthVisitSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender, e);
        }

        /// <summary>
        /// Configure save mode of schema. If content has been changed and a save event is to be raised, content
        /// will allow this save.
        /// </summary>
        /// <param name="obj">Data object bor this control.</param>
        /// <param name="hasContentChanged">True if the content of the schema has been changed</param>
        internal void ConfigureSchemaSaveOption(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject obj, bool hasContentChanged)
        {

            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit((obj).Documented))
                {
                    if (hasContentChanged)
                    {

                        buttonctrlFourMonthVisitSave.Enabled = true;
                    }
                    else
                    {

                        buttonctrlFourMonthVisitSave.Enabled = false;
                    }
                }
                else
                {

                    buttonctrlFourMonthVisitSave.Enabled = false;
                }
            }
            else
            {

                buttonctrlFourMonthVisitSave.Enabled = hasContentChanged;
            }
        }

        
        #endregion
        #region Logik
        /// <summary>
        /// Fill UI container with values from object. Performs database access to populate certain control.
        /// </summary>
        /// <param name="obj">Set data container</param>
        internal void fillGUI(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject obj)
        {
            PrireRel.General.DentistObject dObj = (PrireRel.General.DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());

            if (dObj == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelctrlFourMonthVisitCreatorValue.Text = "?";
            }
            else
            {
                labelctrlFourMonthVisitCreatorValue.Text = dObj.Initials;
            }
            //General
            labelctrlFourMonthCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
            simpleDateTimePickerctrlFourMonthVisitationdate.Value = obj.Visitationsdato;
            checkBoxctrlFourMonthVisitationMotherPresent.Checked = obj.TilstedeVedVisitationMor;
            checkBoxctrlFourMonthVisitationFatherPresent.Checked = obj.TilstedeVedVisitationFar;
            checkBoxctrlFourMonthVisitationOthersPresent.Checked = obj.TilstedeVedVisitationAndre;

            //SinceLastVisit
            checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Checked = obj.SidenSidstIngenBemaerkninger;
            textBoxctrlFourMonthVisitSinceLastVisitComments.Text = obj.SidenSidstBemaerkning;
            //ExaminationObservation
            checkBoxctrlFourMonthVisitExaminationObservationNoComments.Checked = obj.UsOgObs_IngenBemaerkninger;
            textBoxctrlFourMonthVisitExaminationObservationComments.Text = obj.UsOgObsBemaerkning;
            checkBoxctrlFourMonthVisitExaminationObservationReferred.Checked = obj.UsOgObs_Henvist;
            //Nutrition
            checkBoxctrlFourMonthVisitNutritrionNoComment.Checked = obj.ErnaeringOgSpisning_IngenBemaerkninger;
            checkBoxctrlFourMonthVisitNutritionEatingDisorder.Checked = obj.ErnaeringOgSpisning_ProblemerMedSpisning;
            checkBoxctrlFourMonthVisitNutritionOther.Checked = obj.ErnaeringOgSpisning_Andet;
            textBoxctrlFourMonthVisitNutritionComments.Text = obj.ErnaeringOgSpisningBemaerkning;
            checkBoxctrlFourMonthVisitNutritionReferred.Checked = obj.ErnaeringOgSpisning_Henvist;
            //ParentChildContact
            checkBoxctrlFourMonthVisitParentChildNoComment.Checked = obj.KontaktOgSamspil_IngenBemaerkninger;
            checkBoxctrlFourMonthVisitParentCare.Checked = obj.KontaktOgSamspil_BarnetsPasningOgPleje;
            checkBoxctrlFourMonthVisitParentActivities.Checked = obj.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov;
            checkBoxctrlFourMonthVisitParentUnderstandingSignals.Checked = obj.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov;
            checkBoxctrlFourMonthVisitParentsSiblings.Checked = obj.KontaktOgSamspil_SoeskendesReaktioner;
            checkBoxctrlFourMonthVisitParentsOther.Checked = obj.KontaktOgSamspil_Andet;
            textBoxctrlFourMonthVisitParentComments.Text = obj.KontaktOgSamspilBemaerkning;
            checkBoxctrlFourMonthVisitParentReferred.Checked = obj.KontaktOgSamspil_Henvist;
            //ChildReactions
            checkBoxctrlFourMonthVisitChildNoComments.Checked = obj.SignalerOgReaktioner_IngenBemaerkninger;
            checkBoxctrlFourMonthVisitChildSignalDayRythm.Checked = obj.SignalerOgReaktioner_Doegnrytme;
            checkBoxctrlFourMonthVisitSignalSleep.Checked = obj.SignalerOgReaktioner_Soevn;
            checkBoxctrlFourMonthVisitSignalCrying.Checked = obj.SignalerOgReaktioner_UroGraad;
            checkBoxctrlFourMonthVisitSignalIrritable.Checked = obj.SignalerOgReaktioner_Pirrelig;
            checkBoxctrlFourMonthVisitSignalSad.Checked = obj.SignalerOgReaktioner_Trist;
            checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Checked = obj.SignalerOgReaktioner_DifferentieringForaeldreAndre;
            checkBoxctrlFourMonthVisitSignalOther.Checked = obj.SignalerOgReaktioner_Andet;
            textBoxctrlFourMonthVisitSignalComments.Text = obj.SignalerOgReaktionerBemaerkning;
            checkBoxctrlFourMonthVisitSignalReferred.Checked = obj.SignalerOgReaktioner_Henvist;
            //HealthContact
            checkBoxctrlFourMonthVisitHealthNoComment.Checked = obj.KontaktMedBarnet_IngenBemaerkninger;
            textBoxctrlFourMonthVisitHealthComments.Text = obj.KontaktMedBarnetBemaerkning;
            checkBoxctrlFourMonthVisitHealthReferred.Checked = obj.KontaktMedBarnet_Henvist;
        }

        /// <summary>
        /// Fill data object.
        /// </summary>
        /// <param name="obj">Set data object</param>
        /// <returns>Filled object.</returns>
        internal global::PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fillDataObj(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject obj)
        {
            //General
            obj.Visitationsdato = simpleDateTimePickerctrlFourMonthVisitationdate.Value;
            obj.TilstedeVedVisitationMor = checkBoxctrlFourMonthVisitationMotherPresent.Checked;
            obj.TilstedeVedVisitationFar = checkBoxctrlFourMonthVisitationFatherPresent.Checked;
            obj.TilstedeVedVisitationAndre = checkBoxctrlFourMonthVisitationOthersPresent.Checked;

            //SinceLastVisit
            obj.SidenSidstIngenBemaerkninger = checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Checked;
            obj.SidenSidstBemaerkning = textBoxctrlFourMonthVisitSinceLastVisitComments.Text;
            //ExaminationObservation
            obj.UsOgObs_IngenBemaerkninger = checkBoxctrlFourMonthVisitExaminationObservationNoComments.Checked;
            obj.UsOgObsBemaerkning = textBoxctrlFourMonthVisitExaminationObservationComments.Text;
            obj.UsOgObs_Henvist = checkBoxctrlFourMonthVisitExaminationObservationReferred.Checked;
            //Nutrition
            obj.ErnaeringOgSpisning_IngenBemaerkninger = checkBoxctrlFourMonthVisitNutritrionNoComment.Checked;
            obj.ErnaeringOgSpisning_ProblemerMedSpisning = checkBoxctrlFourMonthVisitNutritionEatingDisorder.Checked;
            obj.ErnaeringOgSpisning_Andet = checkBoxctrlFourMonthVisitNutritionOther.Checked;
            obj.ErnaeringOgSpisningBemaerkning = textBoxctrlFourMonthVisitNutritionComments.Text;
            obj.ErnaeringOgSpisning_Henvist = checkBoxctrlFourMonthVisitNutritionReferred.Checked;
            //ParentChildContact
            obj.KontaktOgSamspil_IngenBemaerkninger = checkBoxctrlFourMonthVisitParentChildNoComment.Checked;
            obj.KontaktOgSamspil_BarnetsPasningOgPleje = checkBoxctrlFourMonthVisitParentCare.Checked;
            obj.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov = checkBoxctrlFourMonthVisitParentActivities.Checked;
            obj.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov = checkBoxctrlFourMonthVisitParentUnderstandingSignals.Checked;
            obj.KontaktOgSamspil_SoeskendesReaktioner = checkBoxctrlFourMonthVisitParentsSiblings.Checked;
            obj.KontaktOgSamspil_Andet = checkBoxctrlFourMonthVisitParentsOther.Checked;
            obj.KontaktOgSamspilBemaerkning = textBoxctrlFourMonthVisitParentComments.Text;
            obj.KontaktOgSamspil_Henvist = checkBoxctrlFourMonthVisitParentReferred.Checked;
            //ChildReactions
            obj.SignalerOgReaktioner_IngenBemaerkninger = checkBoxctrlFourMonthVisitChildNoComments.Checked;
            obj.SignalerOgReaktioner_Doegnrytme = checkBoxctrlFourMonthVisitChildSignalDayRythm.Checked;
            obj.SignalerOgReaktioner_Soevn = checkBoxctrlFourMonthVisitSignalSleep.Checked;
            obj.SignalerOgReaktioner_UroGraad = checkBoxctrlFourMonthVisitSignalCrying.Checked;
            obj.SignalerOgReaktioner_Pirrelig = checkBoxctrlFourMonthVisitSignalIrritable.Checked;
            obj.SignalerOgReaktioner_Trist = checkBoxctrlFourMonthVisitSignalSad.Checked;
            obj.SignalerOgReaktioner_DifferentieringForaeldreAndre = checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Checked;
            obj.SignalerOgReaktioner_Andet = checkBoxctrlFourMonthVisitSignalOther.Checked;
            obj.SignalerOgReaktionerBemaerkning = textBoxctrlFourMonthVisitSignalComments.Text;
            obj.SignalerOgReaktioner_Henvist = checkBoxctrlFourMonthVisitSignalReferred.Checked;
            //HealthContact
            obj.KontaktMedBarnet_IngenBemaerkninger = checkBoxctrlFourMonthVisitHealthNoComment.Checked;
            obj.KontaktMedBarnetBemaerkning = textBoxctrlFourMonthVisitHealthComments.Text;
            obj.KontaktMedBarnet_Henvist = checkBoxctrlFourMonthVisitHealthReferred.Checked;
            return obj;
        }

        internal bool IsValid()
        {

			fourMonthVisitErrorProvider.Clear();
			
			if (!checkBoxctrlFourMonthVisitationMotherPresent.Checked 
				&& !checkBoxctrlFourMonthVisitationFatherPresent.Checked 
				&& !checkBoxctrlFourMonthVisitationOthersPresent.Checked)
			{
				fourMonthVisitErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment.Checked 
				&& textBoxctrlFourMonthVisitSinceLastVisitComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingSinceLastVisitLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitExaminationObservationNoComments.Checked 
				&& textBoxctrlFourMonthVisitExaminationObservationComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingExaminatiobObservationLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitNutritrionNoComment.Checked 
				&& !checkBoxctrlFourMonthVisitNutritionEatingDisorder.Checked 
				&& !checkBoxctrlFourMonthVisitNutritionOther.Checked 
				&& textBoxctrlFourMonthVisitNutritionComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingNutritionLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitParentChildNoComment.Checked 
				&& !checkBoxctrlFourMonthVisitParentCare.Checked 
				&& !checkBoxctrlFourMonthVisitParentActivities.Checked 
				&& !checkBoxctrlFourMonthVisitParentUnderstandingSignals.Checked 
				&& !checkBoxctrlFourMonthVisitParentsSiblings.Checked 
				&& !checkBoxctrlFourMonthVisitParentsOther.Checked 
				&& textBoxctrlFourMonthVisitParentComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingParentChildLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitChildNoComments.Checked 
				&& !checkBoxctrlFourMonthVisitChildSignalDayRythm.Checked 
				&& !checkBoxctrlFourMonthVisitSignalSleep.Checked 
				&& !checkBoxctrlFourMonthVisitSignalCrying.Checked 
				&& !checkBoxctrlFourMonthVisitSignalIrritable.Checked 
				&& !checkBoxctrlFourMonthVisitSignalSad.Checked 
				&& !checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Checked 
				&& !checkBoxctrlFourMonthVisitSignalOther.Checked 
				&& textBoxctrlFourMonthVisitSignalComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingChildLabel, "Mangler at udfylde");
				return false;
			}

			if (!checkBoxctrlFourMonthVisitHealthNoComment.Checked 
				&& textBoxctrlFourMonthVisitHealthComments.Text.Length == 0)
			{
				fourMonthVisitErrorProvider.SetError(validatingHealthLabel, "Mangler at udfylde");
				return false;
			}

			return true;
        }

		private void setValidatingLabels()
		{
			validatingChildLabel.Text = "";
			validatingExaminatiobObservationLabel.Text = "";
			validatingHealthLabel.Text = "";
			validatingNutritionLabel.Text = "";
			validatingParentChildLabel.Text = "";
			validatingPresentLabel.Text = "";
			validatingSinceLastVisitLabel.Text = "";
		}

		private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			IsValid();
		}

		internal bool IsReferred()
		{
			if (checkBoxctrlFourMonthVisitNutritionReferred.Checked 
				|| checkBoxctrlFourMonthVisitParentReferred.Checked 
				|| checkBoxctrlFourMonthVisitSignalReferred.Checked 
				|| checkBoxctrlFourMonthVisitHealthReferred.Checked 
				|| checkBoxctrlFourMonthVisitExaminationObservationReferred.Checked)
			{
				return true;
			}
			return false;
		}

		//Checkbox logik:
		private void checkBoxctrlFourMonthVisitSinceLastVisitNothingToComment_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{
				textBoxctrlFourMonthVisitSinceLastVisitComments.Text = null;
				textBoxctrlFourMonthVisitSinceLastVisitComments.Enabled = false;
			}
			else
			{
				textBoxctrlFourMonthVisitSinceLastVisitComments.Enabled = true;
			}
		}
		private void checkBoxctrlFourMonthVisitExaminationObservationNoComments_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{
				textBoxctrlFourMonthVisitExaminationObservationComments.Text = null;
				textBoxctrlFourMonthVisitExaminationObservationComments.Enabled = false;
			}
			else
			{
				textBoxctrlFourMonthVisitExaminationObservationComments.Enabled = true;
			}
		}
		private void checkBoxctrlFourMonthVisitNutritrionNoComment_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{
				checkBoxctrlFourMonthVisitNutritionEatingDisorder.Checked = false;
				checkBoxctrlFourMonthVisitNutritionEatingDisorder.Enabled = false;

				checkBoxctrlFourMonthVisitNutritionOther.Checked = false;
				checkBoxctrlFourMonthVisitNutritionOther.Enabled = false;

				textBoxctrlFourMonthVisitNutritionComments.Text = null;
				textBoxctrlFourMonthVisitNutritionComments.Enabled = false;
			}
			else
			{
				checkBoxctrlFourMonthVisitNutritionEatingDisorder.Enabled = true;
				checkBoxctrlFourMonthVisitNutritionOther.Enabled = true;
				textBoxctrlFourMonthVisitNutritionComments.Enabled = true;
			}
		}
		private void checkBoxctrlFourMonthVisitParentChildNoComment_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{

				checkBoxctrlFourMonthVisitParentCare.Checked = false;
				checkBoxctrlFourMonthVisitParentCare.Enabled = false;

				checkBoxctrlFourMonthVisitParentActivities.Checked = false;
				checkBoxctrlFourMonthVisitParentActivities.Enabled = false;

				checkBoxctrlFourMonthVisitParentUnderstandingSignals.Checked = false;
				checkBoxctrlFourMonthVisitParentUnderstandingSignals.Enabled = false;

				checkBoxctrlFourMonthVisitParentsSiblings.Checked = false;
				checkBoxctrlFourMonthVisitParentsSiblings.Enabled = false;

				checkBoxctrlFourMonthVisitParentsOther.Checked = false;
				checkBoxctrlFourMonthVisitParentsOther.Enabled = false;;

				textBoxctrlFourMonthVisitParentComments.Text = null;
				textBoxctrlFourMonthVisitParentComments.Enabled = false;
			}
			else
			{
				checkBoxctrlFourMonthVisitParentCare.Enabled = true;
				checkBoxctrlFourMonthVisitParentActivities.Enabled = true;
				checkBoxctrlFourMonthVisitParentUnderstandingSignals.Enabled = true;
				checkBoxctrlFourMonthVisitParentsSiblings.Enabled = true;
				checkBoxctrlFourMonthVisitParentsOther.Enabled = true;
				textBoxctrlFourMonthVisitParentComments.Enabled = true;
			}
		}
		private void checkBoxctrlFourMonthVisitChildNoComments_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{
				checkBoxctrlFourMonthVisitChildSignalDayRythm.Checked = false;
				checkBoxctrlFourMonthVisitChildSignalDayRythm.Enabled = false;

				checkBoxctrlFourMonthVisitSignalSleep.Checked = false;
				checkBoxctrlFourMonthVisitSignalSleep.Enabled = false;

				checkBoxctrlFourMonthVisitSignalCrying.Checked = false;
				checkBoxctrlFourMonthVisitSignalCrying.Enabled = false;

				checkBoxctrlFourMonthVisitSignalIrritable.Checked = false;
				checkBoxctrlFourMonthVisitSignalIrritable.Enabled = false;

				checkBoxctrlFourMonthVisitSignalSad.Checked = false;
				checkBoxctrlFourMonthVisitSignalSad.Enabled = false;

				checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Checked = false;
				checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Enabled = false;

				checkBoxctrlFourMonthVisitSignalOther.Checked = false;
				checkBoxctrlFourMonthVisitSignalOther.Enabled = false;

				textBoxctrlFourMonthVisitSignalComments.Text = null;
				textBoxctrlFourMonthVisitSignalComments.Enabled = false;
			}
			else
			{
				checkBoxctrlFourMonthVisitChildSignalDayRythm.Enabled = true;
				checkBoxctrlFourMonthVisitSignalSleep.Enabled = true;
				checkBoxctrlFourMonthVisitSignalCrying.Enabled = true;
				checkBoxctrlFourMonthVisitSignalIrritable.Enabled = true;
				checkBoxctrlFourMonthVisitSignalSad.Enabled = true;
				checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Enabled = true;
				checkBoxctrlFourMonthVisitSignalOther.Enabled = true;
				textBoxctrlFourMonthVisitSignalComments.Enabled = true;
			}
		}

		private void checkBoxctrlFourMonthVisitHealthNoComment_CheckedChanged(object sender, System.EventArgs e)
		{
			if(((PrireRel.Controls.CheckBox)sender).Checked)
			{

				textBoxctrlFourMonthVisitHealthComments.Text = null;
				textBoxctrlFourMonthVisitHealthComments.Enabled = false;
			}
			else
			{

				textBoxctrlFourMonthVisitHealthComments.Enabled = true;
			}
		}

		//Referral logic:
		private void Examination_Changed(object sender, EventArgs e)
		{

			if (textBoxctrlFourMonthVisitExaminationObservationComments.Text.Length > 0)
			{
				checkBoxctrlFourMonthVisitExaminationObservationReferred.Enabled = true;
			}
			else
			{
				checkBoxctrlFourMonthVisitExaminationObservationReferred.Checked = false;
				checkBoxctrlFourMonthVisitExaminationObservationReferred.Enabled = false;
			}
		}

		private void Nutrition_Changed(object sender, EventArgs e)
		{

			if (checkBoxctrlFourMonthVisitNutritionEatingDisorder.Checked || checkBoxctrlFourMonthVisitNutritionOther.Checked || textBoxctrlFourMonthVisitNutritionComments.Text.Length > 0)
			{
				checkBoxctrlFourMonthVisitNutritionReferred.Enabled = true;
			}
			else
			{
				checkBoxctrlFourMonthVisitNutritionReferred.Checked = false;
				checkBoxctrlFourMonthVisitNutritionReferred.Enabled = false;
			}
		}

		private void ParentChild_Changed(object sender, EventArgs e)
		{

			if (checkBoxctrlFourMonthVisitParentCare.Checked || checkBoxctrlFourMonthVisitParentActivities.Checked || checkBoxctrlFourMonthVisitParentUnderstandingSignals.Checked || checkBoxctrlFourMonthVisitParentsSiblings.Checked || checkBoxctrlFourMonthVisitParentsOther.Checked || textBoxctrlFourMonthVisitParentComments.Text.Length > 0)
			{
				checkBoxctrlFourMonthVisitParentReferred.Enabled = true;
			}
			else
			{
				checkBoxctrlFourMonthVisitParentReferred.Checked = false;
				checkBoxctrlFourMonthVisitParentReferred.Enabled = false;
			}
		}

		private void Signal_Changed(object sender, EventArgs e)
		{
			if (checkBoxctrlFourMonthVisitChildSignalDayRythm.Checked || checkBoxctrlFourMonthVisitSignalSleep.Checked || checkBoxctrlFourMonthVisitSignalCrying.Checked || checkBoxctrlFourMonthVisitSignalIrritable.Checked || checkBoxctrlFourMonthVisitSignalSad.Checked ||
				checkBoxctrlFourMonthVisitSignalDifferentiatingParentsOthers.Checked || checkBoxctrlFourMonthVisitSignalOther.Checked || textBoxctrlFourMonthVisitSignalComments.Text.Length > 0)
			{
				checkBoxctrlFourMonthVisitSignalReferred.Enabled = true;
			}
			else
			{
				checkBoxctrlFourMonthVisitSignalReferred.Checked = false;
				checkBoxctrlFourMonthVisitSignalReferred.Enabled = false;
			}
		}

		private void Contact_Changed(object sender, EventArgs e)
		{

			if (textBoxctrlFourMonthVisitHealthComments.Text.Length > 0)
			{
				checkBoxctrlFourMonthVisitHealthReferred.Enabled = true;
			}
			else
			{
				checkBoxctrlFourMonthVisitHealthReferred.Checked = false;
				checkBoxctrlFourMonthVisitHealthReferred.Enabled = false;
			}
		}
		#endregion

        internal void initializeGUI()
        {
            simpleDateTimePickerctrlFourMonthVisitationdate.Value = DateTime.Today;
            ensureMotherFatherInformationClearedIfNotPresent();
        }
        internal void ensureMotherFatherInformationClearedIfNotPresent()
        {
        }

    }
}
