/*
 * A WinForms user control for recording a school-leaving health schema. It has a header with the
 * examination date and two grade checkboxes, a scrolling top-down column of seven SchemaQuestions
 * groups, and a footer with a save button. FillGUI copies a LeavingSchoolSchemaDataObject into the
 * controls, FillDataObj copies the controls back into such an object, and IsValid, IsReferred and
 * ResetValidationLabels work over the groups found in flowLayoutPanel1. guiWatcher1 reports edits
 * to its registered controls, and the handler re-raises them as ContentChanged and keeps the two
 * grade checkboxes from both staying ticked. The save button starts disabled and is only switched
 * by ConfigureSchemaSaveOption; clicking it raises Save for the host to act on.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Reflection;
using log4net;

using PrireRel.General;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;

using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.School.LeavingSchool
{
    /// <summary>
    /// Holds no data object of its own: the caller passes a LeavingSchoolSchemaDataObject into
    /// FillGUI, FillDataObj and ConfigureSchemaSaveOption each time.
    /// </summary>
    public class LeavingSchoolControl : System.Windows.Forms.UserControl
    {
         /// <summary>
         /// One logger shared by all instances, named after the declaring type found by reflection;
         /// FillGUI uses it to warn when the documenting person cannot be found.
         /// </summary>
         private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Raised from buttonSave_Click with the button's sender and arguments; the control saves
        /// nothing itself, so a subscriber must call FillDataObj and persist the object.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Re-raised from guiWatcher1_ContentChanged with the sender guiWatcher1 supplies, before
        /// the grade checkboxes are made exclusive, so a subscriber can briefly see both grade
        /// boxes ticked.
        /// </summary>
        internal event EventHandler ContentChanged;

        #region Constructor & Dispose

        /// <summary>
        /// Only builds the control tree; until initializeGUI or FillGUI runs, the date picker holds
        /// the designer value of the first day of 2001 and both grade boxes are unchecked.
        /// </summary>
        public LeavingSchoolControl()
        {
            // Must run first, because every other member reads the fields that it assigns.
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // errorProvider1 and guiWatcher1 are created with this.components as their container,
            // so disposing the container also releases them.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // Always runs, even when called from a finalizer, so the base control can release its
            // own handle.
            base.Dispose(disposing);
        }

        #endregion

        #region Component Designer generated code

        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitVisitationdate;
        private PrireRel.ObdeRa.Controls.Label labelctrlFourMonthVisitC;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.Label labelDocumentedByValue;
        private PrireRel.ObdeRa.Controls.Label labelDocumentedBy;
        private PrireRel.ObdeRa.Controls.Label labelDocumented;
        private PrireRel.ObdeRa.Controls.Label labelDocumentedValue;
        /// <summary>
        /// Internal rather than private, so other classes in the assembly can reach the picker
        /// directly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerExaminationDate;
        /// <summary>
        /// Ten controls are registered with it: the seven question groups, the date picker and both
        /// grade checkboxes. Only changes on these reach guiWatcher1_ContentChanged.
        /// </summary>
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        /// <summary>
        /// The only use in this class is clearing the error on labelValidatingClassLevel in
        /// ResetValidationLabels.
        /// </summary>
        private System.Windows.Forms.ErrorProvider errorProvider1;
        /// <summary>
        /// A 10-pixel, textless label beside the grade checkboxes that serves only as the anchor
        /// for the errorProvider1 icon.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelValidatingClassLevel;
        private PrireRel.ObdeRa.Controls.Label labelIntroductorySchoolingationTactileSensingGrade;
        /// <summary>
        /// Together with checkBox8thGrade this forms an either/or choice that is kept by the
        /// ContentChanged handler, not by a radio group.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBox9thGrade;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox8thGrade;
        internal PrireRel.Controls.Label labelWellBeingAndHealthStatusTitle;
        /// <summary>
        /// The order of its children decides the order of the SchemaQuestions property:
        /// PhysicalWellBeing, Sleep, Diet, WellBeing, SexualBehaviour, Addictions, MentalHealth.
        /// The title label is also a child but is skipped there.
        /// </summary>
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;
        /// <summary>
        /// Internal, unlike the other groups, so it can be reached from elsewhere in the assembly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsWellBeing;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsPhysicalWellBeing;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsSleep;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsDiet;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsSexualBehaviour;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsAddictions;
        /// <summary>
        /// Docked to fill and set to AutoScroll with a minimum scroll size, so the question column
        /// scrolls between the fixed top and bottom panels.
        /// </summary>
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.SchemaQuestions schemaQuestionsMentalHealth;
        private PrireRel.ObdeRa.Controls.Panel panelColumnDesctiptions;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Label labelReferral;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.Label labelIntroductorySchoolingInstructionComments;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Label labelIntroductorySchoolingInstruction;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitContinuationNote;
        private PrireRel.ObdeRa.Controls.Label labelctrlEightMonthVisitConclusion;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingHome;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingSchool;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingOthers;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingHeadache;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingStomack;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingSkin;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingPuperty;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingPeriod;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionPhysicalWellBeingOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSleepNotRested;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSleepTired;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSleepOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietSkipsMeals;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietUnhealthy;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietWeightChange;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietEatingDisorder;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietInactivity;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietExcessiveExercise;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSexualBehaviourNoKnowledge;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSexualBehaviourRiskBehaviour;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSexualBehaviourPressure;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSexualBehaviourOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthBehaviouralProblems;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthMentalDisease;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthStress;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthDepressiveThoughts;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthVulnerability;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthAnxiety;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthLife;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthOther;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingExposedToViolence;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionWellBeingPerformsViolence;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionDietBodyImage;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionSexualBehaviourPerformsPressure;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionsAddictionsTobacco;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionsAddictionsAlcohol;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionsAddictionsOtherDrugs;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthBully;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthNobodyToTalkTo;
        private PrireRel.ObdeRa.Controls.SchemaQuestion schemaQuestionMentalHealthHarmSelf;
        /// <summary>
        /// Container that owns the non-visual components; Dispose releases it.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.labelWellBeingAndHealthStatusTitle = new PrireRel.Controls.Label();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelMid = new System.Windows.Forms.Panel();
            this.schemaQuestionsPhysicalWellBeing = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionPhysicalWellBeingHeadache = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionPhysicalWellBeingStomack = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionPhysicalWellBeingSkin = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionPhysicalWellBeingPuperty = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionPhysicalWellBeingPeriod = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionPhysicalWellBeingOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsSleep = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionSleepNotRested = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSleepTired = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSleepOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsDiet = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionDietBodyImage = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietUnhealthy = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietWeightChange = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietSkipsMeals = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietEatingDisorder = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietExcessiveExercise = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietInactivity = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionDietOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsWellBeing = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionWellBeingHome = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionWellBeingSchool = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionWellBeingOthers = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionWellBeingOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionWellBeingExposedToViolence = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionWellBeingPerformsViolence = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsSexualBehaviour = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionSexualBehaviourNoKnowledge = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSexualBehaviourRiskBehaviour = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSexualBehaviourPressure = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSexualBehaviourOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionSexualBehaviourPerformsPressure = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsAddictions = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionsAddictionsTobacco = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsAddictionsAlcohol = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsAddictionsOtherDrugs = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionsMentalHealth = new PrireRel.ObdeRa.Controls.SchemaQuestions();
            this.schemaQuestionMentalHealthStress = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthVulnerability = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthAnxiety = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthDepressiveThoughts = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthMentalDisease = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthBully = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthNobodyToTalkTo = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthLife = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthBehaviouralProblems = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthHarmSelf = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.schemaQuestionMentalHealthOther = new PrireRel.ObdeRa.Controls.SchemaQuestion();
            this.panelColumnDesctiptions = new PrireRel.ObdeRa.Controls.Panel();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelIntroductorySchoolingInstructionComments = new PrireRel.ObdeRa.Controls.Label();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelReferral = new PrireRel.ObdeRa.Controls.Label();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelIntroductorySchoolingInstruction = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelctrlEightMonthVisitContinuationNote = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEightMonthVisitConclusion = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerExaminationDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelIntroductorySchoolingationTactileSensingGrade = new PrireRel.ObdeRa.Controls.Label();
            this.checkBox9thGrade = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBox8thGrade = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelValidatingClassLevel = new PrireRel.ObdeRa.Controls.Label();
            this.labelDocumentedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelDocumentedValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelDocumented = new PrireRel.ObdeRa.Controls.Label();
            this.labelDocumentedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlFourMonthVisitVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlFourMonthVisitC = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panelMid.SuspendLayout();
            this.panelColumnDesctiptions.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.labelWellBeingAndHealthStatusTitle);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsPhysicalWellBeing);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsSleep);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsDiet);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsWellBeing);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsSexualBehaviour);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsAddictions);
            this.flowLayoutPanel1.Controls.Add(this.schemaQuestionsMentalHealth);
            this.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanel1.Margin = new System.Windows.Forms.Padding(0);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(680, 714);
            this.flowLayoutPanel1.TabIndex = 29;
            // 
            // labelWellBeingAndHealthStatusTitle
            // 
            this.labelWellBeingAndHealthStatusTitle.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelWellBeingAndHealthStatusTitle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.labelWellBeingAndHealthStatusTitle.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.labelWellBeingAndHealthStatusTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelWellBeingAndHealthStatusTitle.Location = new System.Drawing.Point(0, 0);
            this.labelWellBeingAndHealthStatusTitle.Margin = new System.Windows.Forms.Padding(0);
            this.labelWellBeingAndHealthStatusTitle.Name = "labelWellBeingAndHealthStatusTitle";
            this.labelWellBeingAndHealthStatusTitle.Size = new System.Drawing.Size(680, 16);
            this.labelWellBeingAndHealthStatusTitle.TabIndex = 18;
            this.labelWellBeingAndHealthStatusTitle.Text = "Trivsel, sundhedsstatus og psykosociale forhold";
            this.labelWellBeingAndHealthStatusTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.AutoScrollMinSize = new System.Drawing.Size(675, 652);
            this.panelMid.Controls.Add(this.flowLayoutPanel1);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 88);
            this.panelMid.Margin = new System.Windows.Forms.Padding(0);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 564);
            this.panelMid.TabIndex = 1;
            // 
            // schemaQuestionsPhysicalWellBeing
            // 
            this.schemaQuestionsPhysicalWellBeing.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.White;
            this.schemaQuestionsPhysicalWellBeing.Comments = "";
            this.schemaQuestionsPhysicalWellBeing.Location = new System.Drawing.Point(0, 16);
            this.schemaQuestionsPhysicalWellBeing.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsPhysicalWellBeing.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsPhysicalWellBeing.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestionsPhysicalWellBeing.Name = "schemaQuestionsPhysicalWellBeing";
            this.schemaQuestionsPhysicalWellBeing.NoComments = false;
            this.schemaQuestionsPhysicalWellBeing.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsPhysicalWellBeing, true);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingHeadache);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingStomack);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingSkin);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingPuperty);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingPeriod);
            this.schemaQuestionsPhysicalWellBeing.Questions.Add(this.schemaQuestionPhysicalWellBeingOther);
            this.schemaQuestionsPhysicalWellBeing.Referred = false;
            this.schemaQuestionsPhysicalWellBeing.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestionsPhysicalWellBeing.TabIndex = 29;
            this.schemaQuestionsPhysicalWellBeing.Title = "Fysisk trivsel";
            // 
            // schemaQuestionPhysicalWellBeingHeadache
            // 
            this.schemaQuestionPhysicalWellBeingHeadache.Text = "Hovedpine";
            // 
            // schemaQuestionPhysicalWellBeingStomack
            // 
            this.schemaQuestionPhysicalWellBeingStomack.Text = "Maveproblemer";
            // 
            // schemaQuestionPhysicalWellBeingSkin
            // 
            this.schemaQuestionPhysicalWellBeingSkin.Text = "Hudproblemer";
            // 
            // schemaQuestionPhysicalWellBeingPuperty
            // 
            this.schemaQuestionPhysicalWellBeingPuperty.Text = "Pubertet";
            // 
            // schemaQuestionPhysicalWellBeingPeriod
            // 
            this.schemaQuestionPhysicalWellBeingPeriod.Text = "Menstruation";
            // 
            // schemaQuestionPhysicalWellBeingOther
            // 
            this.schemaQuestionPhysicalWellBeingOther.Text = "Andet";
            // 
            // schemaQuestionsSleep
            // 
            this.schemaQuestionsSleep.BackColor = System.Drawing.SystemColors.Control;
            this.schemaQuestionsSleep.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestionsSleep.Comments = "";
            this.schemaQuestionsSleep.Location = new System.Drawing.Point(0, 100);
            this.schemaQuestionsSleep.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsSleep.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsSleep.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestionsSleep.Name = "schemaQuestionsSleep";
            this.schemaQuestionsSleep.NoComments = false;
            this.schemaQuestionsSleep.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsSleep, true);
            this.schemaQuestionsSleep.Questions.Add(this.schemaQuestionSleepNotRested);
            this.schemaQuestionsSleep.Questions.Add(this.schemaQuestionSleepTired);
            this.schemaQuestionsSleep.Questions.Add(this.schemaQuestionSleepOther);
            this.schemaQuestionsSleep.Referred = false;
            this.schemaQuestionsSleep.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestionsSleep.TabIndex = 30;
            this.schemaQuestionsSleep.Title = "Søvn/træthed";
            // 
            // schemaQuestionSleepNotRested
            // 
            this.schemaQuestionSleepNotRested.Text = "Ikke udhvilet om morgenen";
            // 
            // schemaQuestionSleepTired
            // 
            this.schemaQuestionSleepTired.Text = "Hverdagen er påvirket af træthed";
            // 
            // schemaQuestionSleepOther
            // 
            this.schemaQuestionSleepOther.Text = "Andet";
            // 
            // schemaQuestionsDiet
            // 
            this.schemaQuestionsDiet.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.White;
            this.schemaQuestionsDiet.Comments = "";
            this.schemaQuestionsDiet.Location = new System.Drawing.Point(0, 184);
            this.schemaQuestionsDiet.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsDiet.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsDiet.MinimumSize = new System.Drawing.Size(680, 106);
            this.schemaQuestionsDiet.Name = "schemaQuestionsDiet";
            this.schemaQuestionsDiet.NoComments = false;
            this.schemaQuestionsDiet.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsDiet, true);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietBodyImage);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietUnhealthy);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietWeightChange);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietSkipsMeals);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietEatingDisorder);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietExcessiveExercise);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietInactivity);
            this.schemaQuestionsDiet.Questions.Add(this.schemaQuestionDietOther);
            this.schemaQuestionsDiet.Referred = false;
            this.schemaQuestionsDiet.Size = new System.Drawing.Size(680, 106);
            this.schemaQuestionsDiet.TabIndex = 31;
            this.schemaQuestionsDiet.Title = "Spisning, kost og motion";
            // 
            // schemaQuestionDietBodyImage
            // 
            this.schemaQuestionDietBodyImage.Text = "Kropsopfattelse";
            // 
            // schemaQuestionDietUnhealthy
            // 
            this.schemaQuestionDietUnhealthy.Text = "Usunde kostvaner";
            // 
            // schemaQuestionDietWeightChange
            // 
            this.schemaQuestionDietWeightChange.Text = "Pludselig vægtændring";
            // 
            // schemaQuestionDietSkipsMeals
            // 
            this.schemaQuestionDietSkipsMeals.Text = "Springer måltider over";
            // 
            // schemaQuestionDietEatingDisorder
            // 
            this.schemaQuestionDietEatingDisorder.Text = "Spiseforstyrrelse";
            // 
            // schemaQuestionDietExcessiveExercise
            // 
            this.schemaQuestionDietExcessiveExercise.Text = "Overdreven motion";
            // 
            // schemaQuestionDietInactivity
            // 
            this.schemaQuestionDietInactivity.Text = "Inaktivitet";
            // 
            // schemaQuestionDietOther
            // 
            this.schemaQuestionDietOther.Text = "Andet";
            // 
            // schemaQuestionsWellBeing
            // 
            this.schemaQuestionsWellBeing.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestionsWellBeing.Comments = "";
            this.schemaQuestionsWellBeing.Location = new System.Drawing.Point(0, 290);
            this.schemaQuestionsWellBeing.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsWellBeing.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsWellBeing.MinimumSize = new System.Drawing.Size(680, 106);
            this.schemaQuestionsWellBeing.Name = "schemaQuestionsWellBeing";
            this.schemaQuestionsWellBeing.NoComments = false;
            this.schemaQuestionsWellBeing.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsWellBeing, true);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingHome);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingSchool);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingOthers);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingOther);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingExposedToViolence);
            this.schemaQuestionsWellBeing.Questions.Add(this.schemaQuestionWellBeingPerformsViolence);
            this.schemaQuestionsWellBeing.Referred = false;
            this.schemaQuestionsWellBeing.Size = new System.Drawing.Size(680, 106);
            this.schemaQuestionsWellBeing.TabIndex = 32;
            this.schemaQuestionsWellBeing.Title = "Trivsel";
            // 
            // schemaQuestionWellBeingHome
            // 
            this.schemaQuestionWellBeingHome.Text = "Trivsel i hjemmet";
            // 
            // schemaQuestionWellBeingSchool
            // 
            this.schemaQuestionWellBeingSchool.Text = "Trivsel i skolen";
            // 
            // schemaQuestionWellBeingOthers
            // 
            this.schemaQuestionWellBeingOthers.Text = "Trivsel ift. jævnaldrende";
            // 
            // schemaQuestionWellBeingOther
            // 
            this.schemaQuestionWellBeingOther.Text = "Andet";
            // 
            // schemaQuestionWellBeingExposedToViolence
            // 
            this.schemaQuestionWellBeingExposedToViolence.Text = "Udsat for fysisk/psykisk trusler og/eller vold";
            // 
            // schemaQuestionWellBeingPerformsViolence
            // 
            this.schemaQuestionWellBeingPerformsViolence.Text = "Udøver selv fysisk/psykisk trusler og/eller vold";
            // 
            // schemaQuestionsSexualBehaviour
            // 
            this.schemaQuestionsSexualBehaviour.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestionsSexualBehaviour.Comments = "";
            this.schemaQuestionsSexualBehaviour.Location = new System.Drawing.Point(0, 396);
            this.schemaQuestionsSexualBehaviour.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsSexualBehaviour.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsSexualBehaviour.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestionsSexualBehaviour.Name = "schemaQuestionsSexualBehaviour";
            this.schemaQuestionsSexualBehaviour.NoComments = false;
            this.schemaQuestionsSexualBehaviour.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsSexualBehaviour, true);
            this.schemaQuestionsSexualBehaviour.Questions.Add(this.schemaQuestionSexualBehaviourNoKnowledge);
            this.schemaQuestionsSexualBehaviour.Questions.Add(this.schemaQuestionSexualBehaviourRiskBehaviour);
            this.schemaQuestionsSexualBehaviour.Questions.Add(this.schemaQuestionSexualBehaviourPressure);
            this.schemaQuestionsSexualBehaviour.Questions.Add(this.schemaQuestionSexualBehaviourOther);
            this.schemaQuestionsSexualBehaviour.Questions.Add(this.schemaQuestionSexualBehaviourPerformsPressure);
            this.schemaQuestionsSexualBehaviour.Referred = false;
            this.schemaQuestionsSexualBehaviour.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestionsSexualBehaviour.TabIndex = 33;
            this.schemaQuestionsSexualBehaviour.Title = "Seksuel adfærd";
            // 
            // schemaQuestionSexualBehaviourNoKnowledge
            // 
            this.schemaQuestionSexualBehaviourNoKnowledge.Text = "Manglende viden";
            // 
            // schemaQuestionSexualBehaviourRiskBehaviour
            // 
            this.schemaQuestionSexualBehaviourRiskBehaviour.Text = "Risikoadfærd";
            // 
            // schemaQuestionSexualBehaviourPressure
            // 
            this.schemaQuestionSexualBehaviourPressure.Text = "Udsat for pres/krænkelser";
            // 
            // schemaQuestionSexualBehaviourOther
            // 
            this.schemaQuestionSexualBehaviourOther.Text = "Andet";
            // 
            // schemaQuestionSexualBehaviourPerformsPressure
            // 
            this.schemaQuestionSexualBehaviourPerformsPressure.Text = "Udsætter andre for pres/krænkelser";
            // 
            // schemaQuestionsAddictions
            // 
            this.schemaQuestionsAddictions.BackColor = System.Drawing.SystemColors.Control;
            this.schemaQuestionsAddictions.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.White;
            this.schemaQuestionsAddictions.Comments = "";
            this.schemaQuestionsAddictions.Location = new System.Drawing.Point(0, 480);
            this.schemaQuestionsAddictions.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsAddictions.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsAddictions.MinimumSize = new System.Drawing.Size(680, 84);
            this.schemaQuestionsAddictions.Name = "schemaQuestionsAddictions";
            this.schemaQuestionsAddictions.NoComments = false;
            this.schemaQuestionsAddictions.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsAddictions, true);
            this.schemaQuestionsAddictions.Questions.Add(this.schemaQuestionsAddictionsTobacco);
            this.schemaQuestionsAddictions.Questions.Add(this.schemaQuestionsAddictionsAlcohol);
            this.schemaQuestionsAddictions.Questions.Add(this.schemaQuestionsAddictionsOtherDrugs);
            this.schemaQuestionsAddictions.Referred = false;
            this.schemaQuestionsAddictions.Size = new System.Drawing.Size(680, 84);
            this.schemaQuestionsAddictions.TabIndex = 34;
            this.schemaQuestionsAddictions.Title = "Tobak, Alkohol, andre rusmidler";
            // 
            // schemaQuestionsAddictionsTobacco
            // 
            this.schemaQuestionsAddictionsTobacco.Text = "Tobak";
            // 
            // schemaQuestionsAddictionsAlcohol
            // 
            this.schemaQuestionsAddictionsAlcohol.Text = "Alkohol";
            // 
            // schemaQuestionsAddictionsOtherDrugs
            // 
            this.schemaQuestionsAddictionsOtherDrugs.Text = "Andre rusmidler";
            // 
            // schemaQuestionsMentalHealth
            // 
            this.schemaQuestionsMentalHealth.BackgroundColor = PrireRel.ObdeRa.Controls.SchemaQuestions.BackgroundColors.Green;
            this.schemaQuestionsMentalHealth.Comments = "";
            this.schemaQuestionsMentalHealth.Location = new System.Drawing.Point(0, 564);
            this.schemaQuestionsMentalHealth.Margin = new System.Windows.Forms.Padding(0);
            this.schemaQuestionsMentalHealth.MaximumSize = new System.Drawing.Size(0, 84);
            this.schemaQuestionsMentalHealth.MinimumSize = new System.Drawing.Size(680, 150);
            this.schemaQuestionsMentalHealth.Name = "schemaQuestionsMentalHealth";
            this.schemaQuestionsMentalHealth.NoComments = false;
            this.schemaQuestionsMentalHealth.NotDiscussed = false;
            this.guiWatcher1.SetNotifyOnChange(this.schemaQuestionsMentalHealth, true);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthStress);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthVulnerability);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthAnxiety);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthDepressiveThoughts);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthMentalDisease);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthBully);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthNobodyToTalkTo);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthLife);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthBehaviouralProblems);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthHarmSelf);
            this.schemaQuestionsMentalHealth.Questions.Add(this.schemaQuestionMentalHealthOther);
            this.schemaQuestionsMentalHealth.Referred = false;
            this.schemaQuestionsMentalHealth.Size = new System.Drawing.Size(680, 150);
            this.schemaQuestionsMentalHealth.TabIndex = 35;
            this.schemaQuestionsMentalHealth.Title = "Mental sundhed";
            // 
            // schemaQuestionMentalHealthStress
            // 
            this.schemaQuestionMentalHealthStress.Text = "Stress";
            // 
            // schemaQuestionMentalHealthVulnerability
            // 
            this.schemaQuestionMentalHealthVulnerability.Text = "Psykisk sårbarhed";
            // 
            // schemaQuestionMentalHealthAnxiety
            // 
            this.schemaQuestionMentalHealthAnxiety.Text = "Angst";
            // 
            // schemaQuestionMentalHealthDepressiveThoughts
            // 
            this.schemaQuestionMentalHealthDepressiveThoughts.Text = "Depressive tanker";
            // 
            // schemaQuestionMentalHealthMentalDisease
            // 
            this.schemaQuestionMentalHealthMentalDisease.Text = "Diagnosticeret psykisk sygdom";
            // 
            // schemaQuestionMentalHealthBully
            // 
            this.schemaQuestionMentalHealthBully.Text = "Mobning / krænkende adfærd";
            // 
            // schemaQuestionMentalHealthNobodyToTalkTo
            // 
            this.schemaQuestionMentalHealthNobodyToTalkTo.Text = "Ingen at tale med om svære ting / ensomhed";
            // 
            // schemaQuestionMentalHealthLife
            // 
            this.schemaQuestionMentalHealthLife.Text = "Ikke at kunne overkomme sit liv";
            // 
            // schemaQuestionMentalHealthBehaviouralProblems
            // 
            this.schemaQuestionMentalHealthBehaviouralProblems.Text = "Adfærdsvanskeligheder";
            // 
            // schemaQuestionMentalHealthHarmSelf
            // 
            this.schemaQuestionMentalHealthHarmSelf.Text = "Selvskadende adfærd";
            // 
            // schemaQuestionMentalHealthOther
            // 
            this.schemaQuestionMentalHealthOther.Text = "Andet";
            // 
            // panelColumnDesctiptions
            // 
            this.panelColumnDesctiptions.Controls.Add(this.panel8);
            this.panelColumnDesctiptions.Controls.Add(this.panel12);
            this.panelColumnDesctiptions.Controls.Add(this.panel9);
            this.panelColumnDesctiptions.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelColumnDesctiptions.Location = new System.Drawing.Point(0, 48);
            this.panelColumnDesctiptions.Margin = new System.Windows.Forms.Padding(0);
            this.panelColumnDesctiptions.Name = "panelColumnDesctiptions";
            this.panelColumnDesctiptions.Size = new System.Drawing.Size(680, 40);
            this.panelColumnDesctiptions.TabIndex = 43;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.labelIntroductorySchoolingInstructionComments);
            this.panel8.Location = new System.Drawing.Point(144, 0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(464, 40);
            this.panel8.TabIndex = 5;
            // 
            // labelIntroductorySchoolingInstructionComments
            // 
            this.labelIntroductorySchoolingInstructionComments.BackColor = System.Drawing.Color.Transparent;
            this.labelIntroductorySchoolingInstructionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelIntroductorySchoolingInstructionComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelIntroductorySchoolingInstructionComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelIntroductorySchoolingInstructionComments.Location = new System.Drawing.Point(80, 8);
            this.labelIntroductorySchoolingInstructionComments.Name = "labelIntroductorySchoolingInstructionComments";
            this.labelIntroductorySchoolingInstructionComments.Size = new System.Drawing.Size(296, 16);
            this.labelIntroductorySchoolingInstructionComments.TabIndex = 0;
            this.labelIntroductorySchoolingInstructionComments.Text = "Bemærkninger = et eller flere kryds i denne kolonne";
            // 
            // panel12
            // 
            this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.labelReferral);
            this.panel12.Location = new System.Drawing.Point(608, 0);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(72, 40);
            this.panel12.TabIndex = 6;
            // 
            // labelReferral
            // 
            this.labelReferral.BackColor = System.Drawing.Color.Transparent;
            this.labelReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelReferral.Location = new System.Drawing.Point(16, 12);
            this.labelReferral.Name = "labelReferral";
            this.labelReferral.Size = new System.Drawing.Size(44, 16);
            this.labelReferral.TabIndex = 0;
            this.labelReferral.Text = "Henvist";
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.labelIntroductorySchoolingInstruction);
            this.panel9.Location = new System.Drawing.Point(0, 0);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(144, 40);
            this.panel9.TabIndex = 4;
            // 
            // labelIntroductorySchoolingInstruction
            // 
            this.labelIntroductorySchoolingInstruction.BackColor = System.Drawing.Color.Transparent;
            this.labelIntroductorySchoolingInstruction.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelIntroductorySchoolingInstruction.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelIntroductorySchoolingInstruction.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelIntroductorySchoolingInstruction.Location = new System.Drawing.Point(8, 8);
            this.labelIntroductorySchoolingInstruction.Name = "labelIntroductorySchoolingInstruction";
            this.labelIntroductorySchoolingInstruction.Size = new System.Drawing.Size(112, 24);
            this.labelIntroductorySchoolingInstruction.TabIndex = 0;
            this.labelIntroductorySchoolingInstruction.Text = "Normale forhold = kryds i denne kolonne";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelctrlEightMonthVisitContinuationNote);
            this.panelBottom.Controls.Add(this.labelctrlEightMonthVisitConclusion);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 652);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 48);
            this.panelBottom.TabIndex = 2;
            // 
            // labelctrlEightMonthVisitContinuationNote
            // 
            this.labelctrlEightMonthVisitContinuationNote.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitContinuationNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitContinuationNote.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlEightMonthVisitContinuationNote.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitContinuationNote.Location = new System.Drawing.Point(8, 24);
            this.labelctrlEightMonthVisitContinuationNote.Name = "labelctrlEightMonthVisitContinuationNote";
            this.labelctrlEightMonthVisitContinuationNote.Size = new System.Drawing.Size(460, 16);
            this.labelctrlEightMonthVisitContinuationNote.TabIndex = 4;
            this.labelctrlEightMonthVisitContinuationNote.Text = "Bemærkninger overført til kontinuationsnotat fra dags dato";
            // 
            // labelctrlEightMonthVisitConclusion
            // 
            this.labelctrlEightMonthVisitConclusion.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEightMonthVisitConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEightMonthVisitConclusion.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlEightMonthVisitConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEightMonthVisitConclusion.Location = new System.Drawing.Point(8, 8);
            this.labelctrlEightMonthVisitConclusion.Name = "labelctrlEightMonthVisitConclusion";
            this.labelctrlEightMonthVisitConclusion.Size = new System.Drawing.Size(417, 16);
            this.labelctrlEightMonthVisitConclusion.TabIndex = 3;
            this.labelctrlEightMonthVisitConclusion.Text = "Vejledning og konklusion skrives i kontinuationen";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.Enabled = false;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(584, 16);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 2;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.simpleDateTimePickerExaminationDate);
            this.panelTop.Controls.Add(this.labelIntroductorySchoolingationTactileSensingGrade);
            this.panelTop.Controls.Add(this.checkBox9thGrade);
            this.panelTop.Controls.Add(this.checkBox8thGrade);
            this.panelTop.Controls.Add(this.labelValidatingClassLevel);
            this.panelTop.Controls.Add(this.labelDocumentedBy);
            this.panelTop.Controls.Add(this.labelDocumentedValue);
            this.panelTop.Controls.Add(this.labelDocumented);
            this.panelTop.Controls.Add(this.labelDocumentedByValue);
            this.panelTop.Controls.Add(this.labelctrlFourMonthVisitVisitationdate);
            this.panelTop.Controls.Add(this.labelctrlFourMonthVisitC);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Margin = new System.Windows.Forms.Padding(0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 48);
            this.panelTop.TabIndex = 0;
            // 
            // simpleDateTimePickerExaminationDate
            // 
            this.simpleDateTimePickerExaminationDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerExaminationDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerExaminationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerExaminationDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerExaminationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerExaminationDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerExaminationDate.FourDigitYear = false;
            this.simpleDateTimePickerExaminationDate.Location = new System.Drawing.Point(122, 23);
            this.simpleDateTimePickerExaminationDate.Name = "simpleDateTimePickerExaminationDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerExaminationDate, true);
            this.simpleDateTimePickerExaminationDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerExaminationDate.TabIndex = 6;
            this.simpleDateTimePickerExaminationDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelIntroductorySchoolingationTactileSensingGrade
            // 
            this.labelIntroductorySchoolingationTactileSensingGrade.BackColor = System.Drawing.Color.Transparent;
            this.labelIntroductorySchoolingationTactileSensingGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelIntroductorySchoolingationTactileSensingGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelIntroductorySchoolingationTactileSensingGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelIntroductorySchoolingationTactileSensingGrade.Location = new System.Drawing.Point(272, 24);
            this.labelIntroductorySchoolingationTactileSensingGrade.Name = "labelIntroductorySchoolingationTactileSensingGrade";
            this.labelIntroductorySchoolingationTactileSensingGrade.Size = new System.Drawing.Size(64, 16);
            this.labelIntroductorySchoolingationTactileSensingGrade.TabIndex = 15;
            this.labelIntroductorySchoolingationTactileSensingGrade.Text = "Klassetrin";
            // 
            // checkBox9thGrade
            // 
            this.checkBox9thGrade.BackColor = System.Drawing.Color.Transparent;
            this.checkBox9thGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox9thGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox9thGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox9thGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBox9thGrade.Location = new System.Drawing.Point(398, 22);
            this.checkBox9thGrade.Name = "checkBox9thGrade";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox9thGrade, true);
            this.checkBox9thGrade.Size = new System.Drawing.Size(56, 16);
            this.checkBox9thGrade.TabIndex = 17;
            this.checkBox9thGrade.Text = "9. kl.";
            this.checkBox9thGrade.UseVisualStyleBackColor = false;
            this.checkBox9thGrade.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBox8thGrade
            // 
            this.checkBox8thGrade.BackColor = System.Drawing.Color.Transparent;
            this.checkBox8thGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox8thGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox8thGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox8thGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBox8thGrade.Location = new System.Drawing.Point(342, 22);
            this.checkBox8thGrade.Name = "checkBox8thGrade";
            this.guiWatcher1.SetNotifyOnChange(this.checkBox8thGrade, true);
            this.checkBox8thGrade.Size = new System.Drawing.Size(74, 16);
            this.checkBox8thGrade.TabIndex = 16;
            this.checkBox8thGrade.Tag = "Udskoling 8 klasse";
            this.checkBox8thGrade.Text = "8. kl.";
            this.checkBox8thGrade.UseVisualStyleBackColor = false;
            this.checkBox8thGrade.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelValidatingClassLevel
            // 
            this.labelValidatingClassLevel.BackColor = System.Drawing.Color.Transparent;
            this.labelValidatingClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidatingClassLevel.ForeColor = System.Drawing.Color.Black;
            this.labelValidatingClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidatingClassLevel.Location = new System.Drawing.Point(238, 24);
            this.labelValidatingClassLevel.Name = "labelValidatingClassLevel";
            this.labelValidatingClassLevel.Size = new System.Drawing.Size(10, 16);
            this.labelValidatingClassLevel.TabIndex = 14;
            // 
            // labelDocumentedBy
            // 
            this.labelDocumentedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelDocumentedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDocumentedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDocumentedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDocumentedBy.Location = new System.Drawing.Point(424, 8);
            this.labelDocumentedBy.Name = "labelDocumentedBy";
            this.labelDocumentedBy.Size = new System.Drawing.Size(28, 16);
            this.labelDocumentedBy.TabIndex = 3;
            this.labelDocumentedBy.Text = "Af";
            // 
            // labelDocumentedValue
            // 
            this.labelDocumentedValue.BackColor = System.Drawing.Color.Transparent;
            this.labelDocumentedValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDocumentedValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDocumentedValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDocumentedValue.Location = new System.Drawing.Point(344, 8);
            this.labelDocumentedValue.Name = "labelDocumentedValue";
            this.labelDocumentedValue.Size = new System.Drawing.Size(72, 16);
            this.labelDocumentedValue.TabIndex = 2;
            this.labelDocumentedValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelDocumented
            // 
            this.labelDocumented.BackColor = System.Drawing.Color.Transparent;
            this.labelDocumented.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDocumented.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDocumented.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDocumented.Location = new System.Drawing.Point(272, 8);
            this.labelDocumented.Name = "labelDocumented";
            this.labelDocumented.Size = new System.Drawing.Size(72, 16);
            this.labelDocumented.TabIndex = 1;
            this.labelDocumented.Text = "Opret dato";
            // 
            // labelDocumentedByValue
            // 
            this.labelDocumentedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelDocumentedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDocumentedByValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDocumentedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDocumentedByValue.Location = new System.Drawing.Point(456, 8);
            this.labelDocumentedByValue.Name = "labelDocumentedByValue";
            this.labelDocumentedByValue.Size = new System.Drawing.Size(160, 16);
            this.labelDocumentedByValue.TabIndex = 4;
            this.labelDocumentedByValue.Text = "Login-navn";
            // 
            // labelctrlFourMonthVisitVisitationdate
            // 
            this.labelctrlFourMonthVisitVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlFourMonthVisitVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlFourMonthVisitVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrlFourMonthVisitVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlFourMonthVisitVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelctrlFourMonthVisitVisitationdate.Name = "labelctrlFourMonthVisitVisitationdate";
            this.labelctrlFourMonthVisitVisitationdate.Size = new System.Drawing.Size(112, 16);
            this.labelctrlFourMonthVisitVisitationdate.TabIndex = 5;
            this.labelctrlFourMonthVisitVisitationdate.Text = "Undersøgelsesdato";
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
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // LeavingSchoolControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelColumnDesctiptions);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "LeavingSchoolControl";
            this.Size = new System.Drawing.Size(680, 700);
            this.flowLayoutPanel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelMid.ResumeLayout(false);
            this.panelColumnDesctiptions.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Prepares the control for a new entry: it clears every validation marker and sets the
        /// examination date to today. Grades and answers are left as they are, so call it on a
        /// fresh control rather than to blank one that has already been filled.
        /// </summary>
        internal void initializeGUI()
        {
            this.ResetValidationLabels();
            this.simpleDateTimePickerExaminationDate.Value = DateTime.Today;
        }

        /// <summary>
        /// Only 8 and 9 have an effect; any other value, for example 7 or 0, falls into the empty
        /// default and changes nothing. The method only ever ticks a box and never clears one; if
        /// guiWatcher1 reports the change, its handler unticks the other box.
        /// </summary>
        internal void SetClassLevel(int classLevel)
        {
            switch (classLevel)
            {
                default:
                    break;
                case 8:
                    this.checkBox8thGrade.Checked = true;
                    break;
                case 9:
                    this.checkBox9thGrade.Checked = true;
                    break;
            }
        }

        /// <summary>
        /// Forwards the click to Save with the button as sender; with no subscribers the null check
        /// makes the click do nothing.
        /// </summary>
        private void buttonSave_Click(object sender, EventArgs e)
        {
            if (Save != null)
                Save(sender, e);
        }

        /// <summary>
        /// Runs for every change on a registered control. It first notifies the host, then enforces
        /// that ticking one grade box unticks the other.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // Unsubscribes before changing the other checkbox. That checkbox is also watched, so
            // without this its change would re-enter this handler and raise ContentChanged a
            // second time.
            guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;
            try
            {
                // Called before the grade rule below, so host handlers run while the old grade box
                // may still be ticked.
                if (ContentChanged != null)
                {
                    ContentChanged(sender, e);
                }


                // Example: with 9th ticked, the user ticks 8th. The host is notified, 9th is
                // unticked, and no nested call follows because the handler is detached. Unticking
                // a box (Checked false) matches neither branch, so both boxes may end up unticked.
                if (sender == checkBox8thGrade &&  checkBox8thGrade.Checked)
                {
                    checkBox9thGrade.Checked = false;
                    // The early returns are inside the try block, so the finally below still
                    // reattaches the handler.
                    return;
                }

                if (sender == checkBox9thGrade &&  checkBox9thGrade.Checked)
                {
                    checkBox8thGrade.Checked = false;
                    return;
                }
            }
            finally
            {
                // Reattaches in finally, so a ContentChanged subscriber that throws does not leave
                // the watcher permanently disconnected from this control.
                guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;
            }
        }

        /// <summary>
        /// Decides whether saving is offered. For an existing object (non-null) the button is
        /// enabled only if UIHelper.AllowJournalEdit accepts obj.Documented and hasContentChanged
        /// is true. If the edit is refused, the button stays disabled even with changes. For a null
        /// object the button simply follows hasContentChanged.
        /// </summary>
        internal void ConfigureSchemaSaveOption(LeavingSchoolSchemaDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                    {
                        buttonSave.Enabled = true;
                    }
                    else
                        buttonSave.Enabled = false;
                }
                else
                    buttonSave.Enabled = false;
            }
            else buttonSave.Enabled = hasContentChanged;
        }

        #region FIll GUI

        /// <summary>
        /// obj must not be null; its DocumentedBy is read on the first line. The lookup result is
        /// cast directly, so it must be a DentistObject or null: any other type throws
        /// InvalidCastException before a control is filled.
        /// </summary>
        internal void FillGUI(LeavingSchoolSchemaDataObject obj)
        {           
            DentistObject dentist = (DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());
            // A missing person does not stop the fill; the creator label shows "?" and a warning
            // is logged with the id.
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                this.labelDocumentedByValue.Text = "?";
            }
            else
            {
                this.labelDocumentedByValue.Text = dentist.Initials;
            }

            // Shown as two-digit day and month and four-digit year, separated by hyphens,
            // replacing the DD-MM-ÅÅÅÅ placeholder text.
            this.labelDocumentedValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            // Overwrites the value set by initializeGUI, so calling FillGUI after initializeGUI
            // keeps the stored date.
            this.simpleDateTimePickerExaminationDate.Value = obj.ExaminationDate;

            // Both boxes are assigned from the stored Grade, so at most one ends up ticked; a
            // Grade that is neither value unticks both.
            this.checkBox8thGrade.Checked = (obj.Grade == LeavingSchoolSchemaDataObject.Grades.EighthGrade);
            this.checkBox9thGrade.Checked = (obj.Grade == LeavingSchoolSchemaDataObject.Grades.NinthGrade);

            // A null reason sets both flags false. Otherwise, exactly one of NoComments and
            // NotDiscussed becomes true, matching the stored enum value. The same pattern repeats
            // for every group below.
            this.schemaQuestionsWellBeing.NoComments = (obj.WellBeingNoAnswerReason != null ? obj.WellBeingNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsWellBeing.NotDiscussed = (obj.WellBeingNoAnswerReason != null ? obj.WellBeingNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsWellBeing.Referred = obj.WellBeingReferred;
            this.schemaQuestionsWellBeing.Comments = obj.WellBeingComments;
            this.schemaQuestionWellBeingHome.Value =obj.WellBeingHome;
            // The names differ here: the data field WellBeingComparedToOthers feeds the control
            // schemaQuestionWellBeingOthers, and FillDataObj maps it back the same way.
            this.schemaQuestionWellBeingOthers.Value =obj.WellBeingComparedToOthers;
            this.schemaQuestionWellBeingSchool.Value =obj.WellBeingSchool;
            this.schemaQuestionWellBeingOther.Value =obj.WellBeingOther;
            this.schemaQuestionWellBeingExposedToViolence.Value =obj.WellBeingExposedToViolence;
            this.schemaQuestionWellBeingPerformsViolence.Value =obj.WellBeingPerformsViolence;

            // Physical well-being group: the same reason, referral and comment handling, then six
            // single answers.
            this.schemaQuestionsPhysicalWellBeing.NoComments = (obj.PhysicalWellBeingNoAnswerReason != null ? obj.PhysicalWellBeingNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsPhysicalWellBeing.NotDiscussed = (obj.PhysicalWellBeingNoAnswerReason != null ? obj.PhysicalWellBeingNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsPhysicalWellBeing.Referred = obj.PhysicalWellBeingReferred;
            this.schemaQuestionsPhysicalWellBeing.Comments = obj.PhysicalWellBeingComments;
            this.schemaQuestionPhysicalWellBeingHeadache.Value =obj.PhysicalWellBeingHeadache;
            this.schemaQuestionPhysicalWellBeingOther.Value =obj.PhysicalWellBeingOther;
            this.schemaQuestionPhysicalWellBeingPeriod.Value =obj.PhysicalWellBeingPeriod;
            this.schemaQuestionPhysicalWellBeingPuperty.Value =obj.PhysicalWellBeingPuperty;
            this.schemaQuestionPhysicalWellBeingSkin.Value =obj.PhysicalWellBeingSkin;
            this.schemaQuestionPhysicalWellBeingStomack.Value =obj.PhysicalWellBeingStomack;

            // Sleep group: three single answers.
            this.schemaQuestionsSleep.NoComments = (obj.SleepNoAnswerReason != null ? obj.SleepNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsSleep.NotDiscussed = (obj.SleepNoAnswerReason != null ? obj.SleepNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsSleep.Referred = obj.SleepReferred;
            this.schemaQuestionsSleep.Comments = obj.SleepComments;
            this.schemaQuestionSleepNotRested.Value =obj.SleepNotRested;
            this.schemaQuestionSleepTired.Value =obj.SleepTired;
            this.schemaQuestionSleepOther.Value =obj.SleepOther;

            // Diet group: eight single answers, including body image.
            this.schemaQuestionsDiet.NoComments = (obj.DietNoAnswerReason != null ? obj.DietNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsDiet.NotDiscussed = (obj.DietNoAnswerReason != null ? obj.DietNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsDiet.Referred = obj.DietReferred;
            this.schemaQuestionsDiet.Comments = obj.DietComments;
            this.schemaQuestionDietEatingDisorder.Value =obj.DietEatingDisorder;
            this.schemaQuestionDietExcessiveExercise.Value =obj.DietExcessiveExercise;
            this.schemaQuestionDietInactivity.Value =obj.DietInactivity;
            this.schemaQuestionDietOther.Value =obj.DietOther;
            this.schemaQuestionDietSkipsMeals.Value =obj.DietSkipsMeals;
            this.schemaQuestionDietUnhealthy.Value =obj.DietUnhealthy;
            this.schemaQuestionDietWeightChange.Value =obj.DietWeightChange;
            this.schemaQuestionDietBodyImage.Value =obj.DietBodyImage;

            // Sexual behaviour group: five answers, covering pressure both suffered and exerted.
            this.schemaQuestionsSexualBehaviour.NoComments = (obj.SexualBehaviourNoAnswerReason != null ? obj.SexualBehaviourNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsSexualBehaviour.NotDiscussed = (obj.SexualBehaviourNoAnswerReason != null ? obj.SexualBehaviourNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsSexualBehaviour.Referred = obj.SexualBehaviourReferred;
            this.schemaQuestionsSexualBehaviour.Comments = obj.SexualBehaviourComments;
            this.schemaQuestionSexualBehaviourNoKnowledge.Value =obj.SexualBehaviourNoKnowledge;
            this.schemaQuestionSexualBehaviourOther.Value =obj.SexualBehaviourOther;
            this.schemaQuestionSexualBehaviourPressure.Value =obj.SexualBehaviourPressure;
            this.schemaQuestionSexualBehaviourRiskBehaviour.Value =obj.SexualBehaviourRiskBehaviour;
            this.schemaQuestionSexualBehaviourPerformsPressure.Value =obj.SexualBehaviourPerformsPressure;

            // Mental health group, the largest, with eleven answers; the Bully, NobodyToTalkTo and
            // HarmSelf lines follow the same one-to-one mapping.
            this.schemaQuestionsMentalHealth.NoComments = (obj.MentalHealthNoAnswerReason != null ? obj.MentalHealthNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsMentalHealth.NotDiscussed = (obj.MentalHealthNoAnswerReason != null ? obj.MentalHealthNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsMentalHealth.Referred = obj.MentalHealthReferred;
            this.schemaQuestionsMentalHealth.Comments = obj.MentalHealthComments;
            this.schemaQuestionMentalHealthAnxiety.Value =obj.MentalHealthAnxiety;
            this.schemaQuestionMentalHealthBehaviouralProblems.Value =obj.MentalHealthBehaviouralProblems;
            this.schemaQuestionMentalHealthDepressiveThoughts.Value =obj.MentalHealthDepressiveThoughts;
            this.schemaQuestionMentalHealthLife.Value =obj.MentalHealthLife;
            this.schemaQuestionMentalHealthMentalDisease.Value =obj.MentalHealthMentalDisease;
            this.schemaQuestionMentalHealthOther.Value =obj.MentalHealthOther;
            this.schemaQuestionMentalHealthStress.Value =obj.MentalHealthStress;
            this.schemaQuestionMentalHealthVulnerability.Value =obj.MentalHealthVulnerability;
            this.schemaQuestionMentalHealthBully.Value = obj.MentalHealthBully;
            this.schemaQuestionMentalHealthNobodyToTalkTo.Value = obj.MentalHealthNobodyToTalkTo;
            this.schemaQuestionMentalHealthHarmSelf.Value = obj.MentalHealthHarmSelf;

            // Addictions group, filled last, although it appears above mental health on screen;
            // the order of these assignments does not matter because each targets a separate
            // control.
            this.schemaQuestionsAddictions.NoComments = (obj.AddictionsNoAnswerReason != null ? obj.AddictionsNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments : false);
            this.schemaQuestionsAddictions.NotDiscussed = (obj.AddictionsNoAnswerReason != null ? obj.AddictionsNoAnswerReason.Value == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed : false);
            this.schemaQuestionsAddictions.Referred = obj.AddictionsReferred;
            this.schemaQuestionsAddictions.Comments = obj.AddictionsComments;
            this.schemaQuestionsAddictionsTobacco.Value =obj.AddictionsTobacco;
            this.schemaQuestionsAddictionsAlcohol.Value =obj.AddictionsAlcohol;
            this.schemaQuestionsAddictionsOtherDrugs.Value =obj.AddictionsOtherDrugs;
        }
        #endregion

        #region Get Data

        /// <summary>
        /// Writes the current control state into the caller's object, field by field, as the
        /// reverse of FillGUI; the object is changed in place and nothing is returned or saved.
        /// </summary>
        internal void FillDataObj(LeavingSchoolSchemaDataObject obj)
        {          
            obj.ExaminationDate = this.simpleDateTimePickerExaminationDate.Value;

            // Grade is written only when a box is ticked. With neither ticked, obj.Grade keeps
            // whatever value it had; if both were ticked, the 9th grade assignment, which comes
            // last, wins.
            if (this.checkBox8thGrade.Checked)
                obj.Grade = LeavingSchoolSchemaDataObject.Grades.EighthGrade;

            if (this.checkBox9thGrade.Checked)
                obj.Grade = LeavingSchoolSchemaDataObject.Grades.NinthGrade;

            // A reason is written only when a flag is set. If neither flag is set the previous
            // reason stays in obj; if both are set, NotDiscussed wins because it is assigned
            // second. The same holds for every group below.
            if (this.schemaQuestionsWellBeing.NoComments)
                obj.WellBeingNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsWellBeing.NotDiscussed)
                obj.WellBeingNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            // Referral, comments and answers are always written, whatever the no-answer flags say.
            obj.WellBeingReferred = this.schemaQuestionsWellBeing.Referred;
            obj.WellBeingComments = this.schemaQuestionsWellBeing.Comments;
            obj.WellBeingHome = this.schemaQuestionWellBeingHome.Value;
            // Reverse of the renamed mapping in FillGUI: the Others control is stored in
            // WellBeingComparedToOthers.
            obj.WellBeingComparedToOthers = this.schemaQuestionWellBeingOthers.Value;
            obj.WellBeingSchool = this.schemaQuestionWellBeingSchool.Value;
            obj.WellBeingOther = this.schemaQuestionWellBeingOther.Value;
            obj.WellBeingExposedToViolence = this.schemaQuestionWellBeingExposedToViolence.Value;
            obj.WellBeingPerformsViolence = this.schemaQuestionWellBeingPerformsViolence.Value;
            
            // Physical well-being group, same rules as above.
            if (this.schemaQuestionsPhysicalWellBeing.NoComments)
                obj.PhysicalWellBeingNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsPhysicalWellBeing.NotDiscussed)
                obj.PhysicalWellBeingNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.PhysicalWellBeingReferred = this.schemaQuestionsPhysicalWellBeing.Referred;
            obj.PhysicalWellBeingComments = this.schemaQuestionsPhysicalWellBeing.Comments;
            obj.PhysicalWellBeingHeadache = this.schemaQuestionPhysicalWellBeingHeadache.Value;
            obj.PhysicalWellBeingOther = this.schemaQuestionPhysicalWellBeingOther.Value;
            obj.PhysicalWellBeingPeriod = this.schemaQuestionPhysicalWellBeingPeriod.Value;
            obj.PhysicalWellBeingPuperty = this.schemaQuestionPhysicalWellBeingPuperty.Value;
            obj.PhysicalWellBeingSkin = this.schemaQuestionPhysicalWellBeingSkin.Value;
            obj.PhysicalWellBeingStomack = this.schemaQuestionPhysicalWellBeingStomack.Value;

            // Sleep group, same rules.
            if (this.schemaQuestionsSleep.NoComments)
                obj.SleepNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsSleep.NotDiscussed)
                obj.SleepNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.SleepReferred = this.schemaQuestionsSleep.Referred;
            obj.SleepComments = this.schemaQuestionsSleep.Comments;
            obj.SleepNotRested = this.schemaQuestionSleepNotRested.Value;
            obj.SleepTired = this.schemaQuestionSleepTired.Value;
            obj.SleepOther = this.schemaQuestionSleepOther.Value;

            // Diet group, same rules.
            if (this.schemaQuestionsDiet.NoComments)
                obj.DietNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsDiet.NotDiscussed)
                obj.DietNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.DietReferred = this.schemaQuestionsDiet.Referred;
            obj.DietComments = this.schemaQuestionsDiet.Comments;
            obj.DietEatingDisorder = this.schemaQuestionDietEatingDisorder.Value;
            obj.DietExcessiveExercise = this.schemaQuestionDietExcessiveExercise.Value;
            obj.DietInactivity = this.schemaQuestionDietInactivity.Value;
            obj.DietOther = this.schemaQuestionDietOther.Value;
            obj.DietSkipsMeals = this.schemaQuestionDietSkipsMeals.Value;
            obj.DietUnhealthy = this.schemaQuestionDietUnhealthy.Value;
            obj.DietWeightChange = this.schemaQuestionDietWeightChange.Value;
            obj.DietBodyImage = this.schemaQuestionDietBodyImage.Value;

            // Sexual behaviour group, same rules.
            if (this.schemaQuestionsSexualBehaviour.NoComments)
                obj.SexualBehaviourNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsSexualBehaviour.NotDiscussed)
                obj.SexualBehaviourNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.SexualBehaviourReferred = this.schemaQuestionsSexualBehaviour.Referred;
            obj.SexualBehaviourComments = this.schemaQuestionsSexualBehaviour.Comments;
            obj.SexualBehaviourNoKnowledge = this.schemaQuestionSexualBehaviourNoKnowledge.Value;
            obj.SexualBehaviourOther = this.schemaQuestionSexualBehaviourOther.Value;
            obj.SexualBehaviourPressure = this.schemaQuestionSexualBehaviourPressure.Value;
            obj.SexualBehaviourRiskBehaviour = this.schemaQuestionSexualBehaviourRiskBehaviour.Value;
            obj.SexualBehaviourPerformsPressure = this.schemaQuestionSexualBehaviourPerformsPressure.Value;

            // Mental health group, same rules.
            if (this.schemaQuestionsMentalHealth.NoComments)
                obj.MentalHealthNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsMentalHealth.NotDiscussed)
                obj.MentalHealthNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.MentalHealthReferred = this.schemaQuestionsMentalHealth.Referred;
            obj.MentalHealthComments = this.schemaQuestionsMentalHealth.Comments;
            obj.MentalHealthAnxiety = this.schemaQuestionMentalHealthAnxiety.Value;
            obj.MentalHealthBehaviouralProblems = this.schemaQuestionMentalHealthBehaviouralProblems.Value;
            obj.MentalHealthDepressiveThoughts = this.schemaQuestionMentalHealthDepressiveThoughts.Value;
            obj.MentalHealthLife = this.schemaQuestionMentalHealthLife.Value;
            obj.MentalHealthMentalDisease = this.schemaQuestionMentalHealthMentalDisease.Value;
            obj.MentalHealthOther = this.schemaQuestionMentalHealthOther.Value;
            obj.MentalHealthStress = this.schemaQuestionMentalHealthStress.Value;
            obj.MentalHealthVulnerability = this.schemaQuestionMentalHealthVulnerability.Value;
            obj.MentalHealthBully = this.schemaQuestionMentalHealthBully.Value;
            obj.MentalHealthNobodyToTalkTo = this.schemaQuestionMentalHealthNobodyToTalkTo.Value;
            obj.MentalHealthHarmSelf = this.schemaQuestionMentalHealthHarmSelf.Value;

            // Addictions group, same rules; it is the last group written.
            if (this.schemaQuestionsAddictions.NoComments)
                obj.AddictionsNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments;

            if (this.schemaQuestionsAddictions.NotDiscussed)
                obj.AddictionsNoAnswerReason = LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed;

            obj.AddictionsReferred = this.schemaQuestionsAddictions.Referred;
            obj.AddictionsComments = this.schemaQuestionsAddictions.Comments;
            obj.AddictionsTobacco = this.schemaQuestionsAddictionsTobacco.Value;
            obj.AddictionsAlcohol = this.schemaQuestionsAddictionsAlcohol.Value;
            obj.AddictionsOtherDrugs = this.schemaQuestionsAddictionsOtherDrugs.Value;

        }
        #endregion

        #region Validation

        /// <summary>
        /// Clears all markers, then asks every group to validate itself. The loop does not stop at
        /// the first failure, so each invalid group can show its own marker in one pass. Returns
        /// true only if every group passes, and also when there are no groups.
        /// </summary>
        internal bool IsValid()
        {            
            this.ResetValidationLabels();
            bool result = true;
            foreach (var uC in this.SchemaQuestions)
            {
                if (!uC.IsValid())
                    result = false;
            }

            return result;
        }

        /// <summary>
        /// Builds a new list on each access from the direct children of flowLayoutPanel1 that are
        /// SchemaQuestions, in their control order. A group placed anywhere else would be missed by
        /// validation, resetting and IsReferred.
        /// </summary>
        internal IEnumerable<SchemaQuestions> SchemaQuestions
        {
            get
            {
                List<SchemaQuestions> schemaQuestions = new List<SchemaQuestions>();
                foreach (var control in this.flowLayoutPanel1.Controls)
                {
                    // Filters out the title label, which shares the flow panel with the groups.
                    if (control is SchemaQuestions)
                        schemaQuestions.Add((SchemaQuestions)control);
                }
                return schemaQuestions;
            }
        }

        /// <summary>
        /// Clears the grade error icon (an empty string removes an ErrorProvider error) and asks
        /// each group to reset its own marker; IsValid and initializeGUI both call it first.
        /// </summary>
        void ResetValidationLabels()
        {
            this.errorProvider1.SetError(this.labelValidatingClassLevel, String.Empty);
            foreach (var uC in this.SchemaQuestions)
            {
                uC.ResetValidationLabel();
            }
        }

        /// <summary>
        /// True as soon as any group has its referral flag set, in flow-panel order; false when
        /// none does or there are no groups.
        /// </summary>
        internal bool IsReferred()
        {
            foreach (var UC in this.SchemaQuestions)
            {
                if (UC.Referred)
                    return true;
            }
            return false;
        }           
        #endregion
        
    }
}
