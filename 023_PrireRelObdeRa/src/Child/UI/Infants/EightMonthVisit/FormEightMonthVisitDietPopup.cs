/*
 * Shows a modal dialog for a child's 8-10 month visit. It loads the newest diet record of the
 * child's active course into the breastfeeding fields and saves any edits as a new record on that
 * course. The constructor builds the controls, then Get_dietDataObject resolves the business
 * manager, course and headers, and FillGUI copies the loaded values into the controls. Each text
 * change and each change of the formula yes/no answer re-runs silent validation, which enables or
 * disables the save button. On save, the fields this form does not show are copied from the
 * previous record (or prepared fresh), the form's fields are written over them, and the new object
 * is saved.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Reflection;
using log4net;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.UI;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.UI.Diet;
using PrireRel.ObdeRa.Child.BM.DietSchema;
using NullableTypes;

namespace PrireRel.ObdeRa.Child.UI.Infants.EightMonthVisit {
	/// <summary>
	/// Popup form that edits the formula and breast-milk fields of the child's diet schema.
	/// </summary>
	public class FormEightMonthVisitDietPopup : Form {
        /// <summary>
        /// Child whose ChildId scopes the business manager; it is also passed to the breast-status
        /// validation.
        /// </summary>
        private ChildObject _childObject;
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Created lazily by Get_dietDataObject and reused afterwards; Save depends on it being
        /// set.
        /// </summary>
        private DietBusinessManager _BM = null;

        /// <summary>
        /// Course that both the loaded record and every saved record belong to.
        /// </summary>
        private JournalSchemaCourseObject _course;
        /// <summary>
        /// First header of the course, or null when the course has no headers yet.
        /// </summary>
        private JournalSchemaDataHeaderObject _createdHeader;
        /// <summary>
        /// Last header of the course; _dietData is loaded from it.
        /// </summary>
        private JournalSchemaDataHeaderObject _lastchangeHeader;
        /// <summary>
        /// Stays null when the course has no headers, so FillGUI shows blank fields and saving
        /// prepares a fresh object.
        /// </summary>
        private JournalSchemaDietDataObject _dietData;

		private System.ComponentModel.IContainer components;
        internal PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.Label label1;
        public PrireRel.ObdeRa.Controls.Button buttonOk;
        public PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietBrastStatusInfantFormula;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusBreastMilkWithoutSuppMonth;
        internal PrireRel.ObdeRa.Controls.Label LabelDietBreastMilkWithoutSupplement;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusInfantFormula;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastStatusBreastWithoutWeek;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastStatusBreastWithoutMonth;
        internal PrireRel.ObdeRa.Controls.Label LabelDietBreastStatusInfantFormulaIfYes;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusBreastMilkWithoutSuppWeek;
        private PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxBreastfeedingAt8Months;
        internal PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxDietBreastfeedingStatus;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastInformulaIfYes;

		public FormEightMonthVisitDietPopup(ChildObject objChild) {
            _childObject = objChild;
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
            // InitializeComponent must run before FillGUI writes to the controls, and this call
            // must run before FillGUI so that _dietData is set.
            Get_dietDataObject();            
            FillGUI();        
		}

        /// <summary>
        /// Fetch the journal intervention results. This requires that we get the course;
        /// a new course is created when there is no active one.
        /// </summary>
        private void Get_dietDataObject() {
            // The manager and course are resolved only on the first call; later calls reload just
            // the headers and the data.
            if (_BM == null)
            {
                log.Debug("New businessManager alliocated for child " + _childObject.ChildId);
                _BM = new DietBusinessManager(_childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                JournalSchemaCourseObject[] courses = _BM.getActiveCourses();

                // With no active course, a new in-progress course is created under the current
                // user.
                if (courses.Length == 0)
                {
                    log.Debug("Allocating new course");
					_course = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Kostskema");
                }
                else
                {
                    log.Debug("Using existing course. Using nr " + 0 + " of " + courses.Length);
                    // When several courses are active, the first one returned is used.
                    _course = courses[0];
                }
            }
            JournalSchemaDataHeaderObject[] headers = _BM.getHeaders(_course);

            if (headers.Length == 0)
            {
                log.Debug("No headers for this course yet");
            }
            else
            {
                log.Debug("Found " + headers.Length + " headers. Using nr 0 for creation");
                _createdHeader = headers[0];
                // Example: with three headers, _createdHeader is headers[0] and the data is loaded
                // from headers[2].
                _lastchangeHeader = headers[headers.Length - 1];
                log.Debug("Loading dataobject for the " + (headers.Length - 1) + "'th header");
                _dietData = (JournalSchemaDietDataObject)_BM.getDataObject(_lastchangeHeader);
            }
        }

        /// <summary>
        /// Fill GUI with information from _dietData.
        /// </summary>        
        private void FillGUI()
        {
            // Blank every field first, so a child with no record shows an empty form.
            TextBoxDietBreastInformulaIfYes.Text = "";
            TextBoxDietBreastStatusBreastWithoutWeek.Text = "";
            TextBoxDietBreastStatusBreastWithoutMonth.Text = "";          
            TextBoxDietBreastInformulaIfYes.Text = "";
            CheckBoxYesNoDietBrastStatusInfantFormula.Value = choices.undetermined;

            if (_dietData != null)
            {
                log.Debug("Setting UI fields from Object");                
                TextBoxDietBreastInformulaIfYes.Text = _dietData.MMEDuringHospitilzationText;
                // A null value becomes an empty box; a value of 4 becomes "4".
                TextBoxDietBreastStatusBreastWithoutWeek.Text = (_dietData.MMEWeeks.IsNull ? "" : _dietData.MMEWeeks.Value + "");
                TextBoxDietBreastStatusBreastWithoutMonth.Text = (_dietData.MMEMonths.IsNull ? "" : _dietData.MMEMonths.Value + "");
                CheckBoxYesNoDietBrastStatusInfantFormula.Value = UIHelper.TristateToChoice(_dietData.MMEDuringHospitilzation);
                // Copied as a nullable boolean, so an unanswered question stays unanswered.
                CheckBoxBreastfeedingAt8Months.NullableBoolean = _dietData.BreastfeedingAt8Months;
            }
            else
            {
                log.Debug("Object was null, so all fields are cleared");
            }
            // Sets the save button to match the values just loaded.
            EnableSaveIfValid();
        }

        /// <summary>
        /// Debug-only helper that writes a control's name and current value.
        /// </summary>
        static private void logField(TextBox tb)
        {
            log.Debug(tb.Name + " : " + tb.Text);
        }

        static private void logField(PrireRel.ObdeRa.Controls.CheckBoxYesNo ctrl)
        {
            log.Debug(ctrl.Name + " + " + ctrl.Value);
        }

        /// <summary>
        /// User clicked the 'Save' or 'Ok' button
        /// </summary>
        public void Save()
        {
            log.Info("User called 'Save' on frmDiet");
            // Each save builds a new data object on the same course instead of changing the loaded
            // one.
            JournalSchemaDietDataObject newData = (JournalSchemaDietDataObject)_BM.newDataObject();
            newData.Course = _course;

            // Previous values are copied first and the form's values second, so the form wins on
            // any field both steps set.
            PrepareSchemaDataForSave(newData, _dietData);
            FillSchemaDataFromGUI(this, newData);

            log.Debug("Saving data");
            _BM.save(newData);
        }
        
        private void buttonCreateClassSave_Click(object sender, EventArgs e)
        {
            // Validates with silent set to false, unlike the live checks in EnableSaveIfValid. The
            // dialog closes with OK only after a successful save.
            if(IsValid(false)) {
                Save();
                this.DialogResult = DialogResult.OK;
                this.Close();
            }
        }

        /// <summary>
        /// The "when" text is editable only while the formula answer is yes. For any other answer
        /// it is cleared, so stale text is never saved with a no or undetermined answer.
        /// </summary>
        private void ctrlCheckBoxYesNoDietBrastStatusInfantFormula_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietBrastStatusInfantFormula.Value == choices.yes)
            {
                TextBoxDietBreastInformulaIfYes.Enabled = true;

            }
            else 
            {
                TextBoxDietBreastInformulaIfYes.Enabled = false;
                // Clearing the text raises TextChanged, which re-runs validation.
                TextBoxDietBreastInformulaIfYes.Text = "";
            }

            EnableSaveIfValid();
        }

        bool IsValid(bool silent)
        {
            // Only the month and week boxes decide validity. The formula text and both yes/no
            // controls do not affect it.
            return DietUIP.ValidateDietBreastStatus(_childObject, TextBoxDietBreastStatusBreastWithoutMonth.Text, TextBoxDietBreastStatusBreastWithoutWeek.Text, silent);
        }

        void EnableSaveIfValid()
        {
            if(IsValid(true)) {
                buttonOk.Enabled = true;
            }
            else {
                buttonOk.Enabled = false;
            }
        }

        /// <summary>
        /// Shared TextChanged handler for all three text boxes.
        /// </summary>
        private void TextBox_TextChanged(object sender, EventArgs e)
        {
            EnableSaveIfValid();
        }

        
        /// <summary>
        /// Fields this form does not edit are carried over from the previous record. Without a
        /// previous record, the helper prepares the new object instead.
        /// </summary>
        private static void PrepareSchemaDataForSave(JournalSchemaDietDataObject newData, JournalSchemaDietDataObject existingData)
        {
            if (existingData != null)
            {
                newData.Text = existingData.Text;
                newData.DifficultiesWithBreastfeedingText = existingData.DifficultiesWithBreastfeedingText;
                newData.PutToBreastWithingTwoHoursText = existingData.PutToBreastWithingTwoHoursText;
                newData.ExperienceWithBreastFeedingText = existingData.ExperienceWithBreastFeedingText;
                newData.MotherWantsToBreastFeedText = existingData.MotherWantsToBreastFeedText;
                newData.IronText = existingData.IronText;
                newData.VitaminsText = existingData.VitaminsText;
                newData.MotherWantsToBreastFeed = existingData.MotherWantsToBreastFeed;
                newData.ExperienceWithBreastFeeding = existingData.ExperienceWithBreastFeeding;
                newData.PutToBreastWithingTwoHours = existingData.PutToBreastWithingTwoHours;
                newData.DifficultiesWithBreastfeeding = existingData.DifficultiesWithBreastfeeding;
                newData.Vitamins = existingData.Vitamins;
                newData.Iron = existingData.Iron;
            }
            else
                ChildUIHelper.PrepareNewJournalSchemaDietDataObject(newData);
        }

        /// <summary>
        /// Writes the form's values into the data object; static, so it reads the controls through
        /// the form argument.
        /// </summary>
        private static void FillSchemaDataFromGUI(FormEightMonthVisitDietPopup form, JournalSchemaDietDataObject data)
        {
            log.Debug("Filling object from screen");

            // The field dump is skipped unless debug logging is on.
            if (log.IsDebugEnabled)
            {
                log.Debug("=====================================");
                logField(form.TextBoxDietBreastInformulaIfYes);
                logField(form.TextBoxDietBreastStatusBreastWithoutWeek);
                logField(form.TextBoxDietBreastStatusBreastWithoutMonth);
                logField(form.CheckBoxYesNoDietBrastStatusInfantFormula);
            }


            /* MME */
            if (form.TextBoxDietBreastStatusBreastWithoutWeek.Text != "")
            {
                data.MMEWeeks = new NullableInt32(int.Parse(form.TextBoxDietBreastStatusBreastWithoutWeek.Text));
            }
            else
            {
                data.MMEWeeks = NullableInt32.Null;
            }

            if (form.TextBoxDietBreastStatusBreastWithoutMonth.Text != "")
                data.MMEMonths = new NullableInt32(int.Parse(form.TextBoxDietBreastStatusBreastWithoutMonth.Text));
            else
                data.MMEMonths = NullableInt32.Null;
            // Empty when the formula answer is not yes, because the ValueChanged handler clears
            // it.
            data.MMEDuringHospitilzationText = form.TextBoxDietBreastInformulaIfYes.Text;
            data.MMEDuringHospitilzation = UIHelper.ChoiceToTristate(form.CheckBoxYesNoDietBrastStatusInfantFormula.Value);
            // The yes/no choice is converted back to a tristate, mirroring the conversion in
            // FillGUI.
            data.BreastfeedingAt8Months = form.CheckBoxBreastfeedingAt8Months.NullableBoolean;

        }

	
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Child components are disposed only on an explicit dispose, not during finalization.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonOk = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxDietBreastfeedingStatus = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxBreastfeedingAt8Months = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.TextBoxDietBreastInformulaIfYes = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxDietBreastStatusBreastWithoutMonth = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxDietBreastStatusBreastWithoutWeek = new PrireRel.ObdeRa.Controls.TextBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietStatusBreastMilkWithoutSuppMonth = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietBreastMilkWithoutSupplement = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietStatusInfantFormula = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietBreastStatusInfantFormulaIfYes = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietStatusBreastMilkWithoutSuppWeek = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoDietBrastStatusInfantFormula = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.groupBoxDietBreastfeedingStatus.SuspendLayout();
            this.SuspendLayout();
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 24);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(440, 24);
            this.label2.TabIndex = 6;
            this.label2.Text = "Ved 8-10 mdr. besøget skal følgende felter udfyldes.";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(458, 16);
            this.label1.TabIndex = 5;
            this.label1.Text = "Kost ved 8-10 mdr. besøget";
            // 
            // buttonOk
            // 
            this.buttonOk.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonOk.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonOk.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonOk.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonOk.Location = new System.Drawing.Point(280, 233);
            this.buttonOk.Name = "buttonOk";
            this.buttonOk.Size = new System.Drawing.Size(80, 20);
            this.buttonOk.TabIndex = 7;
            this.buttonOk.Text = "&Gem";
            this.buttonOk.UseVisualStyleBackColor = false;
            this.buttonOk.Click += new System.EventHandler(this.buttonCreateClassSave_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(368, 233);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCancel.TabIndex = 8;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            // 
            // groupBoxDietBreastfeedingStatus
            // 
            this.groupBoxDietBreastfeedingStatus.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxDietBreastfeedingStatus.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.CheckBoxBreastfeedingAt8Months);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastInformulaIfYes);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastStatusBreastWithoutMonth);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastStatusBreastWithoutWeek);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.label3);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusBreastMilkWithoutSuppMonth);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietBreastMilkWithoutSupplement);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusInfantFormula);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietBreastStatusInfantFormulaIfYes);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusBreastMilkWithoutSuppWeek);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.CheckBoxYesNoDietBrastStatusInfantFormula);
            this.groupBoxDietBreastfeedingStatus.Location = new System.Drawing.Point(0, 43);
            this.groupBoxDietBreastfeedingStatus.Name = "groupBoxDietBreastfeedingStatus";
            this.groupBoxDietBreastfeedingStatus.Size = new System.Drawing.Size(458, 184);
            this.groupBoxDietBreastfeedingStatus.TabIndex = 1;
            this.groupBoxDietBreastfeedingStatus.TabStop = false;
            this.groupBoxDietBreastfeedingStatus.Text = "Ammestatus";
            // 
            // CheckBoxBreastfeedingAt8Months
            // 
            this.CheckBoxBreastfeedingAt8Months.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxBreastfeedingAt8Months.Location = new System.Drawing.Point(361, 146);
            this.CheckBoxBreastfeedingAt8Months.Name = "CheckBoxBreastfeedingAt8Months";
            this.CheckBoxBreastfeedingAt8Months.NullableBoolean = ((bool?)(null));
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxBreastfeedingAt8Months, true);
            this.CheckBoxBreastfeedingAt8Months.NullableValue = ((PrireRel.ObdeRa.Framework.choices?)(null));
            this.CheckBoxBreastfeedingAt8Months.Size = new System.Drawing.Size(88, 21);
            this.CheckBoxBreastfeedingAt8Months.TabIndex = 29;
            this.CheckBoxBreastfeedingAt8Months.UseMorFarLabels = false;
            this.CheckBoxBreastfeedingAt8Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // TextBoxDietBreastInformulaIfYes
            // 
            this.TextBoxDietBreastInformulaIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastInformulaIfYes.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxDietBreastInformulaIfYes.Location = new System.Drawing.Point(96, 52);
            this.TextBoxDietBreastInformulaIfYes.MaxLength = 255;
            this.TextBoxDietBreastInformulaIfYes.Name = "TextBoxDietBreastInformulaIfYes";
            this.TextBoxDietBreastInformulaIfYes.Size = new System.Drawing.Size(347, 19);
            this.TextBoxDietBreastInformulaIfYes.TabIndex = 2;
            this.TextBoxDietBreastInformulaIfYes.TextChanged += new System.EventHandler(this.TextBox_TextChanged);
            // 
            // TextBoxDietBreastStatusBreastWithoutMonth
            // 
            this.TextBoxDietBreastStatusBreastWithoutMonth.BackColor = System.Drawing.Color.White;
            this.TextBoxDietBreastStatusBreastWithoutMonth.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastStatusBreastWithoutMonth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.TextBoxDietBreastStatusBreastWithoutMonth, true);
            this.guiValidator1.SetIsBlankAllowed(this.TextBoxDietBreastStatusBreastWithoutMonth, false);
            this.guiValidator1.SetIsNumber(this.TextBoxDietBreastStatusBreastWithoutMonth, true);
            this.TextBoxDietBreastStatusBreastWithoutMonth.Location = new System.Drawing.Point(354, 108);
            this.TextBoxDietBreastStatusBreastWithoutMonth.MaxLength = 2;
            this.TextBoxDietBreastStatusBreastWithoutMonth.Name = "TextBoxDietBreastStatusBreastWithoutMonth";
            this.TextBoxDietBreastStatusBreastWithoutMonth.Size = new System.Drawing.Size(24, 19);
            this.TextBoxDietBreastStatusBreastWithoutMonth.TabIndex = 3;
            this.TextBoxDietBreastStatusBreastWithoutMonth.TextChanged += new System.EventHandler(this.TextBox_TextChanged);
            // 
            // TextBoxDietBreastStatusBreastWithoutWeek
            // 
            this.TextBoxDietBreastStatusBreastWithoutWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastStatusBreastWithoutWeek.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.TextBoxDietBreastStatusBreastWithoutWeek, true);
            this.guiValidator1.SetIsBlankAllowed(this.TextBoxDietBreastStatusBreastWithoutWeek, false);
            this.guiValidator1.SetIsNumber(this.TextBoxDietBreastStatusBreastWithoutWeek, true);
            this.TextBoxDietBreastStatusBreastWithoutWeek.Location = new System.Drawing.Point(418, 108);
            this.TextBoxDietBreastStatusBreastWithoutWeek.MaxLength = 2;
            this.TextBoxDietBreastStatusBreastWithoutWeek.Name = "TextBoxDietBreastStatusBreastWithoutWeek";
            this.TextBoxDietBreastStatusBreastWithoutWeek.Size = new System.Drawing.Size(24, 19);
            this.TextBoxDietBreastStatusBreastWithoutWeek.TabIndex = 4;
            this.TextBoxDietBreastStatusBreastWithoutWeek.TextChanged += new System.EventHandler(this.TextBox_TextChanged);
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(8, 149);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(296, 15);
            this.label3.TabIndex = 30;
            this.label3.Text = "Ammes delvist ved 8 måneder:";
            // 
            // LabelDietStatusBreastMilkWithoutSuppMonth
            // 
            this.LabelDietStatusBreastMilkWithoutSuppMonth.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Location = new System.Drawing.Point(296, 111);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Name = "LabelDietStatusBreastMilkWithoutSuppMonth";
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Size = new System.Drawing.Size(54, 16);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.TabIndex = 25;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Text = "Måneder";
            // 
            // LabelDietBreastMilkWithoutSupplement
            // 
            this.LabelDietBreastMilkWithoutSupplement.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietBreastMilkWithoutSupplement.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietBreastMilkWithoutSupplement.ForeColor = System.Drawing.Color.Black;
            this.LabelDietBreastMilkWithoutSupplement.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietBreastMilkWithoutSupplement.Location = new System.Drawing.Point(8, 88);
            this.LabelDietBreastMilkWithoutSupplement.Name = "LabelDietBreastMilkWithoutSupplement";
            this.LabelDietBreastMilkWithoutSupplement.Size = new System.Drawing.Size(379, 16);
            this.LabelDietBreastMilkWithoutSupplement.TabIndex = 24;
            this.LabelDietBreastMilkWithoutSupplement.Text = "Modermælk uden tilskud efter udskrivelsen indtil barnets alder:";
            // 
            // LabelDietStatusInfantFormula
            // 
            this.LabelDietStatusInfantFormula.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusInfantFormula.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusInfantFormula.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusInfantFormula.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusInfantFormula.Location = new System.Drawing.Point(8, 32);
            this.LabelDietStatusInfantFormula.Name = "LabelDietStatusInfantFormula";
            this.LabelDietStatusInfantFormula.Size = new System.Drawing.Size(296, 16);
            this.LabelDietStatusInfantFormula.TabIndex = 22;
            this.LabelDietStatusInfantFormula.Text = "Tilskud af MME under indlæggelse";
            // 
            // LabelDietBreastStatusInfantFormulaIfYes
            // 
            this.LabelDietBreastStatusInfantFormulaIfYes.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietBreastStatusInfantFormulaIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietBreastStatusInfantFormulaIfYes.ForeColor = System.Drawing.Color.Black;
            this.LabelDietBreastStatusInfantFormulaIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietBreastStatusInfantFormulaIfYes.Location = new System.Drawing.Point(8, 54);
            this.LabelDietBreastStatusInfantFormulaIfYes.Name = "LabelDietBreastStatusInfantFormulaIfYes";
            this.LabelDietBreastStatusInfantFormulaIfYes.Size = new System.Drawing.Size(81, 16);
            this.LabelDietBreastStatusInfantFormulaIfYes.TabIndex = 9;
            this.LabelDietBreastStatusInfantFormulaIfYes.Text = "Hvis ja, hvornår";
            // 
            // LabelDietStatusBreastMilkWithoutSuppWeek
            // 
            this.LabelDietStatusBreastMilkWithoutSuppWeek.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Location = new System.Drawing.Point(383, 111);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Name = "LabelDietStatusBreastMilkWithoutSuppWeek";
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Size = new System.Drawing.Size(32, 16);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.TabIndex = 26;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Text = "Uger";
            // 
            // CheckBoxYesNoDietBrastStatusInfantFormula
            // 
            this.CheckBoxYesNoDietBrastStatusInfantFormula.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Location = new System.Drawing.Point(361, 24);
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Name = "CheckBoxYesNoDietBrastStatusInfantFormula";
            this.CheckBoxYesNoDietBrastStatusInfantFormula.NullableBoolean = ((bool?)(null));
            this.CheckBoxYesNoDietBrastStatusInfantFormula.NullableValue = ((PrireRel.ObdeRa.Framework.choices?)(null));
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Size = new System.Drawing.Size(88, 21);
            this.CheckBoxYesNoDietBrastStatusInfantFormula.TabIndex = 1;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.UseMorFarLabels = false;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietBrastStatusInfantFormula_ValueChanged);
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // FormEightMonthVisitDietPopup
            // 
            this.AcceptButton = this.buttonOk;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCancel;
            this.ClientSize = new System.Drawing.Size(458, 261);
            this.Controls.Add(this.groupBoxDietBreastfeedingStatus);
            this.Controls.Add(this.buttonOk);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.Name = "FormEightMonthVisitDietPopup";
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Kost";
            this.groupBoxDietBreastfeedingStatus.ResumeLayout(false);
            this.groupBoxDietBreastfeedingStatus.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion
	}
}
