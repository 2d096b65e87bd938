/*
 * Declares the child controls of a Windows Forms UserControl that lays out a form: panels, labels,
 * check boxes, text boxes, date pickers, a set of validating labels and an ErrorProvider. The
 * class is partial, so these fields are shared with its other part. Construction runs
 * InitializeComponent and then setValidatingLabels, in that order. Dispose releases the components
 * container before handing off to the UserControl base. Most field types are chosen by the using
 * aliases below, so a bare type name here means the PrireRel.ObdeRa.Controls type.
 */
namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    using System.Windows.Forms;
    using PrireRel.ObdeRa.Controls;
    using Button = PrireRel.ObdeRa.Controls.Button;
    using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;
    using Label = PrireRel.ObdeRa.Controls.Label;
    using Panel = PrireRel.ObdeRa.Controls.Panel;
    using TextBox = PrireRel.ObdeRa.Controls.TextBox;

    public partial class IntroductorySchoolingControl : UserControl
    {
        /// <summary>
        /// Panel, Label, CheckBox, Button and TextBox fields resolve to the PrireRel.ObdeRa.Controls
        /// types through the using aliases at the top, not to the Windows Forms types of the same
        /// name.
        /// </summary>
        private Panel panelBottom;
        /// <summary>
        /// panelMid is written with its full Windows Forms name, so it is a plain
        /// System.Windows.Forms.Panel and not the aliased Panel used by panelTop and panelBottom;
        /// changing one to match the other changes its type.
        /// </summary>
        private System.Windows.Forms.Panel panelMid;
        private Panel panelTop;
        private Label labelIntroductorySchoolingCreator;
        private Label labelctrlTwoMonthCreateDate;
        private Label labelIntroductorySchoolingCreatorValue;
        private Label labelIntroductorySchoolingCreateDateValue;
        private Label labelIntroductorySchoolingVisitationdate;
        /// <summary>
        /// GUIWatcher has no alias and no namespace prefix here, so it must resolve through the
        /// PrireRel.ObdeRa.Controls or System.Windows.Forms using directives.
        /// </summary>
        private GUIWatcher guiWatcher1;
        private Panel panel12;
        private Panel panelIntroductorySchoolingMotorFunction1Mid;
        private Panel panel16;
        private Panel panel17;
        private Panel panelIntroductorySchoolingTactileSensingMid;
        private Panel panel30;
        private Panel panel31;
        private Panel panel20;
        private Panel panel8;
        private Panel panel22;
        private Panel panelIntroductorySchoolingLanguageMid;
        private Panel panel9;
        private Panel panelIntroductorySchoolingMotorFunction2Mid;
        private Panel panel2;
        private Panel panel3;
        private Panel panel4;
        private Panel panel5;
        private Label labelReferral;
        /// <summary>
        /// Every check box in this class is the aliased PrireRel.ObdeRa.Controls.CheckBox, so
        /// members called on them come from that type rather than directly from the Windows Forms
        /// check box.
        /// </summary>
        private CheckBox checkBoxIntroductorySchoolingTactileSensingNoComments;
        private Label labelIntroductorySchoolingTactileSensing;
        private CheckBox checkBoxIntroductorySchoolingTactileSensingNotCompleted;
        private Label labelIntroductorySchoolingInstructionComments;
        private Label labelIntroductorySchoolingInstruction;
        /// <summary>
        /// Internal rather than private, so other code in the same assembly can read or set this
        /// date picker directly; narrowing it to private would break any such caller.
        /// </summary>
        internal SimpleDateTimePicker simpleDateTimePickerIntroductorySchoolingVisitationdate;
        private CheckBox checkBoxIntroductorySchoolingLanguageNotObserved;
        private CheckBox checkBoxIntroductorySchoolingLanguageNoComments;
        private Label labelIntroductorySchoolingLanguage;
        private CheckBox checkBoxIntroductorySchoolingLanguageReferral;
        private CheckBox checkBoxIntroductorySchoolingTactileSensing1PointContact;
        private CheckBox checkBoxIntroductorySchoolingTactileSensing2PointContact;
        private CheckBox checkBoxIntroductorySchoolingTactileSensingShapeContact;
        private CheckBox checkBoxIntroductorySchoolingTactileSensingReferral;
        private CheckBox checkBoxIntroductorySchoolingLanguageVocabulary;
        private CheckBox checkBoxIntroductorySchoolingLanguagePronunciation;
        private CheckBox checkBoxIntroductorySchoolingLanguageStammer;
        private CheckBox checkBoxIntroductorySchoolingLanguageAsksQuestions;
        private CheckBox checkBoxTactileZeroGrade;
        private Label labelIntroductorySchoolingMotorFunction2Examination;
        /// <summary>
        /// Each of the two motor-function groups declares its own examination date picker, grade
        /// check boxes, individual/group check boxes and group-count text box, so the two sets are
        /// separate controls with separate state.
        /// </summary>
        internal SimpleDateTimePicker simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate;
        private Label labelIntroductorySchoolingMotorFunction2Grade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2ZeroGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2FirstGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Individual;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Group;
        private Label labelIntroductorySchoolingMotorFunction2NumberInGroup;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2HandGrip;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2HandChosen;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2CatchBall;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2RightLegStanding;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Walking;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Jumping;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Balance;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Running;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2NoComments;
        private Label labelIntroductorySchoolingMotorFunction2;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2Referral;
        private Label labelIntroductorySchoolingMotorFunction1Examination;
        internal SimpleDateTimePicker simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate;
        private Label labelIntroductorySchoolingMotorFunction1Grade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1ZeroGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1FirstGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Individual;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Group;
        private Label labelIntroductorySchoolingMotorFunctionNumber1InGroup;
        /// <summary>
        /// These four labels are internal, unlike the value labels declared further down, which
        /// stay private to this class.
        /// </summary>
        internal Label labelIntroductorySchoolingLastChangedBy;
        internal Label labelIntroductorySchoolingCreatedBy;
        internal Label labelIntroductorySchoolingLastChangedDate;
        internal Label labelIntroductorySchoolingCreatedDate;
        private Button buttonIntroductorySchoolingSave;
        /// <summary>
        /// The aliased TextBox type, like every text box field here that has no namespace prefix.
        /// </summary>
        private TextBox textBoxIntroductorySchoolingMotorFunction1GroupCount;
        /// <summary>
        /// These two headings use PrireRel.Controls.Label, which is a different type from the
        /// aliased Label, so the full name must be kept.
        /// </summary>
        private PrireRel.Controls.Label labelIntroductorySchoolingMotorFunctionHeading;
        private PrireRel.Controls.Label labelSchooldDevelopmentTactileSensingHeading;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1HandGrip;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1HandChosen;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1CatchBall;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1RightLegStanding;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Walking;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Jumping;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Balance;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Running;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1NotCompleted;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1NoComments;
        private Label labelIntroductorySchoolingMotorFunction1;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1Referral;
        private Label labelIntroductorySchoolingTitle;
        private Label labelIntroductorySchoolingationTactileSensingGrade;
        /// <summary>
        /// Like panelMid, this detail panel is declared as the Windows Forms Panel type and does
        /// not go through the alias.
        /// </summary>
        private System.Windows.Forms.Panel panelIntroductorySchoolingDetail;
        private TextBox textBoxIntroductorySchoolingMotorFunction2GroupCount;
        private CheckBox checkBoxTactileFirstGrade;
        private Label labelIntroductorySchoolingLastChangedByValue;
        private Label labelIntroductorySchoolingLastChangedDateValue;
        /// <summary>
        /// The two OtherGrade fields for each motor-function group are declared as a check box and
        /// a text box side by side.
        /// </summary>
        private TextBox textBoxIntroductorySchoolingMotorFunction2OtherGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction2OtherGrade;
        private TextBox textBoxIntroductorySchoolingMotorFunction1OtherGrade;
        private CheckBox checkBoxIntroductorySchoolingMotorFunction1OtherGrade;
        /// <summary>
        /// The validating labels are ordinary aliased Label fields. They are declared here and then
        /// passed to setValidatingLabels once the constructor has run InitializeComponent.
        /// </summary>
        private Label labelValidatingLanguage;
        private Label labelValidatingTactile;
        private Label labelValidatingTactileClassLevel;
        private Label validatingM2IndividualGroupLabel;
        private Label validatingM2ClassLevelLabel;
        private Label validatingM1ClassLevelLabel;
        private Label labelValidatingM1IndividualGroup;
        private Label validatingM2MotorskillsLabel;
        private Label validatingM1MotorskillsLabel;
        /// <summary>
        /// ErrorProvider is the Windows Forms component that shows an error icon beside a control
        /// when it is given a non-empty message for that control.
        /// </summary>
        private ErrorProvider introductorySchoolingErrorProvider;
        private Label labelValidatingTactileIndividualGroup;
        private CheckBox checkBoxTactileIndividual;
        private TextBox textBoxTactileGroupCount;
        private Label label2;
        private CheckBox checkBoxTactileGroup;

        /// <summary>
        /// Container for non-control components. The field has no initializer, so it stays null
        /// unless something assigns it, and Dispose checks for that.
        /// </summary>
        private System.ComponentModel.IContainer components;

        public IntroductorySchoolingControl()
        {
            // None of the fields above has an initializer, so each one holds null until
            // InitializeComponent assigns it.
            InitializeComponent();
            // Runs only after InitializeComponent has returned. Moving this call above it would
            // run setValidatingLabels while the label fields could still be null.
            this.setValidatingLabels();
        }

        protected override void Dispose(bool disposing)
        {
            // The container is disposed only on an explicit Dispose call, where disposing is true,
            // and only if it was ever created. A finalizer-driven call, with disposing false,
            // leaves it alone.
            if (disposing && components != null) { components.Dispose(); }
            // Runs on every path, whether or not the container was disposed, so the UserControl
            // base still releases its own resources and its child controls.
            base.Dispose(disposing);
        }
    }
}
