/*
 * Edits and displays one ADBB schema record. FillGUI copies an ADBBJournalSchemaDataObject into
 * eight ADBBSchemaQuestion controls, the no-fill reason checkboxes and the referral fields, and
 * FillDataObj copies the edited state back into an object the caller supplies. A GUIWatcher sends
 * watched control changes to guiWatcher1_ContentChanged. That handler keeps question answers and
 * the four no-fill reasons mutually exclusive, enables or clears the free-text boxes, and raises
 * ScoreInvalidated and ContentChanged for the host. The host pushes scores back through
 * RefreshADBBScore, sets the save button with ConfigureSchemaSaveOption, checks IsValid, and
 * handles the Save event raised by the save button.
 */
using log4net;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

using PrireRel.General;
using PrireRel.ObdeRa.Child.BM.ADBBSchema;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.ADBBSchema
{
    /// <summary>
    /// ADBBSchemaControl is a user control used to edit and view a single ADBB Schema
    /// (for a single visit) for a child
    /// </summary>
    public class ADBBSchemaControl : UserControl
    {
        /// <summary>
        /// Class-level logger; FillSaveInfo writes a warning through it when the creator id
        /// resolves to no person.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Owns the validator, error provider and watcher created with it in InitializeComponent,
        /// so Dispose releases them together.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        /// <summary>
        /// Raises ContentChanged for every control registered with SetNotifyOnChange(…, true) in
        /// InitializeComponent; ClearSchemaFillValues detaches and reattaches its handler around
        /// bulk changes.
        /// </summary>
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        /// <summary>
        /// Visit date; IsValid flags it when its text cannot parse as a date, and FillDataObj
        /// copies its Value to Visitationsdato.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationonDate;
        private PrireRel.ObdeRa.Controls.Label labelCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelVisitationDate;
        private PrireRel.ObdeRa.Controls.Label labelSchemaTitle;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreateDateValue;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel37;
        private PrireRel.ObdeRa.Controls.Panel panel38;
        private PrireRel.ObdeRa.Controls.Panel panel39;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.Label labelScoreTitle;
        /// <summary>
        /// Total score display, disabled in the designer; it is written only by RefreshADBBScore
        /// and ClearSchemaFillValues.
        /// </summary>
        private PrireRel.ObdeRa.Controls.TextBox textBoxADBBTotalScore;
        /// <summary>
        /// The four NoFill checkboxes (Other, ChildSleeps, DoNotWant, ChildTired) behave as one
        /// choice: checking one unchecks the others in guiWatcher1_ContentChanged.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoFillOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoFillChildSleeps;
        private PrireRel.ObdeRa.Controls.Label labelSummarize;
        /// <summary>
        /// Enabled only while checkBoxNoFillOther is checked; its text is saved as
        /// ADBBSummarizeOtherText only in that state.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxNoFillOtherReason;
        private PrireRel.ObdeRa.Controls.Label labelSummarizeScore;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxReferred;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB2ndTime;
        /// <summary>
        /// The six edition checkboxes are disabled in the designer and only display the stored
        /// ADBBEdition, set by FillSaveInfo.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB1stTime;
        private PrireRel.ObdeRa.Controls.Label labelRefCopyright;
        private System.Windows.Forms.Panel panelDetail;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// Error-icon anchor for the summarize section. If both the Other and the Referred texts
        /// are missing, the Referred message replaces the Other one, because ErrorProvider keeps
        /// one message per control.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelValidatingSummarize;
        /// <summary>
        /// Error-icon anchor for the visit date. Its designer placeholder text is blanked by
        /// setValidatingLabels.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelValidationHeader;
        /// <summary>
        /// Cleared at the start of each IsValid call, so only errors from the latest check stay
        /// visible.
        /// </summary>
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB3rdTime;
        private PrireRel.ObdeRa.Controls.Label labelCpr;
        internal PrireRel.ObdeRa.Controls.Label labelCprValue;
        internal PrireRel.ObdeRa.Controls.Label labelChildNameValue;
        private PrireRel.ObdeRa.Controls.Label labelChildName;
        private PrireRel.ObdeRa.Controls.Panel panel3;
        private PrireRel.ObdeRa.Controls.Label label4;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        private PrireRel.ObdeRa.Controls.Label labelPoints1;
        private PrireRel.ObdeRa.Controls.Label label5;
        private PrireRel.ObdeRa.Controls.Label labelSummarizeDescription;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB6thTime;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB5thTime;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxADBB4thTime;
        private PrireRel.ObdeRa.Controls.Panel panel40;
        private PrireRel.ObdeRa.Controls.Label label9;
        private PrireRel.ObdeRa.Controls.Label label10;
        private PrireRel.ObdeRa.Controls.Panel panelTitle3;
        private PrireRel.ObdeRa.Controls.Label label7;
        private PrireRel.ObdeRa.Controls.Label label8;
        /// <summary>
        /// The eight question controls each hold an Answer and a Score and validate themselves.
        /// Each of FillGUI, FillDataObj, IsValid, setValidatingLabels, RefreshADBBScore and
        /// ClearSchemaFillValues lists all eight by hand, so a new question must be added to each.
        /// </summary>
        private ADBBSchemaQuestion adbbSchemaQuestionEyeContact;
        private ADBBSchemaQuestion adbbSchemaQuestionFacialExpression;
        private ADBBSchemaQuestion adbbSchemaQuestionAttentionInitiationAndFixation;
        private ADBBSchemaQuestion adbbSchemaQuestionRelation;
        private ADBBSchemaQuestion adbbSchemaQuestionReactionTimeRegardingStimulation;
        private ADBBSchemaQuestion adbbSchemaQuestionVocalization;
        private ADBBSchemaQuestion adbbSchemaQuestionSelfStimulatingBehavior;
        private ADBBSchemaQuestion adbbSchemaQuestionGeneralActivityLevel;
        /// <summary>
        /// Enabled only while checkBoxReferred is checked; when loading, a non-empty stored
        /// ADBBSummarizeReferredText is what marks the schema as referred.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxReferredReason;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoFillDoNotWant;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoFillChildTired;

        /// <summary>
        /// Raised from the save button click with the button as sender; the host performs the
        /// actual save.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised after guiWatcher1_ContentChanged has applied its side effects, with the changed
        /// control as sender.
        /// </summary>
        internal event EventHandler ContentChanged;
        /// <summary>
        /// Raised with this control as sender when a question answer changes, so the host can
        /// recompute scores and call RefreshADBBScore.
        /// </summary>
        internal event EventHandler ScoreInvalidated;

        private void buttonSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        /// <summary>
        /// Central handler for all watched controls, branching on which control changed. The
        /// IsAssignableFrom test also treats subclasses of ADBBSchemaQuestion as questions. If the
        /// watcher reports programmatic changes, each Checked = false below re-enters this handler.
        /// The Checked guards make those re-entries do little beyond the Other branch disabling and
        /// clearing its text.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // Any answer change means the child was assessed, so all no-fill reasons are dropped
            // and the host is told the shown scores are stale.
            if (typeof(ADBBSchemaQuestion).IsAssignableFrom(sender.GetType()))
            {
                // Example: with ChildSleeps checked, picking an answer unchecks ChildSleeps. Its
                // branch then sees Checked false, so the new answer is kept rather than cleared.
                ClearSchemaNoFillValues();
                OnScoreInvalidated(EventArgs.Empty);
            }
            else if (sender == checkBoxNoFillDoNotWant)
            {
                // all fill values cleared 
                if (checkBoxNoFillDoNotWant.Checked)
                {
                    // Choosing a reason not to fill in wipes all eight answers, their scores and
                    // the total, keeping answers and no-fill reasons mutually exclusive.
                    ClearSchemaFillValues();

                    // uncheck all other checkboxes
                    checkBoxNoFillOther.Checked = false;
                    checkBoxNoFillChildSleeps.Checked = false;
                    checkBoxNoFillChildTired.Checked = false;
                }
            }
            else if (sender == checkBoxNoFillChildTired)
            {
                // all fill values cleared 
                if (checkBoxNoFillChildTired.Checked)
                {
                    // Same exclusivity rule as the DoNotWant branch, with ChildTired as the kept
                    // reason.
                    ClearSchemaFillValues();

                    // uncheck all other checkboxes
                    checkBoxNoFillOther.Checked = false;
                    checkBoxNoFillChildSleeps.Checked = false;
                    checkBoxNoFillDoNotWant.Checked = false;

                }
            }
            else if (sender == checkBoxNoFillChildSleeps)
            {
                // all fill values cleared 
                if (checkBoxNoFillChildSleeps.Checked)
                {
                    // Same exclusivity rule, with ChildSleeps as the kept reason.
                    ClearSchemaFillValues();

                    // uncheck all other checkboxes
                    checkBoxNoFillOther.Checked = false;
                    checkBoxNoFillChildTired.Checked = false;
                    checkBoxNoFillDoNotWant.Checked = false;

                }
            }
            else if (sender == checkBoxNoFillOther)
            {
                // all fill values cleared 
                if (checkBoxNoFillOther.Checked)
                {
                    // Same clearing as the other reasons; Other additionally opens its reason text
                    // box, which IsValid requires to be non-empty.
                    ClearSchemaFillValues();

                    // enable the referral text field
                    textBoxNoFillOtherReason.Enabled = true;

                    // uncheck all other checkboxes
                    checkBoxNoFillChildSleeps.Checked = false;
                    checkBoxNoFillChildTired.Checked = false;
                    checkBoxNoFillDoNotWant.Checked = false;
                }
                else
                {
                    // clear the referral text field, and disable it
                    textBoxNoFillOtherReason.Enabled = false;
                    // Unchecking Other discards the typed reason, so the box starts empty when
                    // Other is checked again.
                    textBoxNoFillOtherReason.Text = "";
                }
            }
            else if (sender == checkBoxReferred)
            {
                // Referred is independent of the answers and the no-fill reasons; it only toggles
                // its own reason box.
                if (checkBoxReferred.Checked)
                {
                    textBoxReferredReason.Enabled = true;
                }
                else
                {
                    // Clearing before disabling leaves no hidden referral text behind; FillDataObj
                    // also writes null whenever the box is unchecked.
                    textBoxReferredReason.Text = "";
                    textBoxReferredReason.Enabled = false;
                }
            }

            // Raised for every watched change, including the date picker and edition checkboxes
            // that have no branch above. It runs after the side effects, so listeners see the
            // final state.
            ContentChanged?.Invoke(sender, e);
        }

        /// <summary>
        /// Copies the delegate to a local before the null test, so a handler removed between the
        /// test and the call cannot cause a null invocation; derived classes may override this.
        /// </summary>
        protected virtual void OnScoreInvalidated(EventArgs e)
        {
            EventHandler handler = ScoreInvalidated;
            if (handler != null)
                handler(this, e);
        }

        /// <summary>
        /// Constructs an ADBB schema
        /// as well as initializing validation processing
        /// </summary>
        public ADBBSchemaControl()
        {
            // InitializeComponent must run first, because setValidatingLabels touches controls it
            // creates.
            InitializeComponent();
            setValidatingLabels();
        }

        #region configure stuff that needs to be configured

        /// <summary>
        /// Sets the correct state for the save button, depending on
        /// the nullity of the journal object and the changed state of the contrle
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="hasContentChanged"></param>
        internal void ConfigureSchemaSaveOption(ADBBJournalSchemaDataObject obj, bool hasContentChanged)
        {
            // Rules: for a new schema (obj null), the button is enabled only when content changed.
            // For an existing schema, it is enabled only when UIHelper.AllowJournalEdit accepts
            // its Documented value and content changed. Example: an existing schema the helper
            // refuses stays disabled even with unsaved changes.
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                        buttonSave.Enabled = true;
                    else
                        buttonSave.Enabled = false;
                }
                else
                    buttonSave.Enabled = false;
            }
            else
                buttonSave.Enabled = hasContentChanged;
        }

        #endregion

        #region data to gui & data from gui stuff

        /// <summary>
        /// Fills the gui from the journal object
        /// </summary>
        /// <param name="obj"></param>
        internal void FillGUI(ADBBJournalSchemaDataObject obj)
        {
            // Header fields (creator, creation date, edition) come from FillSaveInfo; the rest of
            // this method sets the editable content.
            FillSaveInfo(obj);

            simpleDateTimePickerVisitationonDate.Value = obj.Visitationsdato;

            adbbSchemaQuestionAttentionInitiationAndFixation.Answer = obj.AttentionInitiationAndFixation;
            adbbSchemaQuestionFacialExpression.Answer = obj.FacialExpression;
            adbbSchemaQuestionEyeContact.Answer = obj.EyeContact;
            adbbSchemaQuestionGeneralActivityLevel.Answer = obj.GeneralActivityLevel;
            adbbSchemaQuestionReactionTimeRegardingStimulation.Answer = obj.ReactionTimeRegardingStimulation;
            adbbSchemaQuestionRelation.Answer = obj.Relation;
            adbbSchemaQuestionVocalization.Answer = obj.Vocalization;
            adbbSchemaQuestionSelfStimulatingBehavior.Answer = obj.SelfStimulatingBehavior;

            // Scores are read from the data object, not computed from the controls, so the shown
            // scores match those held by obj.
            RefreshADBBScore(obj);

            // summarize skips...
            // clear all checkboxes
            checkBoxNoFillChildSleeps.Checked = false;
            checkBoxNoFillChildTired.Checked = false;
            checkBoxNoFillDoNotWant.Checked = false;
            checkBoxNoFillOther.Checked = false;

            textBoxNoFillOtherReason.Text = "";
            textBoxNoFillOtherReason.Enabled = false;

            if (obj.SummarizeNoFillIn.HasValue &&
                obj.SummarizeNoFillIn != null)
            {
                // Only one reason is stored, so at most one box ends up checked; a value outside
                // the four cases falls to default and leaves all unchecked.
                switch (obj.SummarizeNoFillIn)
                {
                    case (ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.ChildSleeping):
                        checkBoxNoFillChildSleeps.Checked = true;
                        break;
                    case (ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.ChildTired):
                        checkBoxNoFillChildTired.Checked = true;
                        break;
                    case (ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.DoNotWant):
                        checkBoxNoFillDoNotWant.Checked = true;
                        break;
                    case (ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.Other):
                        checkBoxNoFillOther.Checked = true;
                        // Other is the only reason with free text. A null or empty
                        // ADBBSummarizeOtherText leaves the box empty but enabled, which IsValid
                        // then flags.
                        textBoxNoFillOtherReason.Enabled = true;
                        if (!string.IsNullOrEmpty(obj.ADBBSummarizeOtherText))
                        {
                            textBoxNoFillOtherReason.Text = obj.ADBBSummarizeOtherText;
                        }
                        break;
                    default:
                        break;
                }
            }

            // Referred
            if (!string.IsNullOrEmpty(obj.ADBBSummarizeReferredText))
            {
                // There is no separate referred flag in the data: a non-empty referral text checks
                // the box, and an empty one loads as not referred.
                checkBoxReferred.Checked = true;
                textBoxReferredReason.Enabled = true;
                textBoxReferredReason.Text = obj.ADBBSummarizeReferredText;
            }
            else
            {
                checkBoxReferred.Checked = false;
                textBoxReferredReason.Enabled = false;
                textBoxReferredReason.Text = "";
            }
        }

        /// <summary>
        /// Fills date and time of creations and save, as well as who created
        /// </summary>
        internal void FillSaveInfo(ADBBJournalSchemaDataObject obj)
        {
            //
            // added by who?
            //
            DentistObject dentist = (DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            // When DocumentedBy resolves to no person, the creator is shown as "?" and a warning
            // is logged, and the load continues.
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelVisitCreatorValue.Text = "?";
            }
            else
                labelVisitCreatorValue.Text = dentist.Initials;

            //
            // schema creation date
            //
            labelVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            //
            // ADBB edition Checkboxes
            //
            checkBoxADBB1stTime.Checked = false;
            // All six are cleared before the switch so only the stored edition stays checked; an
            // edition outside the six cases leaves none checked.
            checkBoxADBB2ndTime.Checked = false;
            checkBoxADBB3rdTime.Checked = false;
            checkBoxADBB4thTime.Checked = false;
            checkBoxADBB5thTime.Checked = false;
            checkBoxADBB6thTime.Checked = false;

            switch (obj.ADBBEdition)
            {
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB1stTime):
                    checkBoxADBB1stTime.Checked = true;
                    break;
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB2ndTime):
                    checkBoxADBB2ndTime.Checked = true;
                    break;
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB3rdTime):
                    checkBoxADBB3rdTime.Checked = true;
                    break;
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB4thTime):
                    checkBoxADBB4thTime.Checked = true;
                    break;
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB5thTime):
                    checkBoxADBB5thTime.Checked = true;
                    break;
                case (ADBBJournalSchemaDataObject.ADBBEditions.ADBB6thTime):
                    checkBoxADBB6thTime.Checked = true;
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Retrieves a filled schema object,
        /// ready to be passed to the data layer by
        /// the form in which this control is contained
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        internal ADBBJournalSchemaDataObject FillDataObj(ADBBJournalSchemaDataObject obj)
        {
            // visitation date
            obj.Visitationsdato = simpleDateTimePickerVisitationonDate.Value;

            // items
            obj.AttentionInitiationAndFixation = adbbSchemaQuestionAttentionInitiationAndFixation.Answer;
            // Answers are copied as they stand, including null for unanswered questions or for
            // questions cleared by a no-fill reason.
            obj.EyeContact = adbbSchemaQuestionEyeContact.Answer;
            obj.FacialExpression = adbbSchemaQuestionFacialExpression.Answer;
            obj.GeneralActivityLevel = adbbSchemaQuestionGeneralActivityLevel.Answer;
            obj.ReactionTimeRegardingStimulation = adbbSchemaQuestionReactionTimeRegardingStimulation.Answer;
            obj.Relation = adbbSchemaQuestionRelation.Answer;
            obj.SelfStimulatingBehavior = adbbSchemaQuestionSelfStimulatingBehavior.Answer;
            obj.Vocalization = adbbSchemaQuestionVocalization.Answer;

            // summarize section
            if (checkBoxNoFillChildSleeps.Checked)
                obj.SummarizeNoFillIn = ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.ChildSleeping;
            else if (checkBoxNoFillChildTired.Checked)
                obj.SummarizeNoFillIn = ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.ChildTired;
            else if (checkBoxNoFillDoNotWant.Checked)
                obj.SummarizeNoFillIn = ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.DoNotWant;
            else if (checkBoxNoFillOther.Checked)
                obj.SummarizeNoFillIn = ADBBJournalSchemaDataObject.SummarizeNoFillInReasons.Other;
            else
                obj.SummarizeNoFillIn = null;


            // SummarizeNoFillIn above takes the first checked box in the order ChildSleeps,
            // ChildTired, DoNotWant, Other, or null when none is checked. Each free text is saved
            // only with its checkbox, matching how FillGUI reads it back.
            obj.ADBBSummarizeOtherText = checkBoxNoFillOther.Checked ? textBoxNoFillOtherReason.Text : null;
            obj.ADBBSummarizeReferredText = checkBoxReferred.Checked ? textBoxReferredReason.Text : null;

            // Returns the same instance it was given, filled in place; creator, creation date,
            // edition and scores are not written here.
            return obj;
        }
        #endregion

        #region validation

        /// <summary>
        /// Validates the gui content
        /// </summary>
        internal bool IsValid()
        {
            // Old icons are cleared first, and every check below runs even after a failure, so all
            // problems are marked in one pass.
            errorProvider1.Clear();
            bool valid = true; // return value

            // Always do this
            // date validation
            if (!simpleDateTimePickerVisitationonDate.CanTextParseAsDate)
            {
                // The date is checked regardless of any no-fill reason; its error hangs on
                // labelValidationHeader.
                errorProvider1.SetError(labelValidationHeader, "Mangler at udfylde dato");
                valid = false;
            }

            // the questions are only validated when no reason for not filling in is checked
            if (!checkBoxNoFillChildSleeps.Checked &&
                !checkBoxNoFillChildTired.Checked &&
                !checkBoxNoFillDoNotWant.Checked &&
                !checkBoxNoFillOther.Checked)
            {
                // call the validate method for each question guicontrol
                // avoiding the || operator, since we'd like to reach every validator
                if (!adbbSchemaQuestionAttentionInitiationAndFixation.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionEyeContact.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionFacialExpression.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionGeneralActivityLevel.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionReactionTimeRegardingStimulation.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionRelation.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionSelfStimulatingBehavior.IsValid())
                    valid = false;
                if (!adbbSchemaQuestionVocalization.IsValid())
                    valid = false;

            }

            // With a no-fill reason checked, the answers were cleared and question validation is
            // skipped, so such a schema can pass; Other still needs its reason text.
            if (checkBoxNoFillOther.Checked)
            {
                if (string.IsNullOrEmpty(textBoxNoFillOtherReason.Text))
                {
                    errorProvider1.SetError(labelValidatingSummarize, "Mangler at udfylde andet");
                    valid = false;
                }
            }

            if (checkBoxReferred.Checked)
            {
                if (string.IsNullOrEmpty(textBoxReferredReason.Text))
                {
                    // Referred is checked independently of the no-fill reasons, and its text is
                    // required as well.
                    errorProvider1.SetError(labelValidatingSummarize, "Mangler at udfylde henvist");
                    valid = false;
                }
            }

            if (!valid)
                return false;
            else
                return true;
        }

        // on reset, goes through all labels and sets the initial text label and removes
        // any validation icon provider
        private void setValidatingLabels()
        {
            // Both anchor labels carry placeholder text from the designer; blanking it leaves only
            // the error icon visible.
            labelValidationHeader.Text = "";
            labelValidatingSummarize.Text = "";

            adbbSchemaQuestionAttentionInitiationAndFixation.ResetValidationLabel();
            adbbSchemaQuestionEyeContact.ResetValidationLabel();
            adbbSchemaQuestionFacialExpression.ResetValidationLabel();
            adbbSchemaQuestionGeneralActivityLevel.ResetValidationLabel();
            adbbSchemaQuestionReactionTimeRegardingStimulation.ResetValidationLabel();
            adbbSchemaQuestionRelation.ResetValidationLabel();
            adbbSchemaQuestionSelfStimulatingBehavior.ResetValidationLabel();
            adbbSchemaQuestionVocalization.ResetValidationLabel();
        }

        #endregion

        #region small events

        /// <summary>
        /// Wired to the Validating event of both anchor labels. IsValid's result is not used and
        /// e.Cancel is not set, so this only refreshes the error icons.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            IsValid();
        }

        #endregion

        #region CountScores()

        /// <summary>
        /// Tells if this scheme requires reffering the child,
        /// based on the referred checkbox
        /// </summary>
        /// <returns>true if the child should be reffered</returns>
        internal bool IsReferred()
        {
            // Reads only the checkbox, not whether a reason text was entered; IsValid is what
            // requires the text.
            if (checkBoxReferred.Checked)
                return true;

            return false;
        }

        /// <summary>
        /// Shows the question scores and the total ADBB score of the schema
        /// </summary>
        public void RefreshADBBScore(ADBBJournalSchemaDataObject obj)
        {
            // Shows the per-question and total scores as held by obj; no score is computed here. A
            // TotalScore without a value blanks the total box instead of showing 0.
            adbbSchemaQuestionAttentionInitiationAndFixation.Score = obj.AttentionInitiationAndFixationScore;
            adbbSchemaQuestionEyeContact.Score = obj.EyeContactScore;
            adbbSchemaQuestionFacialExpression.Score = obj.FacialExpressionScore;
            adbbSchemaQuestionGeneralActivityLevel.Score = obj.GeneralActivityLevelScore;
            adbbSchemaQuestionReactionTimeRegardingStimulation.Score = obj.ReactionTimeRegardingStimulationScore;
            adbbSchemaQuestionRelation.Score = obj.RelationScore;
            adbbSchemaQuestionSelfStimulatingBehavior.Score = obj.SelfStimulatingBehaviorScore;
            adbbSchemaQuestionVocalization.Score = obj.VocalizationScore;

            // Total Score
            if (obj.TotalScore.HasValue)
                textBoxADBBTotalScore.Text = obj.TotalScore.Value.ToString();
            else
                textBoxADBBTotalScore.Text = "";
        }

        /// <summary>
        /// Unchecks all the reasons for not filling in the schema.
        /// This is called when a question answer is changed
        /// </summary>
        private void ClearSchemaNoFillValues()
        {
            // Only the checkboxes change here. The Other text box is handled by the Other branch
            // of guiWatcher1_ContentChanged if the unchecking is reported to it.
            checkBoxNoFillChildTired.Checked = false;
            checkBoxNoFillDoNotWant.Checked = false;
            checkBoxNoFillChildSleeps.Checked = false;
            checkBoxNoFillOther.Checked = false;
        }

        /// <summary>
        /// Clears the answers and scores of all questions, as well as the total score
        /// </summary>
        private void ClearSchemaFillValues()
        {
            // The handler is detached while answers are nulled. Otherwise each null Answer would
            // be reported as a question change, unchecking every no-fill reason, including the one
            // that started this clear, and raising ScoreInvalidated eight times.
            guiWatcher1.ContentChanged -= guiWatcher1_ContentChanged;

            adbbSchemaQuestionAttentionInitiationAndFixation.Answer = null;
            adbbSchemaQuestionEyeContact.Answer = null;
            adbbSchemaQuestionFacialExpression.Answer = null;
            adbbSchemaQuestionGeneralActivityLevel.Answer = null;
            adbbSchemaQuestionReactionTimeRegardingStimulation.Answer = null;
            adbbSchemaQuestionRelation.Answer = null;
            adbbSchemaQuestionSelfStimulatingBehavior.Answer = null;
            adbbSchemaQuestionVocalization.Answer = null;

            // Reattaching restores change tracking for every watched control, not only the
            // questions, since this one handler serves all of them.
            guiWatcher1.ContentChanged += guiWatcher1_ContentChanged;

            // we do this outside the watch lilst as well, so we dont trigger our selves
            adbbSchemaQuestionAttentionInitiationAndFixation.ClearScore();
            adbbSchemaQuestionEyeContact.ClearScore();
            adbbSchemaQuestionFacialExpression.ClearScore();
            adbbSchemaQuestionGeneralActivityLevel.ClearScore();
            adbbSchemaQuestionReactionTimeRegardingStimulation.ClearScore();
            adbbSchemaQuestionRelation.ClearScore();
            adbbSchemaQuestionSelfStimulatingBehavior.ClearScore();
            adbbSchemaQuestionVocalization.ClearScore();

            // The total is blanked directly, matching what RefreshADBBScore shows for a TotalScore
            // with no value.
            textBoxADBBTotalScore.Text = "";
        }
        #endregion

        /// <summary>
        /// Called to initialize the GUI for creation of a new ADBB schema
        /// </summary>
        internal void initializeGUI()
        {
            //
            // SET DEFAULT VALUES (at the moment, everything else is set by the designer or controls
            //

            // visited
            simpleDateTimePickerVisitationonDate.Value = System.DateTime.Today;

            // creation datetime
            labelVisitCreateDateValue.Text = System.DateTime.Now.ToString("dd-MM-yyyy");

            // creator
            labelVisitCreatorValue.Text = PrireRel.Framework.Statics.TMCUser.Initials;
        }

        #region code added dy designer

        /// <summary>
        /// Releases the resources used by the control
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            // Disposing the container releases the validator, error provider and watcher
            // registered with it; the base class disposes child controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose( disposing );
        }

        /// <summary>
        /// Designer-generated layout with three parts. A top header holds the date, creator and
        /// edition boxes. A scrolling middle holds the 0–4 point column headings, the eight
        /// question rows and the summarize panel. A bottom bar holds the save button. Controls
        /// registered here with SetNotifyOnChange feed guiWatcher1_ContentChanged, and the two
        /// anchor labels are wired to validatingSETLabel_Validating.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxADBBTotalScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelSummarizeScore = new PrireRel.ObdeRa.Controls.Label();
            this.adbbSchemaQuestionAttentionInitiationAndFixation = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionRelation = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionReactionTimeRegardingStimulation = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionVocalization = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionSelfStimulatingBehavior = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionGeneralActivityLevel = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionEyeContact = new ADBBSchemaQuestion();
            this.adbbSchemaQuestionFacialExpression = new ADBBSchemaQuestion();
            this.panel40 = new PrireRel.ObdeRa.Controls.Panel();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.panelTitle3 = new PrireRel.ObdeRa.Controls.Panel();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelPoints1 = new PrireRel.ObdeRa.Controls.Label();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.panel38 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelValidatingSummarize = new PrireRel.ObdeRa.Controls.Label();
            this.labelSummarize = new PrireRel.ObdeRa.Controls.Label();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxReferredReason = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxNoFillDoNotWant = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNoFillChildTired = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelSummarizeDescription = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxNoFillOtherReason = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxNoFillOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNoFillChildSleeps = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelScoreTitle = new PrireRel.ObdeRa.Controls.Label();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelRefCopyright = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxADBB6thTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxADBB5thTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxADBB4thTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelChildNameValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildName = new PrireRel.ObdeRa.Controls.Label();
            this.labelCprValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxADBB3rdTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelValidationHeader = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerVisitationonDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxADBB2ndTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxADBB1stTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelVisitationDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelSchemaTitle = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelDetail.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panel37.SuspendLayout();
            this.panel40.SuspendLayout();
            this.panelTitle3.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel39.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 70);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(710, 502);
            this.panelMid.TabIndex = 1;
            // 
            // panelDetail
            // 
            this.panelDetail.AutoScroll = true;
            this.panelDetail.Controls.Add(this.panel37);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionAttentionInitiationAndFixation);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionRelation);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionReactionTimeRegardingStimulation);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionVocalization);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionSelfStimulatingBehavior);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionGeneralActivityLevel);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionEyeContact);
            this.panelDetail.Controls.Add(this.adbbSchemaQuestionFacialExpression);
            this.panelDetail.Controls.Add(this.panel40);
            this.panelDetail.Controls.Add(this.panelTitle3);
            this.panelDetail.Controls.Add(this.panel3);
            this.panelDetail.Controls.Add(this.panel2);
            this.panelDetail.Controls.Add(this.panel38);
            this.panelDetail.Controls.Add(this.panel39);
            this.panelDetail.Controls.Add(this.panel21);
            this.panelDetail.Controls.Add(this.panel19);
            this.panelDetail.Controls.Add(this.panel18);
            this.panelDetail.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelDetail.Location = new System.Drawing.Point(0, 0);
            this.panelDetail.Name = "panelDetail";
            this.panelDetail.Size = new System.Drawing.Size(710, 502);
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
            // panel37
            // 
            this.panel37.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel37.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel37.BackColor2 = System.Drawing.Color.White;
            this.panel37.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel37.Controls.Add(this.textBoxADBBTotalScore);
            this.panel37.Controls.Add(this.labelSummarizeScore);
            this.panel37.Location = new System.Drawing.Point(660, 350);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(50, 150);
            this.panel37.TabIndex = 37;
            // 
            // textBoxADBBTotalScore
            // 
            this.textBoxADBBTotalScore.Enabled = false;
            this.textBoxADBBTotalScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxADBBTotalScore.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxADBBTotalScore.Location = new System.Drawing.Point(14, 64);
            this.textBoxADBBTotalScore.Name = "textBoxADBBTotalScore";
            this.textBoxADBBTotalScore.Size = new System.Drawing.Size(25, 19);
            this.textBoxADBBTotalScore.TabIndex = 1;
            this.textBoxADBBTotalScore.TabStop = false;
            this.textBoxADBBTotalScore.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // labelSummarizeScore
            // 
            this.labelSummarizeScore.BackColor = System.Drawing.Color.Transparent;
            this.labelSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSummarizeScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSummarizeScore.Location = new System.Drawing.Point(3, 8);
            this.labelSummarizeScore.Name = "labelSummarizeScore";
            this.labelSummarizeScore.Size = new System.Drawing.Size(44, 51);
            this.labelSummarizeScore.TabIndex = 0;
            this.labelSummarizeScore.Text = "Samlet score";
            this.labelSummarizeScore.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // adbbSchemaQuestionAttentionInitiationAndFixation
            // 
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Answer = null;
            this.adbbSchemaQuestionAttentionInitiationAndFixation.BackColor = System.Drawing.Color.White;
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Location = new System.Drawing.Point(0, 315);
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Name = "adbbSchemaQuestionAttentionInitiationAndFixation";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionAttentionInitiationAndFixation, true);
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionAttentionInitiationAndFixation.TabIndex = 48;
            this.adbbSchemaQuestionAttentionInitiationAndFixation.Title = "8. Opmærksomhedsinitiering og fastholdelse";
            // 
            // adbbSchemaQuestionRelation
            // 
            this.adbbSchemaQuestionRelation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionRelation.Answer = null;
            this.adbbSchemaQuestionRelation.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.adbbSchemaQuestionRelation.Location = new System.Drawing.Point(0, 280);
            this.adbbSchemaQuestionRelation.Name = "adbbSchemaQuestionRelation";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionRelation, true);
            this.adbbSchemaQuestionRelation.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionRelation.TabIndex = 47;
            this.adbbSchemaQuestionRelation.Title = "7. Relation";
            // 
            // adbbSchemaQuestionReactionTimeRegardingStimulation
            // 
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Answer = null;
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.BackColor = System.Drawing.Color.White;
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Location = new System.Drawing.Point(0, 245);
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Name = "adbbSchemaQuestionReactionTimeRegardingStimulation";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionReactionTimeRegardingStimulation, true);
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.TabIndex = 46;
            this.adbbSchemaQuestionReactionTimeRegardingStimulation.Title = "6. Reaktionstid i forhold til stimulation";
            // 
            // adbbSchemaQuestionVocalization
            // 
            this.adbbSchemaQuestionVocalization.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionVocalization.Answer = null;
            this.adbbSchemaQuestionVocalization.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.adbbSchemaQuestionVocalization.Location = new System.Drawing.Point(0, 210);
            this.adbbSchemaQuestionVocalization.Name = "adbbSchemaQuestionVocalization";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionVocalization, true);
            this.adbbSchemaQuestionVocalization.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionVocalization.TabIndex = 45;
            this.adbbSchemaQuestionVocalization.Title = "5. Vokalisering";
            // 
            // adbbSchemaQuestionSelfStimulatingBehavior
            // 
            this.adbbSchemaQuestionSelfStimulatingBehavior.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionSelfStimulatingBehavior.Answer = null;
            this.adbbSchemaQuestionSelfStimulatingBehavior.BackColor = System.Drawing.Color.White;
            this.adbbSchemaQuestionSelfStimulatingBehavior.Location = new System.Drawing.Point(0, 175);
            this.adbbSchemaQuestionSelfStimulatingBehavior.Name = "adbbSchemaQuestionSelfStimulatingBehavior";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionSelfStimulatingBehavior, true);
            this.adbbSchemaQuestionSelfStimulatingBehavior.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionSelfStimulatingBehavior.TabIndex = 44;
            this.adbbSchemaQuestionSelfStimulatingBehavior.Title = "4. Selvstimulerende adfærd";
            // 
            // adbbSchemaQuestionGeneralActivityLevel
            // 
            this.adbbSchemaQuestionGeneralActivityLevel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionGeneralActivityLevel.Answer = null;
            this.adbbSchemaQuestionGeneralActivityLevel.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.adbbSchemaQuestionGeneralActivityLevel.Location = new System.Drawing.Point(0, 140);
            this.adbbSchemaQuestionGeneralActivityLevel.Name = "adbbSchemaQuestionGeneralActivityLevel";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionGeneralActivityLevel, true);
            this.adbbSchemaQuestionGeneralActivityLevel.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionGeneralActivityLevel.TabIndex = 43;
            this.adbbSchemaQuestionGeneralActivityLevel.Title = "3. Generelt aktivitetsniveau";
            // 
            // adbbSchemaQuestionEyeContact
            // 
            this.adbbSchemaQuestionEyeContact.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionEyeContact.Answer = null;
            this.adbbSchemaQuestionEyeContact.BackColor = System.Drawing.Color.White;
            this.adbbSchemaQuestionEyeContact.Location = new System.Drawing.Point(0, 105);
            this.adbbSchemaQuestionEyeContact.Name = "adbbSchemaQuestionEyeContact";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionEyeContact, true);
            this.adbbSchemaQuestionEyeContact.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionEyeContact.TabIndex = 42;
            this.adbbSchemaQuestionEyeContact.Title = "2. Øjenkontakt";
            // 
            // adbbSchemaQuestionFacialExpression
            // 
            this.adbbSchemaQuestionFacialExpression.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.adbbSchemaQuestionFacialExpression.Answer = null;
            this.adbbSchemaQuestionFacialExpression.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.adbbSchemaQuestionFacialExpression.Location = new System.Drawing.Point(0, 70);
            this.adbbSchemaQuestionFacialExpression.Name = "adbbSchemaQuestionFacialExpression";
            this.guiWatcher1.SetNotifyOnChange(this.adbbSchemaQuestionFacialExpression, true);
            this.adbbSchemaQuestionFacialExpression.Size = new System.Drawing.Size(710, 35);
            this.adbbSchemaQuestionFacialExpression.TabIndex = 41;
            this.adbbSchemaQuestionFacialExpression.Title = "1. Ansigtsudtryk";
            // 
            // panel40
            // 
            this.panel40.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel40.BackColor = System.Drawing.Color.White;
            this.panel40.BackColor2 = System.Drawing.Color.White;
            this.panel40.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel40.Controls.Add(this.label9);
            this.panel40.Controls.Add(this.label10);
            this.panel40.Location = new System.Drawing.Point(560, 0);
            this.panel40.Name = "panel40";
            this.panel40.Size = new System.Drawing.Size(100, 70);
            this.panel40.TabIndex = 40;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(3, 55);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(87, 27);
            this.label9.TabIndex = 1;
            this.label9.Text = "4. point";
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(3, 1);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(94, 50);
            this.label10.TabIndex = 0;
            this.label10.Text = "Massiv åbenlys usædvanlig adfærd hele tiden";
            // 
            // panelTitle3
            // 
            this.panelTitle3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panelTitle3.BackColor = System.Drawing.Color.White;
            this.panelTitle3.BackColor2 = System.Drawing.Color.White;
            this.panelTitle3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelTitle3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitle3.Controls.Add(this.label7);
            this.panelTitle3.Controls.Add(this.label8);
            this.panelTitle3.Location = new System.Drawing.Point(460, 0);
            this.panelTitle3.Name = "panelTitle3";
            this.panelTitle3.Size = new System.Drawing.Size(100, 70);
            this.panelTitle3.TabIndex = 39;
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(3, 55);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(87, 27);
            this.label7.TabIndex = 1;
            this.label7.Text = "3. point";
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(3, 1);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(94, 50);
            this.label8.TabIndex = 0;
            this.label8.Text = "Meget tydelig usædvanlig adfærd";
            // 
            // panel3
            // 
            this.panel3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.label4);
            this.panel3.Controls.Add(this.label6);
            this.panel3.Location = new System.Drawing.Point(360, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(100, 70);
            this.panel3.TabIndex = 38;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(3, 55);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(87, 27);
            this.label4.TabIndex = 1;
            this.label4.Text = "2. point";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(3, 1);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(94, 50);
            this.label6.TabIndex = 0;
            this.label6.Text = "Tydelig usædvanlig adfærd";
            // 
            // panel2
            // 
            this.panel2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel2.BackColor = System.Drawing.Color.White;
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.labelPoints1);
            this.panel2.Controls.Add(this.label5);
            this.panel2.Location = new System.Drawing.Point(260, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(100, 70);
            this.panel2.TabIndex = 4;
            // 
            // labelPoints1
            // 
            this.labelPoints1.BackColor = System.Drawing.Color.Transparent;
            this.labelPoints1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPoints1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelPoints1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPoints1.Location = new System.Drawing.Point(3, 55);
            this.labelPoints1.Name = "labelPoints1";
            this.labelPoints1.Size = new System.Drawing.Size(87, 27);
            this.labelPoints1.TabIndex = 1;
            this.labelPoints1.Text = "1. point";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(3, 1);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(94, 50);
            this.label5.TabIndex = 0;
            this.label5.Text = "En smule usædvanlig adfærd, men sikker på det";
            // 
            // panel38
            // 
            this.panel38.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.panel38.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel38.BackColor2 = System.Drawing.Color.White;
            this.panel38.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel38.Controls.Add(this.labelValidatingSummarize);
            this.panel38.Controls.Add(this.labelSummarize);
            this.panel38.Location = new System.Drawing.Point(0, 350);
            this.panel38.Name = "panel38";
            this.panel38.Size = new System.Drawing.Size(160, 150);
            this.panel38.TabIndex = 35;
            // 
            // labelValidatingSummarize
            // 
            this.labelValidatingSummarize.BackColor = System.Drawing.Color.Transparent;
            this.labelValidatingSummarize.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidatingSummarize.ForeColor = System.Drawing.Color.Black;
            this.labelValidatingSummarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidatingSummarize.Location = new System.Drawing.Point(110, 13);
            this.labelValidatingSummarize.Name = "labelValidatingSummarize";
            this.labelValidatingSummarize.Size = new System.Drawing.Size(10, 16);
            this.labelValidatingSummarize.TabIndex = 16;
            this.labelValidatingSummarize.Text = "A";
            this.labelValidatingSummarize.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelSummarize
            // 
            this.labelSummarize.BackColor = System.Drawing.Color.Transparent;
            this.labelSummarize.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSummarize.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSummarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSummarize.Location = new System.Drawing.Point(8, 16);
            this.labelSummarize.Name = "labelSummarize";
            this.labelSummarize.Size = new System.Drawing.Size(120, 16);
            this.labelSummarize.TabIndex = 0;
            this.labelSummarize.Text = "Sammenfatning";
            // 
            // panel39
            // 
            this.panel39.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel39.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel39.BackColor2 = System.Drawing.Color.White;
            this.panel39.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel39.Controls.Add(this.textBoxReferredReason);
            this.panel39.Controls.Add(this.checkBoxNoFillDoNotWant);
            this.panel39.Controls.Add(this.checkBoxNoFillChildTired);
            this.panel39.Controls.Add(this.labelSummarizeDescription);
            this.panel39.Controls.Add(this.textBoxNoFillOtherReason);
            this.panel39.Controls.Add(this.checkBoxNoFillOther);
            this.panel39.Controls.Add(this.checkBoxReferred);
            this.panel39.Controls.Add(this.checkBoxNoFillChildSleeps);
            this.panel39.Location = new System.Drawing.Point(160, 350);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(500, 150);
            this.panel39.TabIndex = 36;
            // 
            // textBoxReferredReason
            // 
            this.textBoxReferredReason.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxReferredReason.Enabled = false;
            this.textBoxReferredReason.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxReferredReason.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxReferredReason.Location = new System.Drawing.Point(81, 125);
            this.textBoxReferredReason.Name = "textBoxReferredReason";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxReferredReason, true);
            this.textBoxReferredReason.Size = new System.Drawing.Size(239, 19);
            this.textBoxReferredReason.TabIndex = 7;
            // 
            // checkBoxNoFillDoNotWant
            // 
            this.checkBoxNoFillDoNotWant.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNoFillDoNotWant.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNoFillDoNotWant.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNoFillDoNotWant.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxNoFillDoNotWant.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNoFillDoNotWant.Location = new System.Drawing.Point(5, 71);
            this.checkBoxNoFillDoNotWant.Name = "checkBoxNoFillDoNotWant";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoFillDoNotWant, true);
            this.checkBoxNoFillDoNotWant.Size = new System.Drawing.Size(288, 16);
            this.checkBoxNoFillDoNotWant.TabIndex = 6;
            this.checkBoxNoFillDoNotWant.Text = "Mor/far/partner ønsker ikke ADBB";
            this.checkBoxNoFillDoNotWant.UseVisualStyleBackColor = false;
            this.checkBoxNoFillDoNotWant.Value = choices.undetermined;
            // 
            // checkBoxNoFillChildTired
            // 
            this.checkBoxNoFillChildTired.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNoFillChildTired.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNoFillChildTired.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNoFillChildTired.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxNoFillChildTired.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNoFillChildTired.Location = new System.Drawing.Point(5, 49);
            this.checkBoxNoFillChildTired.Name = "checkBoxNoFillChildTired";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoFillChildTired, true);
            this.checkBoxNoFillChildTired.Size = new System.Drawing.Size(288, 16);
            this.checkBoxNoFillChildTired.TabIndex = 5;
            this.checkBoxNoFillChildTired.Text = "Barnet er uroligt/træt";
            this.checkBoxNoFillChildTired.UseVisualStyleBackColor = false;
            this.checkBoxNoFillChildTired.Value = choices.undetermined;
            // 
            // labelSummarizeDescription
            // 
            this.labelSummarizeDescription.BackColor = System.Drawing.Color.Transparent;
            this.labelSummarizeDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSummarizeDescription.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSummarizeDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSummarizeDescription.Location = new System.Drawing.Point(3, 8);
            this.labelSummarizeDescription.Name = "labelSummarizeDescription";
            this.labelSummarizeDescription.Size = new System.Drawing.Size(312, 16);
            this.labelSummarizeDescription.TabIndex = 4;
            this.labelSummarizeDescription.Text = "Det kan ikke lade sig gøre at lave ADBB på grund af:";
            // 
            // textBoxNoFillOtherReason
            // 
            this.textBoxNoFillOtherReason.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxNoFillOtherReason.Enabled = false;
            this.textBoxNoFillOtherReason.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxNoFillOtherReason.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxNoFillOtherReason.Location = new System.Drawing.Point(81, 91);
            this.textBoxNoFillOtherReason.Name = "textBoxNoFillOtherReason";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxNoFillOtherReason, true);
            this.textBoxNoFillOtherReason.Size = new System.Drawing.Size(239, 19);
            this.textBoxNoFillOtherReason.TabIndex = 3;
            // 
            // checkBoxNoFillOther
            // 
            this.checkBoxNoFillOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNoFillOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNoFillOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNoFillOther.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxNoFillOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNoFillOther.Location = new System.Drawing.Point(5, 91);
            this.checkBoxNoFillOther.Name = "checkBoxNoFillOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoFillOther, true);
            this.checkBoxNoFillOther.Size = new System.Drawing.Size(101, 16);
            this.checkBoxNoFillOther.TabIndex = 1;
            this.checkBoxNoFillOther.Text = "Andet";
            this.checkBoxNoFillOther.UseVisualStyleBackColor = false;
            this.checkBoxNoFillOther.Value = choices.undetermined;
            // 
            // checkBoxReferred
            // 
            this.checkBoxReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxReferred.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxReferred.Location = new System.Drawing.Point(5, 125);
            this.checkBoxReferred.Name = "checkBoxReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxReferred, true);
            this.checkBoxReferred.Size = new System.Drawing.Size(62, 16);
            this.checkBoxReferred.TabIndex = 2;
            this.checkBoxReferred.Text = "Henvist";
            this.checkBoxReferred.UseVisualStyleBackColor = false;
            this.checkBoxReferred.Value = choices.undetermined;
            // 
            // checkBoxNoFillChildSleeps
            // 
            this.checkBoxNoFillChildSleeps.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNoFillChildSleeps.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNoFillChildSleeps.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNoFillChildSleeps.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxNoFillChildSleeps.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNoFillChildSleeps.Location = new System.Drawing.Point(5, 27);
            this.checkBoxNoFillChildSleeps.Name = "checkBoxNoFillChildSleeps";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNoFillChildSleeps, true);
            this.checkBoxNoFillChildSleeps.Size = new System.Drawing.Size(288, 16);
            this.checkBoxNoFillChildSleeps.TabIndex = 0;
            this.checkBoxNoFillChildSleeps.Text = "Barnet sover";
            this.checkBoxNoFillChildSleeps.UseVisualStyleBackColor = false;
            this.checkBoxNoFillChildSleeps.Value = choices.undetermined;
            // 
            // panel21
            // 
            this.panel21.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Location = new System.Drawing.Point(0, 0);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(160, 70);
            this.panel21.TabIndex = 2;
            // 
            // panel19
            // 
            this.panel19.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel19.BackColor = System.Drawing.Color.White;
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Controls.Add(this.labelScoreTitle);
            this.panel19.Location = new System.Drawing.Point(660, 0);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(50, 70);
            this.panel19.TabIndex = 4;
            // 
            // labelScoreTitle
            // 
            this.labelScoreTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelScoreTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelScoreTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelScoreTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelScoreTitle.Location = new System.Drawing.Point(0, 55);
            this.labelScoreTitle.Name = "labelScoreTitle";
            this.labelScoreTitle.Size = new System.Drawing.Size(50, 16);
            this.labelScoreTitle.TabIndex = 0;
            this.labelScoreTitle.Text = "Score";
            this.labelScoreTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.White;
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.label3);
            this.panel18.Controls.Add(this.label1);
            this.panel18.Location = new System.Drawing.Point(160, 0);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(100, 70);
            this.panel18.TabIndex = 3;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(3, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(87, 27);
            this.label3.TabIndex = 1;
            this.label3.Text = "0. point";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(3, 1);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(74, 29);
            this.label1.TabIndex = 0;
            this.label1.Text = "Helt normal";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelRefCopyright);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 572);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(710, 48);
            this.panelBottom.TabIndex = 1;
            // 
            // labelRefCopyright
            // 
            this.labelRefCopyright.BackColor = System.Drawing.Color.Transparent;
            this.labelRefCopyright.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRefCopyright.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelRefCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelRefCopyright.Location = new System.Drawing.Point(8, 8);
            this.labelRefCopyright.Name = "labelRefCopyright";
            this.labelRefCopyright.Size = new System.Drawing.Size(304, 16);
            this.labelRefCopyright.TabIndex = 0;
            this.labelRefCopyright.Text = "Ref.: A. Geudeney, 2012 ©.";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.Enabled = false;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(614, 16);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 1;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.checkBoxADBB6thTime);
            this.panelTop.Controls.Add(this.checkBoxADBB5thTime);
            this.panelTop.Controls.Add(this.checkBoxADBB4thTime);
            this.panelTop.Controls.Add(this.labelChildNameValue);
            this.panelTop.Controls.Add(this.labelChildName);
            this.panelTop.Controls.Add(this.labelCprValue);
            this.panelTop.Controls.Add(this.labelCpr);
            this.panelTop.Controls.Add(this.checkBoxADBB3rdTime);
            this.panelTop.Controls.Add(this.labelValidationHeader);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationonDate);
            this.panelTop.Controls.Add(this.labelVisitCreator);
            this.panelTop.Controls.Add(this.labelCreateDate);
            this.panelTop.Controls.Add(this.labelVisitCreatorValue);
            this.panelTop.Controls.Add(this.checkBoxADBB2ndTime);
            this.panelTop.Controls.Add(this.checkBoxADBB1stTime);
            this.panelTop.Controls.Add(this.labelVisitationDate);
            this.panelTop.Controls.Add(this.labelVisitCreateDateValue);
            this.panelTop.Controls.Add(this.labelSchemaTitle);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(710, 70);
            this.panelTop.TabIndex = 0;
            // 
            // checkBoxADBB6thTime
            // 
            this.checkBoxADBB6thTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB6thTime.Enabled = false;
            this.checkBoxADBB6thTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB6thTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB6thTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB6thTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB6thTime.Location = new System.Drawing.Point(345, 46);
            this.checkBoxADBB6thTime.Name = "checkBoxADBB6thTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB6thTime, true);
            this.checkBoxADBB6thTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxADBB6thTime.TabIndex = 24;
            this.checkBoxADBB6thTime.Text = "ADBB 6";
            this.checkBoxADBB6thTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB6thTime.Value = choices.undetermined;
            // 
            // checkBoxADBB5thTime
            // 
            this.checkBoxADBB5thTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB5thTime.Enabled = false;
            this.checkBoxADBB5thTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB5thTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB5thTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB5thTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB5thTime.Location = new System.Drawing.Point(280, 46);
            this.checkBoxADBB5thTime.Name = "checkBoxADBB5thTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB5thTime, true);
            this.checkBoxADBB5thTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxADBB5thTime.TabIndex = 23;
            this.checkBoxADBB5thTime.Text = "ADBB 5";
            this.checkBoxADBB5thTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB5thTime.Value = choices.undetermined;
            // 
            // checkBoxADBB4thTime
            // 
            this.checkBoxADBB4thTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB4thTime.Enabled = false;
            this.checkBoxADBB4thTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB4thTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB4thTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB4thTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB4thTime.Location = new System.Drawing.Point(208, 46);
            this.checkBoxADBB4thTime.Name = "checkBoxADBB4thTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB4thTime, true);
            this.checkBoxADBB4thTime.Size = new System.Drawing.Size(66, 16);
            this.checkBoxADBB4thTime.TabIndex = 22;
            this.checkBoxADBB4thTime.Text = "ADBB 4";
            this.checkBoxADBB4thTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB4thTime.Value = choices.undetermined;
            // 
            // labelChildNameValue
            // 
            this.labelChildNameValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildNameValue.BackColor = System.Drawing.Color.Transparent;
            this.labelChildNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildNameValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelChildNameValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildNameValue.Location = new System.Drawing.Point(578, 26);
            this.labelChildNameValue.Name = "labelChildNameValue";
            this.labelChildNameValue.Size = new System.Drawing.Size(129, 16);
            this.labelChildNameValue.TabIndex = 21;
            this.labelChildNameValue.Text = "1234567890";
            // 
            // labelChildName
            // 
            this.labelChildName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildName.BackColor = System.Drawing.Color.Transparent;
            this.labelChildName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildName.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelChildName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildName.Location = new System.Drawing.Point(542, 26);
            this.labelChildName.Name = "labelChildName";
            this.labelChildName.Size = new System.Drawing.Size(32, 16);
            this.labelChildName.TabIndex = 20;
            this.labelChildName.Text = "Navn";
            this.labelChildName.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelCprValue
            // 
            this.labelCprValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCprValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCprValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCprValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCprValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCprValue.Location = new System.Drawing.Point(578, 8);
            this.labelCprValue.Name = "labelCprValue";
            this.labelCprValue.Size = new System.Drawing.Size(129, 16);
            this.labelCprValue.TabIndex = 19;
            this.labelCprValue.Text = "XXXXXX-XXXX";
            // 
            // labelCpr
            // 
            this.labelCpr.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCpr.BackColor = System.Drawing.Color.Transparent;
            this.labelCpr.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCpr.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCpr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCpr.Location = new System.Drawing.Point(519, 8);
            this.labelCpr.Name = "labelCpr";
            this.labelCpr.Size = new System.Drawing.Size(54, 16);
            this.labelCpr.TabIndex = 18;
            this.labelCpr.Text = "CPR-nr.";
            this.labelCpr.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // checkBoxADBB3rdTime
            // 
            this.checkBoxADBB3rdTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB3rdTime.Enabled = false;
            this.checkBoxADBB3rdTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB3rdTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB3rdTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB3rdTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB3rdTime.Location = new System.Drawing.Point(345, 26);
            this.checkBoxADBB3rdTime.Name = "checkBoxADBB3rdTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB3rdTime, true);
            this.checkBoxADBB3rdTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxADBB3rdTime.TabIndex = 17;
            this.checkBoxADBB3rdTime.Text = "ADBB 3";
            this.checkBoxADBB3rdTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB3rdTime.Value = choices.undetermined;
            // 
            // labelValidationHeader
            // 
            this.labelValidationHeader.BackColor = System.Drawing.Color.Transparent;
            this.labelValidationHeader.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidationHeader.ForeColor = System.Drawing.Color.Black;
            this.labelValidationHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidationHeader.Location = new System.Drawing.Point(163, 24);
            this.labelValidationHeader.Name = "labelValidationHeader";
            this.labelValidationHeader.Size = new System.Drawing.Size(10, 16);
            this.labelValidationHeader.TabIndex = 16;
            this.labelValidationHeader.Text = "A";
            this.labelValidationHeader.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // simpleDateTimePickerVisitationonDate
            // 
            this.simpleDateTimePickerVisitationonDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationonDate.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVisitationonDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationonDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationonDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationonDate.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerVisitationonDate.FourDigitYear = false;
            this.simpleDateTimePickerVisitationonDate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerVisitationonDate.Name = "simpleDateTimePickerVisitationonDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVisitationonDate, true);
            this.simpleDateTimePickerVisitationonDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationonDate.TabIndex = 6;
            this.simpleDateTimePickerVisitationonDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelVisitCreator
            // 
            this.labelVisitCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreator.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreator.Location = new System.Drawing.Point(359, 8);
            this.labelVisitCreator.Name = "labelVisitCreator";
            this.labelVisitCreator.Size = new System.Drawing.Size(28, 16);
            this.labelVisitCreator.TabIndex = 3;
            this.labelVisitCreator.Text = "Af";
            // 
            // labelCreateDate
            // 
            this.labelCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDate.Location = new System.Drawing.Point(207, 8);
            this.labelCreateDate.Name = "labelCreateDate";
            this.labelCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelCreateDate.TabIndex = 1;
            this.labelCreateDate.Text = "Opret dato";
            // 
            // labelVisitCreatorValue
            // 
            this.labelVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreatorValue.Location = new System.Drawing.Point(391, 8);
            this.labelVisitCreatorValue.Name = "labelVisitCreatorValue";
            this.labelVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            this.labelVisitCreatorValue.TabIndex = 4;
            this.labelVisitCreatorValue.Text = "Login-navn";
            // 
            // checkBoxADBB2ndTime
            // 
            this.checkBoxADBB2ndTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB2ndTime.Enabled = false;
            this.checkBoxADBB2ndTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB2ndTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB2ndTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB2ndTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB2ndTime.Location = new System.Drawing.Point(280, 26);
            this.checkBoxADBB2ndTime.Name = "checkBoxADBB2ndTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB2ndTime, true);
            this.checkBoxADBB2ndTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxADBB2ndTime.TabIndex = 9;
            this.checkBoxADBB2ndTime.Text = "ADBB 2";
            this.checkBoxADBB2ndTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB2ndTime.Value = choices.undetermined;
            // 
            // checkBoxADBB1stTime
            // 
            this.checkBoxADBB1stTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxADBB1stTime.Enabled = false;
            this.checkBoxADBB1stTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxADBB1stTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxADBB1stTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxADBB1stTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxADBB1stTime.Location = new System.Drawing.Point(208, 26);
            this.checkBoxADBB1stTime.Name = "checkBoxADBB1stTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxADBB1stTime, true);
            this.checkBoxADBB1stTime.Size = new System.Drawing.Size(66, 16);
            this.checkBoxADBB1stTime.TabIndex = 8;
            this.checkBoxADBB1stTime.Text = "ADBB 1";
            this.checkBoxADBB1stTime.UseVisualStyleBackColor = false;
            this.checkBoxADBB1stTime.Value = choices.undetermined;
            // 
            // labelVisitationDate
            // 
            this.labelVisitationDate.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitationDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelVisitationDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitationDate.Location = new System.Drawing.Point(8, 24);
            this.labelVisitationDate.Name = "labelVisitationDate";
            this.labelVisitationDate.Size = new System.Drawing.Size(88, 16);
            this.labelVisitationDate.TabIndex = 5;
            this.labelVisitationDate.Text = "Besøgsdato";
            // 
            // labelVisitCreateDateValue
            // 
            this.labelVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreateDateValue.Location = new System.Drawing.Point(279, 8);
            this.labelVisitCreateDateValue.Name = "labelVisitCreateDateValue";
            this.labelVisitCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelVisitCreateDateValue.TabIndex = 2;
            this.labelVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelSchemaTitle
            // 
            this.labelSchemaTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelSchemaTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSchemaTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSchemaTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSchemaTitle.Location = new System.Drawing.Point(8, 8);
            this.labelSchemaTitle.Name = "labelSchemaTitle";
            this.labelSchemaTitle.Size = new System.Drawing.Size(216, 16);
            this.labelSchemaTitle.TabIndex = 0;
            this.labelSchemaTitle.Text = "ADBB";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ADBBSchemaControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ADBBSchemaControl";
            this.Size = new System.Drawing.Size(710, 620);
            this.panelMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panel37.ResumeLayout(false);
            this.panel37.PerformLayout();
            this.panel40.ResumeLayout(false);
            this.panelTitle3.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel38.ResumeLayout(false);
            this.panel39.ResumeLayout(false);
            this.panel39.PerformLayout();
            this.panel19.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
