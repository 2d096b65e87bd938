/*
 * Collects a child's leaving-school answers and stores them in two separate records: a health
 * chart entry reached through HealthChartBusinessManager, and the child details object fetched by
 * child id. The constructor loads the details, builds the controls, finds or creates the health
 * chart course and its latest entry, and then copies both records into the controls. The loaded
 * objects stay in fields until Save copies the controls back into them, saves the health chart,
 * updates the details when they were found, and closes the dialog with OK. The "lives with others"
 * answer decides whether its description box is enabled and whether its text is stored.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.School.LeavingSchool
{
    /// <summary>
    /// Asked after the leaving-school form is saved: the "Udskoling" answers of the child's
    /// health chart (illness/handicap, allergy) and of the child's details (where the child lives,
    /// passive smoking). Save stores both and closes with OK; Cancel stores nothing.
    /// </summary>
    public class FormLeavingSchoolPopUp : Form
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private ChildObject _childObject;
        private ChildDetailsObject _childDetailsObject;

        /// <summary>
        /// These are set once in the constructor and reused by buttonSave_Click. _healthChartData
        /// stays null until an existing entry is loaded or Save creates a new one.
        /// </summary>
        private HealthChartBusinessManager _healthChartBusinessManager;
        private JournalSchemaCourseObject _healthChartCourse;
        private JournalSchemaHealthChartDataObject _healthChartData;

        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Label labelTitle;
        private PrireRel.ObdeRa.Controls.Label labelDisabilities;
        internal PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionDisabilities;
        private PrireRel.ObdeRa.Controls.Label labelAllergies;
        internal PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionAllergies;
        private PrireRel.ObdeRa.Controls.Label labelLivesWithParents;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivingWithBothParents;
        private PrireRel.ObdeRa.Controls.Label labelLivesWithMother;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesWithMother;
        private PrireRel.ObdeRa.Controls.Label labelLivesWithFather;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesWithFather;
        private PrireRel.ObdeRa.Controls.Label labelLivesPartTime;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesPartTime;
        private PrireRel.ObdeRa.Controls.Label labelLivesWithOthers;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesWithOthers;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLivesWithOthers;
        private PrireRel.ObdeRa.Controls.Label labelChildrenOfDifferentMarriages;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoChildrenOfDifferentMarriages;
        private PrireRel.ObdeRa.Controls.Label labelPassiveSmoking;
        private PrireRel.ObdeRa.Controls.Choice choicePassiveSmoking;
        private System.Windows.Forms.Panel panelButtons;
        public PrireRel.ObdeRa.Controls.Button buttonSave;
        public PrireRel.ObdeRa.Controls.Button buttonCancel;

        public FormLeavingSchoolPopUp(ChildObject objChild)
        {
            _childObject = objChild;
            // The "as" cast gives null when the lookup returns nothing or another type. In that
            // case both FillGUI and buttonSave_Click skip every details row.
            _childDetailsObject = DataManagerFactory.ChildDetailsDataManager.GetObjectByID(objChild.ChildId.ToString()) as ChildDetailsObject;

            // The controls must exist before FillGUI writes into them, and the health chart entry
            // must be loaded before FillGUI reads it.
            InitializeComponent();

            GetHealthChartDataObject();
            FillGUI();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Rows are spaced by top offset: a YesNoDescription row is resized to 44 pixels high, so
        /// the next row starts 48 pixels lower (28 to 76). The description box sits by hand at 250,
        /// between rows 224 and 278, and starts disabled.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.labelTitle = new PrireRel.ObdeRa.Controls.Label();
            this.labelDisabilities = new PrireRel.ObdeRa.Controls.Label();
            this.yesNoDescriptionDisabilities = new PrireRel.ObdeRa.Controls.YesNoDescription();
            this.labelAllergies = new PrireRel.ObdeRa.Controls.Label();
            this.yesNoDescriptionAllergies = new PrireRel.ObdeRa.Controls.YesNoDescription();
            this.labelLivesWithParents = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoLivingWithBothParents = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelLivesWithMother = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoLivesWithMother = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelLivesWithFather = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoLivesWithFather = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelLivesPartTime = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoLivesPartTime = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelLivesWithOthers = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoLivesWithOthers = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.textBoxLivesWithOthers = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelChildrenOfDifferentMarriages = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxYesNoChildrenOfDifferentMarriages = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelPassiveSmoking = new PrireRel.ObdeRa.Controls.Label();
            this.choicePassiveSmoking = new PrireRel.ObdeRa.Controls.Choice();
            this.panelButtons = new System.Windows.Forms.Panel();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.panelButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new Font("Verdana", 8.25F, FontStyle.Bold);
            this.labelTitle.ForeColor = Color.White;
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new Size(433, 18);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "Helbred og familie ved udskolingen";
            // 
            // health chart rows
            // 
            SetRow(this.labelDisabilities, "labelDisabilities", "Sygdom/handicap", this.yesNoDescriptionDisabilities, "yesNoDescriptionDisabilities", 28, 1);
            this.yesNoDescriptionDisabilities.Size = new Size(115, 44);
            this.yesNoDescriptionDisabilities.TextEnabled = choices.yes;
            SetRow(this.labelAllergies, "labelAllergies", "Allergi", this.yesNoDescriptionAllergies, "yesNoDescriptionAllergies", 76, 2);
            this.yesNoDescriptionAllergies.Size = new Size(115, 44);
            this.yesNoDescriptionAllergies.TextEnabled = choices.yes;
            // 
            // child details rows
            // 
            SetRow(this.labelLivesWithParents, "labelLivesWithParents", "Bor med begge forældre", this.checkBoxYesNoLivingWithBothParents, "checkBoxYesNoLivingWithBothParents", 128, 3);
            SetRow(this.labelLivesWithMother, "labelLivesWithMother", "Bor hos mor", this.checkBoxYesNoLivesWithMother, "checkBoxYesNoLivesWithMother", 152, 4);
            SetRow(this.labelLivesWithFather, "labelLivesWithFather", "Bor hos far", this.checkBoxYesNoLivesWithFather, "checkBoxYesNoLivesWithFather", 176, 5);
            SetRow(this.labelLivesPartTime, "labelLivesPartTime", "Bor hos mor/far på skift", this.checkBoxYesNoLivesPartTime, "checkBoxYesNoLivesPartTime", 200, 6);
            SetRow(this.labelLivesWithOthers, "labelLivesWithOthers", "Bor hos andre", this.checkBoxYesNoLivesWithOthers, "checkBoxYesNoLivesWithOthers", 224, 7);
            this.checkBoxYesNoLivesWithOthers.ValueChanged += new EventHandler(this.checkBoxYesNoLivesWithOthers_ValueChanged);
            // 
            // textBoxLivesWithOthers
            // 
            this.textBoxLivesWithOthers.Font = new Font("Verdana", 7F);
            this.textBoxLivesWithOthers.Location = new Point(307, 250);
            this.textBoxLivesWithOthers.MaxLength = 255;
            this.textBoxLivesWithOthers.Name = "textBoxLivesWithOthers";
            this.textBoxLivesWithOthers.Size = new Size(115, 22);
            this.textBoxLivesWithOthers.TabIndex = 8;
            this.textBoxLivesWithOthers.Enabled = false;
            SetRow(this.labelChildrenOfDifferentMarriages, "labelChildrenOfDifferentMarriages", "Sammenbragt familie", this.checkBoxYesNoChildrenOfDifferentMarriages, "checkBoxYesNoChildrenOfDifferentMarriages", 278, 9);
            SetRow(this.labelPassiveSmoking, "labelPassiveSmoking", "Udsat for passiv rygning i hjemmet", this.choicePassiveSmoking, "choicePassiveSmoking", 304, 10);
            this.choicePassiveSmoking.AutoSize = true;
            this.choicePassiveSmoking.BackColor = Color.White;
            this.choicePassiveSmoking.Choice1Label = "Ja                ";
            this.choicePassiveSmoking.Choice2Label = "Nej";
            this.choicePassiveSmoking.Choice3Label = "Ved ikke";
            this.choicePassiveSmoking.Choice4Label = " ";
            this.choicePassiveSmoking.Size = new Size(80, 56);
            this.choicePassiveSmoking.Value = null;
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.buttonSave);
            this.panelButtons.Controls.Add(this.buttonCancel);
            this.panelButtons.Dock = DockStyle.Bottom;
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new Size(433, 45);
            this.panelButtons.TabIndex = 20;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonSave.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = DialogResult.None;
            this.buttonSave.Location = new Point(209, 10);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new Size(96, 20);
            this.buttonSave.TabIndex = 0;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new EventHandler(this.buttonSave_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.buttonCancel.Location = new Point(317, 10);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new Size(96, 20);
            this.buttonCancel.TabIndex = 1;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // FormLeavingSchoolPopUp
            // 
            this.AcceptButton = this.buttonSave;
            this.CancelButton = this.buttonCancel;
            this.BackColor = Color.White;
            this.ClientSize = new Size(433, 410);
            this.Controls.Add(this.textBoxLivesWithOthers);
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.labelTitle);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.Name = "FormLeavingSchoolPopUp";
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Udskoling";
            this.panelButtons.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        /// <summary>
        /// Lays out one question row. The label sits 4 pixels below the input's top so their texts
        /// line up. For example, top 28 puts the label at (10, 32) and the input at (307, 28). The
        /// input gets a default size of 115 by 24, which callers may override afterwards.
        /// </summary>
        private void SetRow(PrireRel.ObdeRa.Controls.Label label, string labelName, string text, Control input, string inputName, int top, int tabIndex)
        {
            label.BackColor = Color.Transparent;
            label.Font = new Font("Verdana", 7F);
            label.Location = new Point(10, top + 4);
            label.Name = labelName;
            label.Size = new Size(249, 18);
            label.Text = text;
            input.Location = new Point(307, top);
            input.Name = inputName;
            input.Size = new Size(115, 24);
            input.TabIndex = tabIndex;
            this.Controls.Add(label);
            this.Controls.Add(input);
        }

        #endregion

        /// <summary>
        /// Loads the latest health chart entry of the child's active course; a new course is made
        /// when there is no active one.
        /// </summary>
        private void GetHealthChartDataObject()
        {
            _healthChartBusinessManager = new HealthChartBusinessManager(_childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            JournalSchemaCourseObject[] courses = _healthChartBusinessManager.getActiveCourses();
            // With no active course, a new course is made in progress for the current user. That
            // course then has no headers, so _healthChartData stays null.
            if (courses.Length == 0)
                _healthChartCourse = _healthChartBusinessManager.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Helbreds skema");
            else
                _healthChartCourse = courses[0];

            JournalSchemaDataHeaderObject[] headers = _healthChartBusinessManager.getHeaders(_healthChartCourse);
            if (headers.Length > 0)
            {
                // The newest entry is read from the last header. Of three headers, the data comes
                // from headers[2], while headers[0] is recorded as the creation header.
                _healthChartData = (JournalSchemaHealthChartDataObject)_healthChartBusinessManager.getDataObject(headers[headers.Length - 1]);
                if (_healthChartData != null)
                {
                    _healthChartData.HeaderCreated = headers[0];
                    _healthChartData.HeaderLastChanged = headers[headers.Length - 1];
                }
            }
        }

        private void FillGUI()
        {
            if (_healthChartData != null)
            {
                yesNoDescriptionDisabilities.SetValue(_healthChartData.DisabilitiesAndMalformationChildPostSchool, _healthChartData.DisabilitiesAndMalformationReasonChildPostSchool);
                yesNoDescriptionAllergies.SetValue(_healthChartData.AllergiesChildPostSchool, _healthChartData.AllergiesDescriptionChildPostSchool);
            }
            if (_childDetailsObject != null)
            {
                checkBoxYesNoLivingWithBothParents.NullableValue = _childDetailsObject.LivingWithBothParentsPostSchool;
                checkBoxYesNoLivesWithMother.NullableValue = _childDetailsObject.LivingWithMotherPostSchool;
                checkBoxYesNoLivesWithFather.NullableValue = _childDetailsObject.LivingWithFatherPostSchool;
                checkBoxYesNoLivesPartTime.NullableValue = _childDetailsObject.LivingWithBothParentsPartTimePostSchool;
                // The description is written after the answer, whose change handler clears it.
                checkBoxYesNoLivesWithOthers.NullableValue = _childDetailsObject.LivingWithOthersPostSchool;
                // The description is shown only for a yes answer. For any other answer the box
                // keeps the empty text that the change handler left.
                if (_childDetailsObject.LivingWithOthersPostSchool == choices.yes)
                    textBoxLivesWithOthers.Text = _childDetailsObject.LivingWithOthersDescriptionPostSchool;
                checkBoxYesNoChildrenOfDifferentMarriages.NullableValue = _childDetailsObject.ChildOfDifferentMarriagePostSchool;
                choicePassiveSmoking.Value = _childDetailsObject.RiskFactorPassiveSmokingPostSchool;
            }
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            // A new entry is created only when none was loaded. It is attached to the course found
            // at construction, which may be the new one.
            if (_healthChartData == null)
            {
                _healthChartData = (JournalSchemaHealthChartDataObject)_healthChartBusinessManager.newDataObject();
                _healthChartData.Course = _healthChartCourse;
            }
            _healthChartData.DisabilitiesAndMalformationChildPostSchool = yesNoDescriptionDisabilities.Value;
            _healthChartData.DisabilitiesAndMalformationReasonChildPostSchool = yesNoDescriptionDisabilities.textBoxDescription.Text;
            _healthChartData.AllergiesChildPostSchool = yesNoDescriptionAllergies.Value;
            _healthChartData.AllergiesDescriptionChildPostSchool = yesNoDescriptionAllergies.textBoxDescription.Text;
            _healthChartBusinessManager.save(_healthChartData);

            if (_childDetailsObject != null)
            {
                _childDetailsObject.LivingWithBothParentsPostSchool = checkBoxYesNoLivingWithBothParents.NullableValue;
                _childDetailsObject.LivingWithMotherPostSchool = checkBoxYesNoLivesWithMother.NullableValue;
                _childDetailsObject.LivingWithFatherPostSchool = checkBoxYesNoLivesWithFather.NullableValue;
                _childDetailsObject.LivingWithBothParentsPartTimePostSchool = checkBoxYesNoLivesPartTime.NullableValue;
                _childDetailsObject.LivingWithOthersPostSchool = checkBoxYesNoLivesWithOthers.NullableValue;
                // Text typed while the answer was yes is dropped once the answer changes, so the
                // stored description is empty unless the answer is yes.
                _childDetailsObject.LivingWithOthersDescriptionPostSchool = (checkBoxYesNoLivesWithOthers.NullableValue == choices.yes) ? textBoxLivesWithOthers.Text : "";
                _childDetailsObject.ChildOfDifferentMarriagePostSchool = checkBoxYesNoChildrenOfDifferentMarriages.NullableValue;
                _childDetailsObject.RiskFactorPassiveSmokingPostSchool = choicePassiveSmoking.Value;
                // The field takes the object returned by Update, so any later use works on the
                // stored version rather than the edited copy.
                _childDetailsObject = DataManagerFactory.ChildDetailsDataManager.Update(_childDetailsObject) as ChildDetailsObject;
            }
            log.Debug("Leaving-school health chart and child details saved for child " + _childObject.ChildId);

            // On a modal form, setting DialogResult closes it. Save is marked None in the
            // designer, so the dialog closes only after both records have been written. Cancel,
            // also bound to Esc, closes with Cancel and writes nothing.
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// The description box is open only while "lives with others" is yes.
        /// </summary>
        private void checkBoxYesNoLivesWithOthers_ValueChanged(object sender, EventArgs e)
        {
            if (checkBoxYesNoLivesWithOthers.NullableValue == choices.yes)
            {
                textBoxLivesWithOthers.Enabled = true;
            }
            else
            {
                // The text is cleared before the box is disabled, so no hidden description stays
                // behind when the answer changes away from yes.
                textBoxLivesWithOthers.Text = "";
                textBoxLivesWithOthers.Enabled = false;
            }
        }
    }
}
