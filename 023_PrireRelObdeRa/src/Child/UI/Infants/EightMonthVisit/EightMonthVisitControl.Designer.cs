using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;
using log4net;
using System.Reflection;
using PrireRel.General;
using JournalSchemaEightToTenMonthVisitDataObject = PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema.JournalSchemaEightToTenMonthVisitDataObject;

namespace PrireRel.ObdeRa.Child.UI.Infants.EightMonthVisit
{
	public class EightMonthVisitControl : System.Windows.Forms.UserControl
	{
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitationOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitationFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitationMotherPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitationPresent;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitVisitationdate;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitD;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitHealthComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitHealthComments;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitSignalComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalIrritable;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalSad;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitChildSignalDayRythm;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalSleep;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalCrying;
        private PrireRel.ObdeRa.Controls.Panel panel22;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentActivities;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitNutritionComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritionEatingDisorder;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritionOther;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitExaminationObservationComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitExaminationObservationComments;
        private PrireRel.ObdeRa.Controls.Panel panel28;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitHealthReferred;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSignalReferred;
        private PrireRel.ObdeRa.Controls.Panel panel26;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentReferred;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritionReferred;
        private PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel25;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitHealthNoComment;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitChildNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitChildSignal;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentChildNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitParentChildContact;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritrionNoComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitNutritionDiet;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitExaminationObservationNoComments;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitExaminationObservation;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthSinceLastVisit;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitContinuationNote;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitConclusion;
        private PrireRel.ObdeRa.Controls.Button buttonctrlEightMonthVisitSave;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitCreateDateValue;
        private System.Windows.Forms.Panel panelMid;
        private System.Windows.Forms.Panel panelEightMonthVisitDetails;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitHealthContact;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitParentComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentUnderstandingSignals;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritionWithSpoon;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitSincelastVisitComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitNutritionDrinkCup;
        private PrireRel.ObdeRa.Controls.TextBox textBoxctrlEightMonthVisitSinceLastVisitComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitExaminationObservationReferred;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerctrlEightMonthVisitationdate;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingSinceLastVisitLabel;
        private PrireRel.ObdeRa.Controls.Label validatingExaminatiobObservationLabel;
        private PrireRel.ObdeRa.Controls.Label validatingNutritionLabel;
        private PrireRel.ObdeRa.Controls.Label validatingParentChildLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildLabel;
        private PrireRel.ObdeRa.Controls.Label validatingHealthLabel;
        private System.Windows.Forms.ErrorProvider eightMonthVisitErrorProvider;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #region metoder til KUN create-siden, IKKE redigeringssiden
        public EightMonthVisitControl()
		{
			// This call is required by the Windows.Forms Form Designer.
			InitializeComponent();
            setValidatingLabels();
            labelctrlEightMonthVisitD.Text	= SchemaUIHelper.SchemaTextD1;
		}
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
        /// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelEightMonthVisitDetails = new System.Windows.Forms.Panel();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingExaminatiobObservationLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitExaminationObservation = new PrireRel.ObdeRa.Controls.Label();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlEightMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlEightMonthVisitHealthComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingChildLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitChildNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitChildSignal = new PrireRel.ObdeRa.Controls.Label();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingHealthLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitHealthNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitHealthContact = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitSignalReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitHealthReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitNutritionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlEightMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlEightMonthVisitSignalComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxctrlEightMonthVisitSignalIrritable = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitSignalSad = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitSignalOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitSignalSleep = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitSignalCrying = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlEightMonthVisitNutritionComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitNutritionOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSinceLastVisitLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthSinceLastVisit = new PrireRel.ObdeRa.Controls.Label();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingNutritionLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitNutritrionNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitNutritionDiet = new PrireRel.ObdeRa.Controls.Label();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingParentChildLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitParentChildNoComment = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitParentChildContact = new PrireRel.ObdeRa.Controls.Label();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitParentOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxctrlEightMonthVisitParentComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelctrlEightMonthVisitParentComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitParentCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitParentActivities = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitParentSiblings = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel26 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxctrlEightMonthVisitParentReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxctrlEightMonthVisitSinceLastVisitComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelctrlEightMonthVisitSincelastVisitComments = new PrireRel.ObdeRa.Controls.Label();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlEightMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxctrlEightMonthVisitExaminationObservationComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.eightMonthVisitErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlEightMonthVisitContinuationNote = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitConclusion = new PrireRel.ObdeRa.Controls.Label();
            this.buttonctrlEightMonthVisitSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerctrlEightMonthVisitationdate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelctrlEightMonthVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxctrlEightMonthVisitationOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitationFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxctrlEightMonthVisitationMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelctrlEightMonthVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitD = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelEightMonthVisitDetails.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel26.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel9.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.eightMonthVisitErrorProvider)).BeginInit();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelMid.Controls.Add(this.panelEightMonthVisitDetails);
            this.panelMid.Location = new System.Drawing.Point(0, 48);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 383);
            this.panelMid.TabIndex = 1;
            // 
            // panelEightMonthVisitDetails
            // 
            this.panelEightMonthVisitDetails.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelEightMonthVisitDetails.AutoScroll = true;
            this.panelEightMonthVisitDetails.AutoScrollMinSize = new System.Drawing.Size(675, 358);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel8);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel24);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel21);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel25);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel27);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel13);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel28);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel18);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel23);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel14);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel5);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel15);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel20);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel22);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel26);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel7);
            this.panelEightMonthVisitDetails.Controls.Add(this.panel9);
            this.panelEightMonthVisitDetails.Location = new System.Drawing.Point(0, 0);
            this.panelEightMonthVisitDetails.Name = "panelEightMonthVisitDetails";
            this.panelEightMonthVisitDetails.Size = new System.Drawing.Size(680, 383);
            this.panelEightMonthVisitDetails.TabIndex = 0;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.White;
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.validatingExaminatiobObservationLabel);
            this.panel8.Controls.Add(this.checkBoxctrlEightMonthVisitExaminationObservationNoComments);
            this.panel8.Controls.Add(this.labelctrlEightMonthVisitExaminationObservation);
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
            this.validatingExaminatiobObservationLabel.Location = new System.Drawing.Point(108, 8);
            this.validatingExaminatiobObservationLabel.Name = "validatingExaminatiobObservationLabel";
            this.validatingExaminatiobObservationLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingExaminatiobObservationLabel.TabIndex = 16;
            this.validatingExaminatiobObservationLabel.Text = "A";
            this.validatingExaminatiobObservationLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitExaminationObservationNoComments
            // 
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Name = "checkBoxctrlEightMonthVisitExaminationObservationNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitExaminationObservationNoComments, true);
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Size = new System.Drawing.Size(134, 16);
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitExaminationObservationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxExamObserve_CheckedChanged);
            // 
            // labelctrlEightMonthVisitExaminationObservation
            // 
            this.labelctrlEightMonthVisitExaminationObservation.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitExaminationObservation.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitExaminationObservation.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitExaminationObservation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitExaminationObservation.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitExaminationObservation.Name = "labelctrlEightMonthVisitExaminationObservation";
            this.labelctrlEightMonthVisitExaminationObservation.Size = new System.Drawing.Size(132, 26);
            this.labelctrlEightMonthVisitExaminationObservation.TabIndex = 0;
            this.labelctrlEightMonthVisitExaminationObservation.Text = "Undersøgelser og observationer";
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.White;
            this.panel24.BackColor2 = System.Drawing.Color.White;
            this.panel24.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel24.Controls.Add(this.labelctrlEightMonthVisitHealthComments);
            this.panel24.Controls.Add(this.textBoxctrlEightMonthVisitHealthComments);
            this.panel24.Location = new System.Drawing.Point(144, 325);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(464, 57);
            this.panel24.TabIndex = 210;
            // 
            // labelctrlEightMonthVisitHealthComments
            // 
            this.labelctrlEightMonthVisitHealthComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitHealthComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitHealthComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlEightMonthVisitHealthComments.Name = "labelctrlEightMonthVisitHealthComments";
            this.labelctrlEightMonthVisitHealthComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitHealthComments.TabIndex = 0;
            this.labelctrlEightMonthVisitHealthComments.Text = "Bemærkninger";
            // 
            // textBoxctrlEightMonthVisitHealthComments
            // 
            this.textBoxctrlEightMonthVisitHealthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitHealthComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitHealthComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlEightMonthVisitHealthComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitHealthComments.Name = "textBoxctrlEightMonthVisitHealthComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitHealthComments, true);
            this.textBoxctrlEightMonthVisitHealthComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitHealthComments.TabIndex = 1;
            this.textBoxctrlEightMonthVisitHealthComments.TextChanged += new System.EventHandler(this.Contact_Changed);
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.validatingChildLabel);
            this.panel21.Controls.Add(this.checkBoxctrlEightMonthVisitChildNoComments);
            this.panel21.Controls.Add(this.labelctrlEightMonthVisitChildSignal);
            this.panel21.Location = new System.Drawing.Point(0, 261);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(144, 64);
            this.panel21.TabIndex = 170;
            // 
            // validatingChildLabel
            // 
            this.validatingChildLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingChildLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingChildLabel.Location = new System.Drawing.Point(108, 26);
            this.validatingChildLabel.Name = "validatingChildLabel";
            this.validatingChildLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingChildLabel.TabIndex = 18;
            this.validatingChildLabel.Text = "A";
            this.validatingChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitChildNoComments
            // 
            this.checkBoxctrlEightMonthVisitChildNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitChildNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitChildNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitChildNoComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitChildNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitChildNoComments.Location = new System.Drawing.Point(8, 40);
            this.checkBoxctrlEightMonthVisitChildNoComments.Name = "checkBoxctrlEightMonthVisitChildNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitChildNoComments, true);
            this.checkBoxctrlEightMonthVisitChildNoComments.Size = new System.Drawing.Size(136, 16);
            this.checkBoxctrlEightMonthVisitChildNoComments.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitChildNoComments.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitChildNoComments.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitChildNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitChildNoComments.CheckedChanged += new System.EventHandler(this.checkBoxSignals_CheckedChanged);
            // 
            // labelctrlEightMonthVisitChildSignal
            // 
            this.labelctrlEightMonthVisitChildSignal.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitChildSignal.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitChildSignal.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitChildSignal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitChildSignal.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitChildSignal.Name = "labelctrlEightMonthVisitChildSignal";
            this.labelctrlEightMonthVisitChildSignal.Size = new System.Drawing.Size(126, 29);
            this.labelctrlEightMonthVisitChildSignal.TabIndex = 0;
            this.labelctrlEightMonthVisitChildSignal.Text = "Barnets signaler og reaktioner";
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.White;
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.validatingHealthLabel);
            this.panel25.Controls.Add(this.checkBoxctrlEightMonthVisitHealthNoComment);
            this.panel25.Controls.Add(this.labelctrlEightMonthVisitHealthContact);
            this.panel25.Location = new System.Drawing.Point(0, 325);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(144, 57);
            this.panel25.TabIndex = 200;
            // 
            // validatingHealthLabel
            // 
            this.validatingHealthLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingHealthLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingHealthLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingHealthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingHealthLabel.Location = new System.Drawing.Point(108, 19);
            this.validatingHealthLabel.Name = "validatingHealthLabel";
            this.validatingHealthLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingHealthLabel.TabIndex = 19;
            this.validatingHealthLabel.Text = "A";
            this.validatingHealthLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitHealthNoComment
            // 
            this.checkBoxctrlEightMonthVisitHealthNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitHealthNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitHealthNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitHealthNoComment.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitHealthNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitHealthNoComment.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlEightMonthVisitHealthNoComment.Name = "checkBoxctrlEightMonthVisitHealthNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitHealthNoComment, true);
            this.checkBoxctrlEightMonthVisitHealthNoComment.Size = new System.Drawing.Size(138, 16);
            this.checkBoxctrlEightMonthVisitHealthNoComment.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitHealthNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitHealthNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitHealthNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitHealthNoComment.CheckedChanged += new System.EventHandler(this.checkBoxVisitor_CheckedChanged);
            // 
            // labelctrlEightMonthVisitHealthContact
            // 
            this.labelctrlEightMonthVisitHealthContact.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitHealthContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitHealthContact.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitHealthContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitHealthContact.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitHealthContact.Name = "labelctrlEightMonthVisitHealthContact";
            this.labelctrlEightMonthVisitHealthContact.Size = new System.Drawing.Size(130, 24);
            this.labelctrlEightMonthVisitHealthContact.TabIndex = 0;
            this.labelctrlEightMonthVisitHealthContact.Text = "Sundhedsplejerskens kontakt med barnet";
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxctrlEightMonthVisitSignalReferred);
            this.panel27.Location = new System.Drawing.Point(608, 261);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(72, 64);
            this.panel27.TabIndex = 190;
            // 
            // checkBoxctrlEightMonthVisitSignalReferred
            // 
            this.checkBoxctrlEightMonthVisitSignalReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalReferred.Enabled = false;
            this.checkBoxctrlEightMonthVisitSignalReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalReferred.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlEightMonthVisitSignalReferred.Name = "checkBoxctrlEightMonthVisitSignalReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalReferred, true);
            this.checkBoxctrlEightMonthVisitSignalReferred.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitSignalReferred.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitSignalReferred.Text = "Henvist";
            this.checkBoxctrlEightMonthVisitSignalReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel13
            // 
            this.panel13.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel13.BackColor = System.Drawing.Color.White;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.checkBoxctrlEightMonthVisitExaminationObservationReferred);
            this.panel13.Location = new System.Drawing.Point(608, 48);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(72, 56);
            this.panel13.TabIndex = 4;
            // 
            // checkBoxctrlEightMonthVisitExaminationObservationReferred
            // 
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Enabled = false;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Name = "checkBoxctrlEightMonthVisitExaminationObservationReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitExaminationObservationReferred, true);
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Text = "Henvist";
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitExaminationObservationReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.White;
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxctrlEightMonthVisitHealthReferred);
            this.panel28.Location = new System.Drawing.Point(608, 325);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(72, 57);
            this.panel28.TabIndex = 220;
            // 
            // checkBoxctrlEightMonthVisitHealthReferred
            // 
            this.checkBoxctrlEightMonthVisitHealthReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitHealthReferred.Enabled = false;
            this.checkBoxctrlEightMonthVisitHealthReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitHealthReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitHealthReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitHealthReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitHealthReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlEightMonthVisitHealthReferred.Name = "checkBoxctrlEightMonthVisitHealthReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitHealthReferred, true);
            this.checkBoxctrlEightMonthVisitHealthReferred.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitHealthReferred.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitHealthReferred.Text = "Henvist";
            this.checkBoxctrlEightMonthVisitHealthReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitHealthReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.checkBoxctrlEightMonthVisitNutritionReferred);
            this.panel18.Location = new System.Drawing.Point(608, 104);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(72, 61);
            this.panel18.TabIndex = 7;
            // 
            // checkBoxctrlEightMonthVisitNutritionReferred
            // 
            this.checkBoxctrlEightMonthVisitNutritionReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritionReferred.Enabled = false;
            this.checkBoxctrlEightMonthVisitNutritionReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritionReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritionReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritionReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritionReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxctrlEightMonthVisitNutritionReferred.Name = "checkBoxctrlEightMonthVisitNutritionReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritionReferred, true);
            this.checkBoxctrlEightMonthVisitNutritionReferred.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitNutritionReferred.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitNutritionReferred.Text = "Henvist";
            this.checkBoxctrlEightMonthVisitNutritionReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.labelctrlEightMonthVisitSignalComments);
            this.panel23.Controls.Add(this.textBoxctrlEightMonthVisitSignalComments);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitSignalIrritable);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitSignalSad);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitSignalOther);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitChildSignalDayRythm);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitSignalSleep);
            this.panel23.Controls.Add(this.checkBoxctrlEightMonthVisitSignalCrying);
            this.panel23.Location = new System.Drawing.Point(144, 261);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(464, 64);
            this.panel23.TabIndex = 180;
            // 
            // labelctrlEightMonthVisitSignalComments
            // 
            this.labelctrlEightMonthVisitSignalComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitSignalComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitSignalComments.Location = new System.Drawing.Point(8, 40);
            this.labelctrlEightMonthVisitSignalComments.Name = "labelctrlEightMonthVisitSignalComments";
            this.labelctrlEightMonthVisitSignalComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitSignalComments.TabIndex = 7;
            this.labelctrlEightMonthVisitSignalComments.Text = "Bemærkninger";
            // 
            // textBoxctrlEightMonthVisitSignalComments
            // 
            this.textBoxctrlEightMonthVisitSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitSignalComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitSignalComments.Location = new System.Drawing.Point(104, 40);
            this.textBoxctrlEightMonthVisitSignalComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitSignalComments.Name = "textBoxctrlEightMonthVisitSignalComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitSignalComments, true);
            this.textBoxctrlEightMonthVisitSignalComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitSignalComments.TabIndex = 8;
            this.textBoxctrlEightMonthVisitSignalComments.TextChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitSignalIrritable
            // 
            this.checkBoxctrlEightMonthVisitSignalIrritable.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalIrritable.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalIrritable.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalIrritable.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalIrritable.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalIrritable.Location = new System.Drawing.Point(304, 8);
            this.checkBoxctrlEightMonthVisitSignalIrritable.Name = "checkBoxctrlEightMonthVisitSignalIrritable";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalIrritable, true);
            this.checkBoxctrlEightMonthVisitSignalIrritable.Size = new System.Drawing.Size(64, 16);
            this.checkBoxctrlEightMonthVisitSignalIrritable.TabIndex = 3;
            this.checkBoxctrlEightMonthVisitSignalIrritable.Text = "Pirrelig";
            this.checkBoxctrlEightMonthVisitSignalIrritable.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalIrritable.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSignalIrritable.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitSignalSad
            // 
            this.checkBoxctrlEightMonthVisitSignalSad.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalSad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalSad.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalSad.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalSad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalSad.Location = new System.Drawing.Point(408, 8);
            this.checkBoxctrlEightMonthVisitSignalSad.Name = "checkBoxctrlEightMonthVisitSignalSad";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalSad, true);
            this.checkBoxctrlEightMonthVisitSignalSad.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlEightMonthVisitSignalSad.TabIndex = 4;
            this.checkBoxctrlEightMonthVisitSignalSad.Text = "Trist";
            this.checkBoxctrlEightMonthVisitSignalSad.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSignalSad.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitSignalOther
            // 
            this.checkBoxctrlEightMonthVisitSignalOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalOther.Location = new System.Drawing.Point(408, 24);
            this.checkBoxctrlEightMonthVisitSignalOther.Name = "checkBoxctrlEightMonthVisitSignalOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalOther, true);
            this.checkBoxctrlEightMonthVisitSignalOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlEightMonthVisitSignalOther.TabIndex = 6;
            this.checkBoxctrlEightMonthVisitSignalOther.Text = "Andet";
            this.checkBoxctrlEightMonthVisitSignalOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSignalOther.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitChildSignalDayRythm
            // 
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Location = new System.Drawing.Point(8, 8);
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Name = "checkBoxctrlEightMonthVisitChildSignalDayRythm";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitChildSignalDayRythm, true);
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Size = new System.Drawing.Size(76, 16);
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Text = "Døgnrytme";
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitChildSignalDayRythm.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitSignalSleep
            // 
            this.checkBoxctrlEightMonthVisitSignalSleep.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalSleep.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalSleep.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalSleep.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalSleep.Location = new System.Drawing.Point(120, 8);
            this.checkBoxctrlEightMonthVisitSignalSleep.Name = "checkBoxctrlEightMonthVisitSignalSleep";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalSleep, true);
            this.checkBoxctrlEightMonthVisitSignalSleep.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitSignalSleep.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitSignalSleep.Text = "Søvn";
            this.checkBoxctrlEightMonthVisitSignalSleep.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSignalSleep.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxctrlEightMonthVisitSignalCrying
            // 
            this.checkBoxctrlEightMonthVisitSignalCrying.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSignalCrying.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSignalCrying.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSignalCrying.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSignalCrying.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSignalCrying.Location = new System.Drawing.Point(184, 8);
            this.checkBoxctrlEightMonthVisitSignalCrying.Name = "checkBoxctrlEightMonthVisitSignalCrying";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSignalCrying, true);
            this.checkBoxctrlEightMonthVisitSignalCrying.Size = new System.Drawing.Size(116, 16);
            this.checkBoxctrlEightMonthVisitSignalCrying.TabIndex = 2;
            this.checkBoxctrlEightMonthVisitSignalCrying.Text = "Uro/gråd";
            this.checkBoxctrlEightMonthVisitSignalCrying.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSignalCrying.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSignalCrying.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.checkBoxctrlEightMonthVisitNutritionWithSpoon);
            this.panel14.Controls.Add(this.checkBoxctrlEightMonthVisitNutritionDrinkCup);
            this.panel14.Controls.Add(this.labelctrlEightMonthVisitNutritionComments);
            this.panel14.Controls.Add(this.textBoxctrlEightMonthVisitNutritionComments);
            this.panel14.Controls.Add(this.checkBoxctrlEightMonthVisitNutritionEatingDisorder);
            this.panel14.Controls.Add(this.checkBoxctrlEightMonthVisitNutritionOther);
            this.panel14.Location = new System.Drawing.Point(144, 104);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(464, 61);
            this.panel14.TabIndex = 6;
            // 
            // checkBoxctrlEightMonthVisitNutritionWithSpoon
            // 
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Location = new System.Drawing.Point(184, 21);
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Name = "checkBoxctrlEightMonthVisitNutritionWithSpoon";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritionWithSpoon, true);
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Size = new System.Drawing.Size(174, 16);
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.TabIndex = 3;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Text = "Spiser ikke af ske";
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitNutritionWithSpoon.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlEightMonthVisitNutritionDrinkCup
            // 
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Location = new System.Drawing.Point(8, 21);
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Name = "checkBoxctrlEightMonthVisitNutritionDrinkCup";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritionDrinkCup, true);
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Size = new System.Drawing.Size(166, 16);
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.TabIndex = 2;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Text = "Drikker ikke af kop";
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitNutritionDrinkCup.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // labelctrlEightMonthVisitNutritionComments
            // 
            this.labelctrlEightMonthVisitNutritionComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitNutritionComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitNutritionComments.Location = new System.Drawing.Point(8, 37);
            this.labelctrlEightMonthVisitNutritionComments.Name = "labelctrlEightMonthVisitNutritionComments";
            this.labelctrlEightMonthVisitNutritionComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitNutritionComments.TabIndex = 5;
            this.labelctrlEightMonthVisitNutritionComments.Text = "Bemærkninger";
            // 
            // textBoxctrlEightMonthVisitNutritionComments
            // 
            this.textBoxctrlEightMonthVisitNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitNutritionComments.Location = new System.Drawing.Point(104, 37);
            this.textBoxctrlEightMonthVisitNutritionComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitNutritionComments.Name = "textBoxctrlEightMonthVisitNutritionComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitNutritionComments, true);
            this.textBoxctrlEightMonthVisitNutritionComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitNutritionComments.TabIndex = 6;
            this.textBoxctrlEightMonthVisitNutritionComments.TextChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlEightMonthVisitNutritionEatingDisorder
            // 
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Location = new System.Drawing.Point(184, 5);
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Name = "checkBoxctrlEightMonthVisitNutritionEatingDisorder";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritionEatingDisorder, true);
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Size = new System.Drawing.Size(136, 16);
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Text = "Problemer med spisning";
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxctrlEightMonthVisitNutritionOther
            // 
            this.checkBoxctrlEightMonthVisitNutritionOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritionOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritionOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritionOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritionOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritionOther.Location = new System.Drawing.Point(408, 21);
            this.checkBoxctrlEightMonthVisitNutritionOther.Name = "checkBoxctrlEightMonthVisitNutritionOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritionOther, true);
            this.checkBoxctrlEightMonthVisitNutritionOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlEightMonthVisitNutritionOther.TabIndex = 4;
            this.checkBoxctrlEightMonthVisitNutritionOther.Text = "Andet";
            this.checkBoxctrlEightMonthVisitNutritionOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitNutritionOther.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.validatingSinceLastVisitLabel);
            this.panel5.Controls.Add(this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment);
            this.panel5.Controls.Add(this.labelctrlEightMonthSinceLastVisit);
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
            this.validatingSinceLastVisitLabel.Location = new System.Drawing.Point(108, 8);
            this.validatingSinceLastVisitLabel.Name = "validatingSinceLastVisitLabel";
            this.validatingSinceLastVisitLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingSinceLastVisitLabel.TabIndex = 15;
            this.validatingSinceLastVisitLabel.Text = "A";
            this.validatingSinceLastVisitLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment
            // 
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Name = "checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment, true);
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Size = new System.Drawing.Size(125, 16);
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.CheckedChanged += new System.EventHandler(this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment_CheckedChanged);
            // 
            // labelctrlEightMonthSinceLastVisit
            // 
            this.labelctrlEightMonthSinceLastVisit.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthSinceLastVisit.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthSinceLastVisit.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthSinceLastVisit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthSinceLastVisit.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthSinceLastVisit.Name = "labelctrlEightMonthSinceLastVisit";
            this.labelctrlEightMonthSinceLastVisit.Size = new System.Drawing.Size(120, 16);
            this.labelctrlEightMonthSinceLastVisit.TabIndex = 0;
            this.labelctrlEightMonthSinceLastVisit.Text = "Siden sidst";
            // 
            // panel15
            // 
            this.panel15.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.validatingNutritionLabel);
            this.panel15.Controls.Add(this.checkBoxctrlEightMonthVisitNutritrionNoComment);
            this.panel15.Controls.Add(this.labelctrlEightMonthVisitNutritionDiet);
            this.panel15.Location = new System.Drawing.Point(0, 104);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(144, 61);
            this.panel15.TabIndex = 5;
            // 
            // validatingNutritionLabel
            // 
            this.validatingNutritionLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingNutritionLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingNutritionLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingNutritionLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingNutritionLabel.Location = new System.Drawing.Point(112, 8);
            this.validatingNutritionLabel.Name = "validatingNutritionLabel";
            this.validatingNutritionLabel.Size = new System.Drawing.Size(10, 10);
            this.validatingNutritionLabel.TabIndex = 15;
            this.validatingNutritionLabel.Text = "A";
            this.validatingNutritionLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitNutritrionNoComment
            // 
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Location = new System.Drawing.Point(8, 32);
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Name = "checkBoxctrlEightMonthVisitNutritrionNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitNutritrionNoComment, true);
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Size = new System.Drawing.Size(134, 16);
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitNutritrionNoComment.CheckedChanged += new System.EventHandler(this.checkBoxNutrition_CheckedChanged);
            // 
            // labelctrlEightMonthVisitNutritionDiet
            // 
            this.labelctrlEightMonthVisitNutritionDiet.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitNutritionDiet.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitNutritionDiet.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitNutritionDiet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitNutritionDiet.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitNutritionDiet.Name = "labelctrlEightMonthVisitNutritionDiet";
            this.labelctrlEightMonthVisitNutritionDiet.Size = new System.Drawing.Size(120, 24);
            this.labelctrlEightMonthVisitNutritionDiet.TabIndex = 0;
            this.labelctrlEightMonthVisitNutritionDiet.Text = "Barnets ernæring og spisning";
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.White;
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.validatingParentChildLabel);
            this.panel20.Controls.Add(this.checkBoxctrlEightMonthVisitParentChildNoComment);
            this.panel20.Controls.Add(this.labelctrlEightMonthVisitParentChildContact);
            this.panel20.Location = new System.Drawing.Point(0, 165);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(144, 96);
            this.panel20.TabIndex = 140;
            // 
            // validatingParentChildLabel
            // 
            this.validatingParentChildLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingParentChildLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingParentChildLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingParentChildLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingParentChildLabel.Location = new System.Drawing.Point(108, 32);
            this.validatingParentChildLabel.Name = "validatingParentChildLabel";
            this.validatingParentChildLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingParentChildLabel.TabIndex = 17;
            this.validatingParentChildLabel.Text = "A";
            this.validatingParentChildLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxctrlEightMonthVisitParentChildNoComment
            // 
            this.checkBoxctrlEightMonthVisitParentChildNoComment.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentChildNoComment.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentChildNoComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Location = new System.Drawing.Point(8, 72);
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Name = "checkBoxctrlEightMonthVisitParentChildNoComment";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentChildNoComment, true);
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Size = new System.Drawing.Size(140, 16);
            this.checkBoxctrlEightMonthVisitParentChildNoComment.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Text = "Ingen bemærkninger";
            this.checkBoxctrlEightMonthVisitParentChildNoComment.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentChildNoComment.CheckedChanged += new System.EventHandler(this.checkBoxInteraction_CheckedChanged);
            // 
            // labelctrlEightMonthVisitParentChildContact
            // 
            this.labelctrlEightMonthVisitParentChildContact.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitParentChildContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitParentChildContact.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitParentChildContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitParentChildContact.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitParentChildContact.Name = "labelctrlEightMonthVisitParentChildContact";
            this.labelctrlEightMonthVisitParentChildContact.Size = new System.Drawing.Size(128, 24);
            this.labelctrlEightMonthVisitParentChildContact.TabIndex = 0;
            this.labelctrlEightMonthVisitParentChildContact.Text = "Forældre-barn kontakt og samspil";
            // 
            // panel22
            // 
            this.panel22.BackColor = System.Drawing.Color.White;
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentOther);
            this.panel22.Controls.Add(this.textBoxctrlEightMonthVisitParentComments);
            this.panel22.Controls.Add(this.labelctrlEightMonthVisitParentComments);
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentUnderstandingSignals);
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentCare);
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentActivities);
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentSiblings);
            this.panel22.Controls.Add(this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers);
            this.panel22.Location = new System.Drawing.Point(144, 165);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(464, 96);
            this.panel22.TabIndex = 150;
            // 
            // checkBoxctrlEightMonthVisitParentOther
            // 
            this.checkBoxctrlEightMonthVisitParentOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentOther.Location = new System.Drawing.Point(408, 55);
            this.checkBoxctrlEightMonthVisitParentOther.Name = "checkBoxctrlEightMonthVisitParentOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentOther, true);
            this.checkBoxctrlEightMonthVisitParentOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlEightMonthVisitParentOther.TabIndex = 5;
            this.checkBoxctrlEightMonthVisitParentOther.Text = "Andet";
            this.checkBoxctrlEightMonthVisitParentOther.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentOther.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // textBoxctrlEightMonthVisitParentComments
            // 
            this.textBoxctrlEightMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitParentComments.Location = new System.Drawing.Point(104, 72);
            this.textBoxctrlEightMonthVisitParentComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitParentComments.Name = "textBoxctrlEightMonthVisitParentComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitParentComments, true);
            this.textBoxctrlEightMonthVisitParentComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitParentComments.TabIndex = 6;
            this.textBoxctrlEightMonthVisitParentComments.TextChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // labelctrlEightMonthVisitParentComments
            // 
            this.labelctrlEightMonthVisitParentComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitParentComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitParentComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitParentComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitParentComments.Location = new System.Drawing.Point(8, 74);
            this.labelctrlEightMonthVisitParentComments.Name = "labelctrlEightMonthVisitParentComments";
            this.labelctrlEightMonthVisitParentComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitParentComments.TabIndex = 5;
            this.labelctrlEightMonthVisitParentComments.Text = "Bemærkninger";
            // 
            // checkBoxctrlEightMonthVisitParentUnderstandingSignals
            // 
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Location = new System.Drawing.Point(8, 24);
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Name = "checkBoxctrlEightMonthVisitParentUnderstandingSignals";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentUnderstandingSignals, true);
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Size = new System.Drawing.Size(448, 16);
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.TabIndex = 2;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Text = "Forældre forstår og handler på barnets signaler og behov";
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlEightMonthVisitParentCare
            // 
            this.checkBoxctrlEightMonthVisitParentCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentCare.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentCare.Location = new System.Drawing.Point(8, 8);
            this.checkBoxctrlEightMonthVisitParentCare.Name = "checkBoxctrlEightMonthVisitParentCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentCare, true);
            this.checkBoxctrlEightMonthVisitParentCare.Size = new System.Drawing.Size(250, 16);
            this.checkBoxctrlEightMonthVisitParentCare.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitParentCare.Text = "Barn foretrækker primære omsorgspersoner";
            this.checkBoxctrlEightMonthVisitParentCare.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentCare.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlEightMonthVisitParentActivities
            // 
            this.checkBoxctrlEightMonthVisitParentActivities.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentActivities.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentActivities.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentActivities.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentActivities.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentActivities.Location = new System.Drawing.Point(304, 8);
            this.checkBoxctrlEightMonthVisitParentActivities.Name = "checkBoxctrlEightMonthVisitParentActivities";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentActivities, true);
            this.checkBoxctrlEightMonthVisitParentActivities.Size = new System.Drawing.Size(232, 16);
            this.checkBoxctrlEightMonthVisitParentActivities.TabIndex = 1;
            this.checkBoxctrlEightMonthVisitParentActivities.Text = "Barn har interesse for andre";
            this.checkBoxctrlEightMonthVisitParentActivities.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentActivities.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentActivities.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlEightMonthVisitParentSiblings
            // 
            this.checkBoxctrlEightMonthVisitParentSiblings.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentSiblings.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentSiblings.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentSiblings.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentSiblings.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentSiblings.Location = new System.Drawing.Point(8, 40);
            this.checkBoxctrlEightMonthVisitParentSiblings.Name = "checkBoxctrlEightMonthVisitParentSiblings";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentSiblings, true);
            this.checkBoxctrlEightMonthVisitParentSiblings.Size = new System.Drawing.Size(344, 16);
            this.checkBoxctrlEightMonthVisitParentSiblings.TabIndex = 3;
            this.checkBoxctrlEightMonthVisitParentSiblings.Text = "Barn og forældre i gensidigt samspil";
            this.checkBoxctrlEightMonthVisitParentSiblings.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentSiblings.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentSiblings.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers
            // 
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Location = new System.Drawing.Point(8, 55);
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Name = "checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers, true);
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Size = new System.Drawing.Size(284, 16);
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.TabIndex = 4;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Text = "Differentiering mellem forældrene og andre personer";
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // panel26
            // 
            this.panel26.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel26.BackColor = System.Drawing.Color.White;
            this.panel26.BackColor2 = System.Drawing.Color.White;
            this.panel26.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel26.Controls.Add(this.checkBoxctrlEightMonthVisitParentReferred);
            this.panel26.Location = new System.Drawing.Point(608, 165);
            this.panel26.Name = "panel26";
            this.panel26.Size = new System.Drawing.Size(72, 96);
            this.panel26.TabIndex = 160;
            // 
            // checkBoxctrlEightMonthVisitParentReferred
            // 
            this.checkBoxctrlEightMonthVisitParentReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitParentReferred.Enabled = false;
            this.checkBoxctrlEightMonthVisitParentReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitParentReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitParentReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitParentReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitParentReferred.Location = new System.Drawing.Point(8, 40);
            this.checkBoxctrlEightMonthVisitParentReferred.Name = "checkBoxctrlEightMonthVisitParentReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitParentReferred, true);
            this.checkBoxctrlEightMonthVisitParentReferred.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitParentReferred.TabIndex = 0;
            this.checkBoxctrlEightMonthVisitParentReferred.Text = "Henvist";
            this.checkBoxctrlEightMonthVisitParentReferred.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitParentReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel7
            // 
            this.panel7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel7.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.textBoxctrlEightMonthVisitSinceLastVisitComments);
            this.panel7.Controls.Add(this.labelctrlEightMonthVisitSincelastVisitComments);
            this.panel7.Location = new System.Drawing.Point(144, 0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(536, 48);
            this.panel7.TabIndex = 1;
            // 
            // textBoxctrlEightMonthVisitSinceLastVisitComments
            // 
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.Name = "textBoxctrlEightMonthVisitSinceLastVisitComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitSinceLastVisitComments, true);
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitSinceLastVisitComments.TabIndex = 1;
            // 
            // labelctrlEightMonthVisitSincelastVisitComments
            // 
            this.labelctrlEightMonthVisitSincelastVisitComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitSincelastVisitComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitSincelastVisitComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitSincelastVisitComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitSincelastVisitComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlEightMonthVisitSincelastVisitComments.Name = "labelctrlEightMonthVisitSincelastVisitComments";
            this.labelctrlEightMonthVisitSincelastVisitComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitSincelastVisitComments.TabIndex = 0;
            this.labelctrlEightMonthVisitSincelastVisitComments.Text = "Bemærkninger";
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.White;
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.labelctrlEightMonthVisitExaminationObservationComments);
            this.panel9.Controls.Add(this.textBoxctrlEightMonthVisitExaminationObservationComments);
            this.panel9.Location = new System.Drawing.Point(144, 48);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(464, 56);
            this.panel9.TabIndex = 3;
            // 
            // labelctrlEightMonthVisitExaminationObservationComments
            // 
            this.labelctrlEightMonthVisitExaminationObservationComments.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitExaminationObservationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(8, 16);
            this.labelctrlEightMonthVisitExaminationObservationComments.Name = "labelctrlEightMonthVisitExaminationObservationComments";
            this.labelctrlEightMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(80, 16);
            this.labelctrlEightMonthVisitExaminationObservationComments.TabIndex = 0;
            this.labelctrlEightMonthVisitExaminationObservationComments.Text = "Bemærkninger";
            // 
            // textBoxctrlEightMonthVisitExaminationObservationComments
            // 
            this.textBoxctrlEightMonthVisitExaminationObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxctrlEightMonthVisitExaminationObservationComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxctrlEightMonthVisitExaminationObservationComments.Location = new System.Drawing.Point(104, 16);
            this.textBoxctrlEightMonthVisitExaminationObservationComments.MaxLength = 255;
            this.textBoxctrlEightMonthVisitExaminationObservationComments.Name = "textBoxctrlEightMonthVisitExaminationObservationComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxctrlEightMonthVisitExaminationObservationComments, true);
            this.textBoxctrlEightMonthVisitExaminationObservationComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxctrlEightMonthVisitExaminationObservationComments.TabIndex = 1;
            this.textBoxctrlEightMonthVisitExaminationObservationComments.TextChanged += new System.EventHandler(this.Examination_Changed);
            // 
            // eightMonthVisitErrorProvider
            // 
            this.eightMonthVisitErrorProvider.ContainerControl = this;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelctrlEightMonthVisitContinuationNote);
            this.panelBottom.Controls.Add(this.labelctrlEightMonthVisitConclusion);
            this.panelBottom.Controls.Add(this.buttonctrlEightMonthVisitSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 431);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 48);
            this.panelBottom.TabIndex = 300;
            // 
            // labelctrlEightMonthVisitContinuationNote
            // 
            this.labelctrlEightMonthVisitContinuationNote.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitContinuationNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitContinuationNote.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitContinuationNote.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitContinuationNote.Location = new System.Drawing.Point(8, 24);
            this.labelctrlEightMonthVisitContinuationNote.Name = "labelctrlEightMonthVisitContinuationNote";
            this.labelctrlEightMonthVisitContinuationNote.Size = new System.Drawing.Size(294, 16);
            this.labelctrlEightMonthVisitContinuationNote.TabIndex = 1;
            this.labelctrlEightMonthVisitContinuationNote.Text = "Bemærkninger overført til kontinuationsnotat fra dags dato";
            // 
            // labelctrlEightMonthVisitConclusion
            // 
            this.labelctrlEightMonthVisitConclusion.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitConclusion.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitConclusion.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitConclusion.Name = "labelctrlEightMonthVisitConclusion";
            this.labelctrlEightMonthVisitConclusion.Size = new System.Drawing.Size(294, 16);
            this.labelctrlEightMonthVisitConclusion.TabIndex = 0;
            this.labelctrlEightMonthVisitConclusion.Text = "Vejledning og konklusion skrives i kontinuationen";
            // 
            // buttonctrlEightMonthVisitSave
            // 
            this.buttonctrlEightMonthVisitSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonctrlEightMonthVisitSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonctrlEightMonthVisitSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonctrlEightMonthVisitSave.Enabled = false;
            this.buttonctrlEightMonthVisitSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonctrlEightMonthVisitSave.Location = new System.Drawing.Point(584, 16);
            this.buttonctrlEightMonthVisitSave.Name = "buttonctrlEightMonthVisitSave";
            this.buttonctrlEightMonthVisitSave.Size = new System.Drawing.Size(88, 20);
            this.buttonctrlEightMonthVisitSave.TabIndex = 2;
            this.buttonctrlEightMonthVisitSave.Text = "&Gem";
            this.buttonctrlEightMonthVisitSave.UseVisualStyleBackColor = false;
            this.buttonctrlEightMonthVisitSave.Click += new System.EventHandler(this.buttonctrlEightMonthVisitSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.validatingPresentLabel);
            this.panelTop.Controls.Add(this.simpleDateTimePickerctrlEightMonthVisitationdate);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitCreator);
            this.panelTop.Controls.Add(this.labelctrlEightMonthCreateDate);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitCreatorValue);
            this.panelTop.Controls.Add(this.checkBoxctrlEightMonthVisitationOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxctrlEightMonthVisitationFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxctrlEightMonthVisitationMotherPresent);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitationPresent);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitVisitationdate);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitD);
            this.panelTop.Controls.Add(this.labelctrlEightMonthVisitCreateDateValue);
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
            this.validatingPresentLabel.TabIndex = 15;
            this.validatingPresentLabel.Text = "A";
            this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // simpleDateTimePickerctrlEightMonthVisitationdate
            // 
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.simpleDateTimePickerctrlEightMonthVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.simpleDateTimePickerctrlEightMonthVisitationdate.FourDigitYear = false;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Name = "simpleDateTimePickerctrlEightMonthVisitationdate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerctrlEightMonthVisitationdate, true);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerctrlEightMonthVisitationdate.TabIndex = 6;
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelctrlEightMonthVisitCreator
            // 
            this.labelctrlEightMonthVisitCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitCreator.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitCreator.Location = new System.Drawing.Point(424, 8);
            this.labelctrlEightMonthVisitCreator.Name = "labelctrlEightMonthVisitCreator";
            this.labelctrlEightMonthVisitCreator.Size = new System.Drawing.Size(28, 16);
            this.labelctrlEightMonthVisitCreator.TabIndex = 3;
            this.labelctrlEightMonthVisitCreator.Text = "Af";
            // 
            // labelctrlEightMonthCreateDate
            // 
            this.labelctrlEightMonthCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthCreateDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthCreateDate.Location = new System.Drawing.Point(272, 8);
            this.labelctrlEightMonthCreateDate.Name = "labelctrlEightMonthCreateDate";
            this.labelctrlEightMonthCreateDate.Size = new System.Drawing.Size(56, 16);
            this.labelctrlEightMonthCreateDate.TabIndex = 1;
            this.labelctrlEightMonthCreateDate.Text = "Opret dato";
            // 
            // labelctrlEightMonthVisitCreatorValue
            // 
            this.labelctrlEightMonthVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitCreatorValue.Location = new System.Drawing.Point(456, 8);
            this.labelctrlEightMonthVisitCreatorValue.Name = "labelctrlEightMonthVisitCreatorValue";
            this.labelctrlEightMonthVisitCreatorValue.Size = new System.Drawing.Size(160, 16);
            this.labelctrlEightMonthVisitCreatorValue.TabIndex = 4;
            this.labelctrlEightMonthVisitCreatorValue.Text = "Login-navn";
            // 
            // checkBoxctrlEightMonthVisitationOthersPresent
            // 
            this.checkBoxctrlEightMonthVisitationOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitationOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitationOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitationOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitationOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitationOthersPresent.Location = new System.Drawing.Point(480, 24);
            this.checkBoxctrlEightMonthVisitationOthersPresent.Name = "checkBoxctrlEightMonthVisitationOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitationOthersPresent, true);
            this.checkBoxctrlEightMonthVisitationOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxctrlEightMonthVisitationOthersPresent.TabIndex = 10;
            this.checkBoxctrlEightMonthVisitationOthersPresent.Text = "Andre";
            this.checkBoxctrlEightMonthVisitationOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitationOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxctrlEightMonthVisitationFatherPresent
            // 
            this.checkBoxctrlEightMonthVisitationFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitationFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitationFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitationFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitationFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitationFatherPresent.Location = new System.Drawing.Point(392, 24);
            this.checkBoxctrlEightMonthVisitationFatherPresent.Name = "checkBoxctrlEightMonthVisitationFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitationFatherPresent, true);
            this.checkBoxctrlEightMonthVisitationFatherPresent.Size = new System.Drawing.Size(97, 16);
            this.checkBoxctrlEightMonthVisitationFatherPresent.TabIndex = 9;
            this.checkBoxctrlEightMonthVisitationFatherPresent.Text = "Far/partner";
            this.checkBoxctrlEightMonthVisitationFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitationFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxctrlEightMonthVisitationMotherPresent
            // 
            this.checkBoxctrlEightMonthVisitationMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxctrlEightMonthVisitationMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxctrlEightMonthVisitationMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxctrlEightMonthVisitationMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxctrlEightMonthVisitationMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxctrlEightMonthVisitationMotherPresent.Location = new System.Drawing.Point(344, 24);
            this.checkBoxctrlEightMonthVisitationMotherPresent.Name = "checkBoxctrlEightMonthVisitationMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxctrlEightMonthVisitationMotherPresent, true);
            this.checkBoxctrlEightMonthVisitationMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxctrlEightMonthVisitationMotherPresent.TabIndex = 8;
            this.checkBoxctrlEightMonthVisitationMotherPresent.Text = "Mor";
            this.checkBoxctrlEightMonthVisitationMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxctrlEightMonthVisitationMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelctrlEightMonthVisitationPresent
            // 
            this.labelctrlEightMonthVisitationPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitationPresent.Location = new System.Drawing.Point(272, 24);
            this.labelctrlEightMonthVisitationPresent.Name = "labelctrlEightMonthVisitationPresent";
            this.labelctrlEightMonthVisitationPresent.Size = new System.Drawing.Size(64, 16);
            this.labelctrlEightMonthVisitationPresent.TabIndex = 7;
            this.labelctrlEightMonthVisitationPresent.Text = "Til stede";
            // 
            // labelctrlEightMonthVisitVisitationdate
            // 
            this.labelctrlEightMonthVisitVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelctrlEightMonthVisitVisitationdate.Name = "labelctrlEightMonthVisitVisitationdate";
            this.labelctrlEightMonthVisitVisitationdate.Size = new System.Drawing.Size(64, 16);
            this.labelctrlEightMonthVisitVisitationdate.TabIndex = 5;
            this.labelctrlEightMonthVisitVisitationdate.Text = "Besøgsdato";
            // 
            // labelctrlEightMonthVisitD
            // 
            this.labelctrlEightMonthVisitD.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitD.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitD.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitD.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitD.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitD.Name = "labelctrlEightMonthVisitD";
            this.labelctrlEightMonthVisitD.Size = new System.Drawing.Size(24, 16);
            this.labelctrlEightMonthVisitD.TabIndex = 0;
            // 
            // labelctrlEightMonthVisitCreateDateValue
            // 
            this.labelctrlEightMonthVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEightMonthVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitCreateDateValue.Location = new System.Drawing.Point(344, 8);
            this.labelctrlEightMonthVisitCreateDateValue.Name = "labelctrlEightMonthVisitCreateDateValue";
            this.labelctrlEightMonthVisitCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelctrlEightMonthVisitCreateDateValue.TabIndex = 2;
            this.labelctrlEightMonthVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlEightMonthVisit
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlEightMonthVisit";
            this.Size = new System.Drawing.Size(680, 479);
            this.panelMid.ResumeLayout(false);
            this.panelEightMonthVisitDetails.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel24.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel25.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel23.PerformLayout();
            this.panel14.ResumeLayout(false);
            this.panel14.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel22.ResumeLayout(false);
            this.panel22.PerformLayout();
            this.panel26.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.eightMonthVisitErrorProvider)).EndInit();
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion
        internal event EventHandler Save;
        private void buttonctrlEightMonthVisitSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }
        internal event EventHandler ContentChanged;
        #endregion
        #region metoder til KUN edit side, IKKE create-siden.
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender, e);
        }
        internal void ConfigureSchemaSaveOption(JournalSchemaEightToTenMonthVisitDataObject obj,bool hasContentChanged)
        {
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                        buttonctrlEightMonthVisitSave.Enabled = true;
                    else
                        buttonctrlEightMonthVisitSave.Enabled = false;

                }
                else
                    buttonctrlEightMonthVisitSave.Enabled = false;
            }
            else
            {
                buttonctrlEightMonthVisitSave.Enabled = hasContentChanged;
            }
        }

        internal void fillGUI(JournalSchemaEightToTenMonthVisitDataObject obj)
        {
            DentistObject dentistObj = (DentistObject)(DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString()));
            if (dentistObj == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelctrlEightMonthVisitCreatorValue.Text = "?";
            }
            else
                labelctrlEightMonthVisitCreatorValue.Text = dentistObj.Initials;

            labelctrlEightMonthVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = obj.Visitationsdato;
            checkBoxctrlEightMonthVisitationMotherPresent.Checked = obj.TilstedeVedVisitationMor;
            checkBoxctrlEightMonthVisitationFatherPresent.Checked = obj.TilstedeVedVisitationFar;
            checkBoxctrlEightMonthVisitationOthersPresent.Checked = obj.TilstedeVedVisitationAndre;

            checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Checked = obj.SidenSidst_IngenBemaerkninger;
            textBoxctrlEightMonthVisitSinceLastVisitComments.Text = obj.SidenSidstBemaerkning;

            checkBoxctrlEightMonthVisitExaminationObservationNoComments.Checked = obj.UsOgObs_IngenBemaerkninger;
            textBoxctrlEightMonthVisitExaminationObservationComments.Text = obj.USOgObsBemaerkning;
            checkBoxctrlEightMonthVisitExaminationObservationReferred.Checked = obj.UsOgObs_Henvist;

            checkBoxctrlEightMonthVisitNutritrionNoComment.Checked = obj.ErnaeringOgSpisning_IngenBemaerkninger;
            checkBoxctrlEightMonthVisitNutritionEatingDisorder.Checked = obj.ErnaeringOgSpisning_ProblemerMedSpisningen;
            checkBoxctrlEightMonthVisitNutritionDrinkCup.Checked = obj.ErnaeringOgSpisning_DrikkerIkkeAfKop;
            checkBoxctrlEightMonthVisitNutritionWithSpoon.Checked = obj.NutritionNotUsingSpoon;
            checkBoxctrlEightMonthVisitNutritionOther.Checked = obj.ErnaeringOgSpisning_Andet;
            textBoxctrlEightMonthVisitNutritionComments.Text = obj.ErnaeringOgSpisningBemaerkning;
            checkBoxctrlEightMonthVisitNutritionReferred.Checked = obj.ErnaeringOgSpisning_Henvist;

            checkBoxctrlEightMonthVisitParentChildNoComment.Checked = obj.KontaktOgSamspil_IngenBemaerkninger;
            checkBoxctrlEightMonthVisitParentCare.Checked = obj.KontaktOgSamspil_BarnetsPasningOgPleje;
            checkBoxctrlEightMonthVisitParentActivities.Checked = obj.KontaktOgSamspil_AktiviteterEfterBarnetsBehov;
            checkBoxctrlEightMonthVisitParentUnderstandingSignals.Checked = obj.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov;
            checkBoxctrlEightMonthVisitParentSiblings.Checked = obj.KontaktOgSamspil_SoeskendesReaktioner;
            checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Checked = obj.SignalerOgReaktioner_DifferentieringForaeldreAndre;
            checkBoxctrlEightMonthVisitParentOther.Checked = obj.KontaktOgSamspil_Andet;
            textBoxctrlEightMonthVisitParentComments.Text = obj.KontaktOgSamspilBemaerkning;
            checkBoxctrlEightMonthVisitParentReferred.Checked = obj.KontaktOgSamspil_Henvist;

            checkBoxctrlEightMonthVisitChildNoComments.Checked = obj.SignalerOgReaktioner_IngenBemaerkninger;
            checkBoxctrlEightMonthVisitChildSignalDayRythm.Checked = obj.SignalerOgReaktioner_Doegnrytme;
            checkBoxctrlEightMonthVisitSignalSleep.Checked = obj.SignalerOgReaktioner_Soevn;
            checkBoxctrlEightMonthVisitSignalCrying.Checked = obj.SignalerOgReaktioner_UroGraad;
            checkBoxctrlEightMonthVisitSignalIrritable.Checked = obj.SignalerOgReaktioner_Pirrelig;
            checkBoxctrlEightMonthVisitSignalSad.Checked = obj.SignalerOgReaktioner_Trist;
            checkBoxctrlEightMonthVisitSignalOther.Checked = obj.SignalerOgReaktioner_Andet;
            textBoxctrlEightMonthVisitSignalComments.Text = obj.SignalerOgReaktionerBemaerkning;
            checkBoxctrlEightMonthVisitSignalReferred.Checked = obj.SignalerOgReaktioner_Henvist;

            checkBoxctrlEightMonthVisitHealthNoComment.Checked = obj.KontaktMedBarnet_IngenBemaerkninger;
            textBoxctrlEightMonthVisitHealthComments.Text = obj.KontaktMedBarnetBemaerkning;
            checkBoxctrlEightMonthVisitHealthReferred.Checked = obj.KontaktMedBarnet_Henvist;
        }
        internal JournalSchemaEightToTenMonthVisitDataObject fillDataObj(JournalSchemaEightToTenMonthVisitDataObject obj)
        {
            obj.Visitationsdato = simpleDateTimePickerctrlEightMonthVisitationdate.Value;
            obj.TilstedeVedVisitationMor = checkBoxctrlEightMonthVisitationMotherPresent.Checked;
            obj.TilstedeVedVisitationFar = checkBoxctrlEightMonthVisitationFatherPresent.Checked;
            obj.TilstedeVedVisitationAndre = checkBoxctrlEightMonthVisitationOthersPresent.Checked;

            obj.SidenSidst_IngenBemaerkninger = checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Checked;
            obj.SidenSidstBemaerkning = textBoxctrlEightMonthVisitSinceLastVisitComments.Text;

            obj.UsOgObs_IngenBemaerkninger = checkBoxctrlEightMonthVisitExaminationObservationNoComments.Checked;
            obj.USOgObsBemaerkning = textBoxctrlEightMonthVisitExaminationObservationComments.Text;
            obj.UsOgObs_Henvist = checkBoxctrlEightMonthVisitExaminationObservationReferred.Checked;

            obj.ErnaeringOgSpisning_IngenBemaerkninger = checkBoxctrlEightMonthVisitNutritrionNoComment.Checked;
            obj.ErnaeringOgSpisning_ProblemerMedSpisningen = checkBoxctrlEightMonthVisitNutritionEatingDisorder.Checked;
            obj.ErnaeringOgSpisning_DrikkerIkkeAfKop = checkBoxctrlEightMonthVisitNutritionDrinkCup.Checked;
            obj.NutritionNotUsingSpoon = checkBoxctrlEightMonthVisitNutritionWithSpoon.Checked;
            obj.ErnaeringOgSpisning_Andet = checkBoxctrlEightMonthVisitNutritionOther.Checked;
            obj.ErnaeringOgSpisningBemaerkning = textBoxctrlEightMonthVisitNutritionComments.Text;
            obj.ErnaeringOgSpisning_Henvist = checkBoxctrlEightMonthVisitNutritionReferred.Checked;

            obj.KontaktOgSamspil_IngenBemaerkninger = checkBoxctrlEightMonthVisitParentChildNoComment.Checked;
            obj.KontaktOgSamspil_BarnetsPasningOgPleje = checkBoxctrlEightMonthVisitParentCare.Checked;
            obj.KontaktOgSamspil_AktiviteterEfterBarnetsBehov = checkBoxctrlEightMonthVisitParentActivities.Checked;
            obj.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov = checkBoxctrlEightMonthVisitParentUnderstandingSignals.Checked;
            obj.KontaktOgSamspil_SoeskendesReaktioner = checkBoxctrlEightMonthVisitParentSiblings.Checked;
            obj.SignalerOgReaktioner_DifferentieringForaeldreAndre = checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Checked;
            obj.KontaktOgSamspil_Andet = checkBoxctrlEightMonthVisitParentOther.Checked;
            obj.KontaktOgSamspilBemaerkning = textBoxctrlEightMonthVisitParentComments.Text;
            obj.KontaktOgSamspil_Henvist = checkBoxctrlEightMonthVisitParentReferred.Checked;

            obj.SignalerOgReaktioner_IngenBemaerkninger = checkBoxctrlEightMonthVisitChildNoComments.Checked;
            obj.SignalerOgReaktioner_Doegnrytme = checkBoxctrlEightMonthVisitChildSignalDayRythm.Checked;
            obj.SignalerOgReaktioner_Soevn = checkBoxctrlEightMonthVisitSignalSleep.Checked;
            obj.SignalerOgReaktioner_UroGraad = checkBoxctrlEightMonthVisitSignalCrying.Checked;
            obj.SignalerOgReaktioner_Pirrelig = checkBoxctrlEightMonthVisitSignalIrritable.Checked;
            obj.SignalerOgReaktioner_Trist = checkBoxctrlEightMonthVisitSignalSad.Checked;
            obj.SignalerOgReaktioner_Andet = checkBoxctrlEightMonthVisitSignalOther.Checked;
            obj.SignalerOgReaktionerBemaerkning = textBoxctrlEightMonthVisitSignalComments.Text;
            obj.SignalerOgReaktioner_Henvist = checkBoxctrlEightMonthVisitSignalReferred.Checked;

            obj.KontaktMedBarnet_IngenBemaerkninger = checkBoxctrlEightMonthVisitHealthNoComment.Checked;
            obj.KontaktMedBarnetBemaerkning = textBoxctrlEightMonthVisitHealthComments.Text;
            obj.KontaktMedBarnet_Henvist = checkBoxctrlEightMonthVisitHealthReferred.Checked;

            return obj;
        }
        #endregion
        #region metoder til KUN create-side, IKKE rediger-siden.
        internal bool IsValid()
        {
            eightMonthVisitErrorProvider.Clear();

            if (!(checkBoxctrlEightMonthVisitationMotherPresent.Checked ||
                checkBoxctrlEightMonthVisitationFatherPresent.Checked ||
                checkBoxctrlEightMonthVisitationOthersPresent.Checked))
            {
                eightMonthVisitErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
                return false;
            }

            if (!(checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Checked) &&
                (textBoxctrlEightMonthVisitSinceLastVisitComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingSinceLastVisitLabel, "Mangler at udfylde");
                return false;
            }

            if (!(checkBoxctrlEightMonthVisitExaminationObservationNoComments.Checked) &&
                (textBoxctrlEightMonthVisitExaminationObservationComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingExaminatiobObservationLabel, "Mangler at udfylde");
                return false;

            }
            if (!(checkBoxctrlEightMonthVisitNutritrionNoComment.Checked ||
                checkBoxctrlEightMonthVisitNutritionEatingDisorder.Checked ||
                checkBoxctrlEightMonthVisitNutritionDrinkCup.Checked ||
                checkBoxctrlEightMonthVisitNutritionWithSpoon.Checked ||
                checkBoxctrlEightMonthVisitNutritionOther.Checked) &&
                (textBoxctrlEightMonthVisitNutritionComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingNutritionLabel, "Mangler at udfylde");
                return false;
            }

            if (!(checkBoxctrlEightMonthVisitParentChildNoComment.Checked ||
                checkBoxctrlEightMonthVisitParentCare.Checked ||
                checkBoxctrlEightMonthVisitParentActivities.Checked ||
                checkBoxctrlEightMonthVisitParentUnderstandingSignals.Checked ||
                checkBoxctrlEightMonthVisitParentSiblings.Checked ||
                checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Checked ||
                checkBoxctrlEightMonthVisitParentOther.Checked) &&
                (textBoxctrlEightMonthVisitParentComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingParentChildLabel, "Mangler at udfylde");
                return false;
            }
            if (!(checkBoxctrlEightMonthVisitChildNoComments.Checked ||
                checkBoxctrlEightMonthVisitChildSignalDayRythm.Checked ||
                checkBoxctrlEightMonthVisitSignalSleep.Checked ||
                checkBoxctrlEightMonthVisitSignalCrying.Checked ||
                checkBoxctrlEightMonthVisitSignalIrritable.Checked ||
                checkBoxctrlEightMonthVisitSignalSad.Checked ||
                checkBoxctrlEightMonthVisitSignalOther.Checked) &&
                (textBoxctrlEightMonthVisitSignalComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingChildLabel, "Mangler at udfylde");
                return false;
            }
            if (!(checkBoxctrlEightMonthVisitHealthNoComment.Checked)
                && (textBoxctrlEightMonthVisitHealthComments.Text.Length == 0))
            {
                eightMonthVisitErrorProvider.SetError(validatingHealthLabel, "Mangler at udfylde");
                return false;
            }

            return true;
        }
        private void setValidatingLabels()
        {
            this.validatingChildLabel.Text = "";
            this.validatingExaminatiobObservationLabel.Text = "";
            this.validatingHealthLabel.Text = "";
            this.validatingNutritionLabel.Text = "";
            this.validatingParentChildLabel.Text = "";
            this.validatingPresentLabel.Text = "";
            this.validatingSinceLastVisitLabel.Text = "";
        }
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            this.IsValid();
        }
        internal bool IsReferred()
        {
            if (checkBoxctrlEightMonthVisitExaminationObservationReferred.Checked ||
                checkBoxctrlEightMonthVisitNutritionReferred.Checked ||
                checkBoxctrlEightMonthVisitParentReferred.Checked ||
                checkBoxctrlEightMonthVisitSignalReferred.Checked ||
                checkBoxctrlEightMonthVisitHealthReferred.Checked)
                return true;
            else
                return false;
        }

        private void checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment_CheckedChanged(object sender, System.EventArgs e)
        {
            if (this.checkBoxctrlEightMonthVisitSinceLastVisitNothingToComment.Checked)
            {
                this.textBoxctrlEightMonthVisitSinceLastVisitComments.Enabled = false;
                this.textBoxctrlEightMonthVisitSinceLastVisitComments.Text = null;

            }
            else
            {
                this.textBoxctrlEightMonthVisitSinceLastVisitComments.Enabled = true;
            }
        }
        private void checkBoxExamObserve_CheckedChanged(object sender, System.EventArgs e)
        {

            if (((ObdeRa.Controls.CheckBox)sender).Checked == true)
            {
                this.textBoxctrlEightMonthVisitExaminationObservationComments.Text = "";
                this.textBoxctrlEightMonthVisitExaminationObservationComments.Enabled = false;
            }
            else
                this.textBoxctrlEightMonthVisitExaminationObservationComments.Enabled = true;

        }
        private void checkBoxNutrition_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((ObdeRa.Controls.CheckBox)sender).Checked == true)
            {
                this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Checked = false;
                this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Enabled = false;
                this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Checked = false;
                this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Enabled = false;
                this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Checked = false;
                this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Enabled = false;
                this.checkBoxctrlEightMonthVisitNutritionOther.Checked = false;
                this.checkBoxctrlEightMonthVisitNutritionOther.Enabled = false;
                this.textBoxctrlEightMonthVisitNutritionComments.Text = null;
                this.textBoxctrlEightMonthVisitNutritionComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlEightMonthVisitNutritionEatingDisorder.Enabled = true;
                this.checkBoxctrlEightMonthVisitNutritionDrinkCup.Enabled = true;
                this.checkBoxctrlEightMonthVisitNutritionWithSpoon.Enabled = true;
                this.checkBoxctrlEightMonthVisitNutritionOther.Enabled = true;
                this.textBoxctrlEightMonthVisitNutritionComments.Enabled = true;
            }

        }
        private void checkBoxInteraction_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((ObdeRa.Controls.CheckBox)sender).Checked == true)
            {
                this.checkBoxctrlEightMonthVisitParentCare.Checked = false;
                this.checkBoxctrlEightMonthVisitParentCare.Enabled = false;
                this.checkBoxctrlEightMonthVisitParentActivities.Checked = false;
                this.checkBoxctrlEightMonthVisitParentActivities.Enabled = false;
                this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Checked = false;
                this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Enabled = false;
                this.checkBoxctrlEightMonthVisitParentSiblings.Checked = false;
                this.checkBoxctrlEightMonthVisitParentSiblings.Enabled = false;
                this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Checked = false;
                this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Enabled = false;
                this.checkBoxctrlEightMonthVisitParentOther.Checked = false;
                this.checkBoxctrlEightMonthVisitParentOther.Enabled = false;
                this.textBoxctrlEightMonthVisitParentComments.Text = null;
                this.textBoxctrlEightMonthVisitParentComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlEightMonthVisitParentCare.Enabled = true;
                this.checkBoxctrlEightMonthVisitParentActivities.Enabled = true;
                this.checkBoxctrlEightMonthVisitParentUnderstandingSignals.Enabled = true;
                this.checkBoxctrlEightMonthVisitParentSiblings.Enabled = true;
                this.checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Enabled = true;
                this.checkBoxctrlEightMonthVisitParentOther.Enabled = true;
                this.textBoxctrlEightMonthVisitParentComments.Enabled = true;
            }
        }
        private void checkBoxSignals_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((ObdeRa.Controls.CheckBox)sender).Checked == true)
            {
                this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Checked = false;
                this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Enabled = false;
                this.checkBoxctrlEightMonthVisitSignalSleep.Checked = false;
                this.checkBoxctrlEightMonthVisitSignalSleep.Enabled = false;
                this.checkBoxctrlEightMonthVisitSignalCrying.Checked = false;
                this.checkBoxctrlEightMonthVisitSignalCrying.Enabled = false;
                this.checkBoxctrlEightMonthVisitSignalIrritable.Checked = false;
                this.checkBoxctrlEightMonthVisitSignalIrritable.Enabled = false;
                this.checkBoxctrlEightMonthVisitSignalSad.Checked = false;
                this.checkBoxctrlEightMonthVisitSignalSad.Enabled = false;
                this.checkBoxctrlEightMonthVisitSignalOther.Checked = false;
                this.checkBoxctrlEightMonthVisitSignalOther.Enabled = false;
                this.textBoxctrlEightMonthVisitSignalComments.Text = null;
                this.textBoxctrlEightMonthVisitSignalComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlEightMonthVisitChildSignalDayRythm.Enabled = true;
                this.checkBoxctrlEightMonthVisitSignalSleep.Enabled = true;
                this.checkBoxctrlEightMonthVisitSignalCrying.Enabled = true;
                this.checkBoxctrlEightMonthVisitSignalIrritable.Enabled = true;
                this.checkBoxctrlEightMonthVisitSignalSad.Enabled = true;
                this.checkBoxctrlEightMonthVisitSignalOther.Enabled = true;
                this.textBoxctrlEightMonthVisitSignalComments.Enabled = true;
            }
        }
        private void checkBoxVisitor_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((ObdeRa.Controls.CheckBox)sender).Checked == true)
            {
                this.textBoxctrlEightMonthVisitHealthComments.Text = null;
                this.textBoxctrlEightMonthVisitHealthComments.Enabled = false;
            }
            else
            {
                this.textBoxctrlEightMonthVisitHealthComments.Enabled = true;
            }
        }
        private void Examination_Changed(object sender, System.EventArgs e)
        {
            if (textBoxctrlEightMonthVisitExaminationObservationComments.Text.Length > 0)
                checkBoxctrlEightMonthVisitExaminationObservationReferred.Enabled = true;
            else
            {
                checkBoxctrlEightMonthVisitExaminationObservationReferred.Checked = false;
                checkBoxctrlEightMonthVisitExaminationObservationReferred.Enabled = false;
            }

        }
        private void Nutrition_Changed(object sender, System.EventArgs e)
        {
            if (checkBoxctrlEightMonthVisitNutritionEatingDisorder.Checked ||
                checkBoxctrlEightMonthVisitNutritionDrinkCup.Checked ||
                checkBoxctrlEightMonthVisitNutritionWithSpoon.Checked ||
                checkBoxctrlEightMonthVisitNutritionOther.Checked ||
                textBoxctrlEightMonthVisitNutritionComments.Text.Length > 0)
                checkBoxctrlEightMonthVisitNutritionReferred.Enabled = true;
            else
            {
                checkBoxctrlEightMonthVisitNutritionReferred.Checked = false;
                checkBoxctrlEightMonthVisitNutritionReferred.Enabled = false;
            }

        }
        private void ParentChild_Changed(object sender, System.EventArgs e)
        {
            if (checkBoxctrlEightMonthVisitParentCare.Checked ||
                checkBoxctrlEightMonthVisitParentActivities.Checked ||
                checkBoxctrlEightMonthVisitParentUnderstandingSignals.Checked ||
                checkBoxctrlEightMonthVisitParentSiblings.Checked ||
                checkBoxctrlEightMonthVisitParentDifferentiatingParentsOthers.Checked ||
                checkBoxctrlEightMonthVisitParentOther.Checked ||
                textBoxctrlEightMonthVisitParentComments.Text.Length > 0)
                checkBoxctrlEightMonthVisitParentReferred.Enabled = true;
            else
            {
                checkBoxctrlEightMonthVisitParentReferred.Checked = false;
                checkBoxctrlEightMonthVisitParentReferred.Enabled = false;
            }
        }
        private void Signal_Changed(object sender, System.EventArgs e)
        {
            if (checkBoxctrlEightMonthVisitChildSignalDayRythm.Checked ||
                checkBoxctrlEightMonthVisitSignalSleep.Checked ||
                checkBoxctrlEightMonthVisitSignalCrying.Checked ||
                checkBoxctrlEightMonthVisitSignalIrritable.Checked ||
                checkBoxctrlEightMonthVisitSignalSad.Checked ||
                checkBoxctrlEightMonthVisitSignalOther.Checked ||
                textBoxctrlEightMonthVisitSignalComments.Text.Length > 0)
                checkBoxctrlEightMonthVisitSignalReferred.Enabled = true;
            else
            {
                checkBoxctrlEightMonthVisitSignalReferred.Checked = false;
                checkBoxctrlEightMonthVisitSignalReferred.Enabled = false;
            }
        }
        private void Contact_Changed(object sender, System.EventArgs e)
        {
            if (textBoxctrlEightMonthVisitHealthComments.Text.Length > 0)
                checkBoxctrlEightMonthVisitHealthReferred.Enabled = true;
            else
            {
                checkBoxctrlEightMonthVisitHealthReferred.Checked = false;
                checkBoxctrlEightMonthVisitHealthReferred.Enabled = false;
            }
        }
        #endregion

        #region metoder til både create og edit-siden
        internal void initializeGUI()
        {
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = System.DateTime.Today;
            ensureMotherFatherInformationClearedIfNotPresent();
        }
        internal void ensureMotherFatherInformationClearedIfNotPresent()
        {
            if (!(checkBoxctrlEightMonthVisitationMotherPresent.Checked))
            {

            }
            if (!(this.checkBoxctrlEightMonthVisitationFatherPresent.Checked))
            {

            }
        }
        #endregion

        #region variables
        static private ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        #endregion

    }
}
