/*
 * Windows Forms user control for a three-question alcohol questionnaire. Each question is a row of
 * five checkboxes, and the position of the checked box (0 to 4) is its score; summary checkboxes
 * record a refusal, a reason the form can't be filled in, or a referral. fillGUI copies an
 * AlcoholJournalSchemaDataObject into the controls, fillDataObj copies them back, and
 * RefreshAlcoholScore shows the scores the object holds. Checkbox handlers keep at most one answer
 * per question and clear the answers when a refusal or reason is ticked, raising ScoreInvalidated
 * on each answer change. IsValid checks the answers, and Save, ContentChanged and ScoreInvalidated
 * pass clicks and edits on to the host.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

using log4net;

using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.AlcoholSchema;

using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;

namespace PrireRel.ObdeRa.Parent.UI.AlcoholSchema
{
    public class AlcoholSchemaControl : UserControl
    {
        /// <summary>
        /// Re-entrancy guard for checkBoxQuestion_CheckedChanged: while it is set, the handler
        /// returns at once, so the checkbox changes it makes itself do not run it again.
        /// </summary>
        bool ignore = false;

        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// The three questions in order, index 0 being question 1; they are reached through
        /// Question(int), which takes 1-based numbers.
        /// </summary>
        List<QuestionContainer> _questions;

        /// <summary>
        /// Maps every answer checkbox back to its question, so one shared CheckedChanged handler
        /// can find the sibling boxes to uncheck.
        /// </summary>
        Dictionary<CheckBox, QuestionContainer> checkboxQuestionMap;

        /// <summary>
        /// Holds the ErrorProvider, validator and watcher created in InitializeComponent; Dispose
        /// releases them through it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Panel panelTopAlcoholSchema;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerAlcoholVisitationondate;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholCreator;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholVisitationdate;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholName;
        private System.Windows.Forms.ErrorProvider AlcoholErrorProvider;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholReference;
        private PrireRel.ObdeRa.Controls.Button buttonctrlAlcoholSave;
        private System.Windows.Forms.Panel panelMid;
        private System.Windows.Forms.Panel panelAlcoholDetail;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ3Score;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.Label labelQ3Valid;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholActive;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ2Score;
        private PrireRel.ObdeRa.Controls.Panel panel11;
        private PrireRel.ObdeRa.Controls.Label labelQ2Valid;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholCalm;
        private PrireRel.ObdeRa.Controls.Panel panel33;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ1Score;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholScore;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholLastWeek;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_5;
        private PrireRel.ObdeRa.Controls.Panel panel32;
        private PrireRel.ObdeRa.Controls.Label labelQ1Valid;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholMude;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_5;
        private PrireRel.ObdeRa.Controls.Panel panel37;
        private PrireRel.ObdeRa.Controls.TextBox textBoxAlcoholSummarizeScore;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholSummarizeScore;
        private PrireRel.ObdeRa.Controls.Panel panel38;
        private PrireRel.ObdeRa.Controls.Label validatingSummarizeLabel;
        private PrireRel.ObdeRa.Controls.Label labelAlcoholSummarize;
        private PrireRel.ObdeRa.Controls.Panel panel39;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcoholSummarizeReasons;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcoholSummarizeReference;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcoholSummarizeNoFillIn;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAlcoholSummarizeReasons;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcohol3rdTime;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcohol2ndTime;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAlcohol1stTime;
        private PrireRel.ObdeRa.Controls.Label labelBrilatoVisitationPresent;
        internal PrireRel.ObdeRa.Controls.Label labelChildNameValue;
        private PrireRel.ObdeRa.Controls.Label labelChildName;
        internal PrireRel.ObdeRa.Controls.Label labelCprValue;
        private PrireRel.ObdeRa.Controls.Label labelCpr;

        public AlcoholSchemaControl()
        {
            InitializeComponent();
            // Both calls must follow InitializeComponent, because the checkbox, textbox and label
            // fields they read are null until it has created them.
            SetupQuestionContainers();
            setValidatingLabels();
        }

        internal event EventHandler Save;

        internal event EventHandler ContentChanged;

        /// <summary>
        /// Raised after any answer checkbox change; the score boxes no longer match the answers
        /// until RefreshAlcoholScore is called.
        /// </summary>
        internal event EventHandler ScoreInvalidated;

        /// <summary>
        /// Forwards guiWatcher1's notification, which comes from the controls registered with
        /// SetNotifyOnChange in InitializeComponent, keeping the original sender.
        /// </summary>
        void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (ContentChanged != null)
            {
                ContentChanged(sender, e);
            }
        }

        // Controls buttons in the gui
        internal void ConfigureSchemaSaveOption(AlcoholJournalSchemaDataObject obj, bool hasContentChanged)
        {
            // With no data object, the Save button follows hasContentChanged alone. With one,
            // UIHelper.AllowJournalEdit must also accept its Documented date; otherwise the button
            // stays disabled even when there are unsaved changes.
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                    {
                        buttonctrlAlcoholSave.Enabled = true;
                    }
                    else
                    {
                        buttonctrlAlcoholSave.Enabled = false;
                    }
                }
                else
                {
                    buttonctrlAlcoholSave.Enabled = false;
                }
            }
            else
            {
                buttonctrlAlcoholSave.Enabled = hasContentChanged;
            }
        }

        /// <summary>
        /// Returns the zero-based position of the first checked answer, or null when none is
        /// checked; for example, checkBoxQ2_3 checked gives 2.
        /// </summary>
        private int? GetScoreFromQuestion(int question)
        {
            var checkboxes = Question(question).Checkboxes;
            for (int i = 0; i < checkboxes.Length; ++i)
                if (checkboxes[i].Checked)
                    return i;
            return null;
        }

        /// <summary>
        /// The inverse of GetScoreFromQuestion: it clears all five boxes, then checks the box at
        /// the score's index. Null or out-of-range scores such as -1 or 5 leave the question
        /// unanswered, and each change runs checkBoxQuestion_CheckedChanged.
        /// </summary>
        private void CheckQuestionFromScore(int? score, int question)
        {
            var checkboxes = Question(question).Checkboxes;
            foreach (var checkbox in checkboxes)
                checkbox.Checked = false;
            if (score != null && score >= 0 && score < checkboxes.Length)
                checkboxes[score.Value].Checked = true;
        }

        internal void fillGUI(AlcoholJournalSchemaDataObject obj)
        {
            FillSaveInfo(obj);
            simpleDateTimePickerAlcoholVisitationondate.Value = obj.Visitationsdato;

            // Answers are filled before the summary checkboxes because every answer change goes
            // through checkBoxQuestion_CheckedChanged, which unticks the no-fill-in and reasons
            // boxes; setting those first would lose them.
            CheckQuestionFromScore(obj.GetScoreForQuestion(1), 1);
            CheckQuestionFromScore(obj.GetScoreForQuestion(2), 2);
            CheckQuestionFromScore(obj.GetScoreForQuestion(3), 3);

            // A null flag leaves the checkbox as it is instead of forcing it unchecked.
            if (obj.AlcoholSummarizeNoFillIn != null)
            {
                this.checkBoxAlcoholSummarizeNoFillIn.Checked = obj.AlcoholSummarizeNoFillIn.Value;
            }

            if (obj.AlcoholSummarizeReasons != null)
            {
                this.checkBoxAlcoholSummarizeReasons.Checked = obj.AlcoholSummarizeReasons.Value;
            }

            if (obj.AlcoholSummarizeReference != null)
            {
                this.checkBoxAlcoholSummarizeReference.Checked = obj.AlcoholSummarizeReference.Value;
            }

            this.textBoxAlcoholSummarizeReasons.Text = obj.AlcoholSummarizeReasonsText;

            // A stored total of 0 or less shows as an empty box here, whereas RefreshAlcoholScore
            // shows a total of 0.
            textBoxAlcoholSummarizeScore.Text = (obj.AlcoholSummarizeScore > 0) ? obj.AlcoholSummarizeScore.ToString() : string.Empty;
        }

        internal void FillSaveInfo(AlcoholJournalSchemaDataObject obj)
        {
            // Looks up the person stored in DocumentedBy; a missing record is logged and shown as
            // "?" rather than stopping the fill.
            var dentist = (PrireRel.General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelAlcoholVisitCreatorValue.Text = "?";
            }
            else
            {
                labelAlcoholVisitCreatorValue.Text = dentist.Initials;
            }

            labelAlcoholCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            // The visit-number checkboxes are disabled in the designer, so they only display these
            // stored flags; null flags leave them unchanged.
            if (obj.Alcohol1stTime != null)
            {
                this.checkBoxAlcohol1stTime.Checked = obj.Alcohol1stTime.Value;
            }

            if (obj.Alcohol2ndTime != null)
            {
                this.checkBoxAlcohol2ndTime.Checked = obj.Alcohol2ndTime.Value;
            }

            if (obj.Alcohol3rdTime != null)
            {
                this.checkBoxAlcohol3rdTime.Checked = obj.Alcohol3rdTime.Value;
            }
        }

        /// <summary>
        /// Writes the control state into obj and returns the same instance. Scores are read from
        /// the checkboxes, stored through SetScoreForQuestion, then read back with
        /// GetScoreForQuestion, so the score boxes show what the object holds; a null score prints
        /// as empty text.
        /// </summary>
        internal AlcoholJournalSchemaDataObject fillDataObj(AlcoholJournalSchemaDataObject obj)
        {
            obj.Visitationsdato = this.simpleDateTimePickerAlcoholVisitationondate.Value;

            for (int i = 1; i <= 3; i++)
            {
                var score = GetScoreFromQuestion(i);
                obj.SetScoreForQuestion(i, score);
            }
            textBoxQ1Score.Text = obj.GetScoreForQuestion(1).ToString();
            textBoxQ2Score.Text = obj.GetScoreForQuestion(2).ToString();
            textBoxQ3Score.Text = obj.GetScoreForQuestion(3).ToString();
            
            // An indeterminate checkbox leaves the object's flag untouched, so only a definite
            // checked or unchecked choice is written.
            if (this.checkBoxAlcoholSummarizeNoFillIn.CheckState != CheckState.Indeterminate)
            {
                obj.AlcoholSummarizeNoFillIn = this.checkBoxAlcoholSummarizeNoFillIn.Checked;
            }

            if (this.checkBoxAlcoholSummarizeReasons.CheckState != CheckState.Indeterminate)
            {
                obj.AlcoholSummarizeReasons = this.checkBoxAlcoholSummarizeReasons.Checked;
            }

            if (this.checkBoxAlcoholSummarizeReference.CheckState != CheckState.Indeterminate)
            {
                obj.AlcoholSummarizeReference = this.checkBoxAlcoholSummarizeReference.Checked;
            }

            if (this.textBoxAlcoholSummarizeReasons.Text != null)
            {
                obj.AlcoholSummarizeReasonsText = this.textBoxAlcoholSummarizeReasons.Text;
            }

            return obj;
        }

        /// <summary>
        /// Counts the checked boxes; none, or two or more, fails and puts errorMessage on the
        /// question's validate label through the ErrorProvider. It does not clear earlier errors;
        /// IsValid does that first.
        /// </summary>
        public bool ValidateExactlyOneCheckPerQuestion(QuestionContainer question, string errorMessage)
        {
            if (question.Checkboxes.Count(x => x.Checked) != 1)
            {
                AlcoholErrorProvider.SetError(question.ValidateLabel, errorMessage);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Clears old error marks, then returns false at the first failing rule, so at most one
        /// error shows. Answers are required only when neither no-fill-in nor reasons is ticked;
        /// for example, nothing checked for question 1 marks labelQ1Valid, and questions 2 and 3
        /// are not examined. A ticked reasons box also needs non-empty reason text.
        /// </summary>
        internal bool IsValid()
        {
            var errorMessage = "Svar med præcis et kryds";
            AlcoholErrorProvider.Clear();

            if (!this.checkBoxAlcoholSummarizeReasons.Checked && !this.checkBoxAlcoholSummarizeNoFillIn.Checked)
            {
                for (var i = 1; i <= 3; i++)
                {
                    if (!ValidateExactlyOneCheckPerQuestion(Question(i), errorMessage))
                        return false;
                }
            }

            if(this.checkBoxAlcoholSummarizeReasons.Checked)
            {
                if (this.textBoxAlcoholSummarizeReasons.Text == null || this.textBoxAlcoholSummarizeReasons.Text.Length == 0)
                {
                    AlcoholErrorProvider.SetError(validatingSummarizeLabel, "Mangler at udfylde");
                    return false;
                }
            }
            
            return true;
        }

        /// <summary>
        /// The designer gives these labels placeholder text; emptying it leaves them as bare
        /// anchors for the ErrorProvider icons.
        /// </summary>
        private void setValidatingLabels()
        {
            this.validatingPresentLabel.Text = "";
            this.validatingSummarizeLabel.Text = "";

            for (var i = 1; i <= 3; i++)
            {
                Question(i).ValidateLabel.Text = "";
            }    
        }

        internal bool IsReferred()
        {
            if (this.checkBoxAlcoholSummarizeReference.Checked)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Runs both when an answer is checked and when it is unchecked. The guard must be set
        /// before unchecking siblings, because each uncheck raises this handler again. Without it,
        /// the nested call for a sibling would uncheck every other box in the row, including the
        /// one just clicked. The sender must be a key of checkboxQuestionMap.
        /// </summary>
        private void checkBoxQuestion_CheckedChanged(object sender, EventArgs e)
        {
            if (ignore)
                return;
            ignore = true;
            var clicked = sender as CheckBox;
            foreach (var checkbox in checkboxQuestionMap[clicked].Checkboxes.Except(new[] { clicked }))
                checkbox.Checked = false;
            
            // Clear summary
            ClearSchemaNoFillValues();
            if (ScoreInvalidated != null)
                ScoreInvalidated(sender, e);
            ignore = false;
        }

        /// <summary>
        /// Shows the object's per-question scores and total: null question scores print as empty
        /// text, a total of 0 is shown, and only a negative total is blanked.
        /// </summary>
        public void RefreshAlcoholScore(AlcoholJournalSchemaDataObject obj)
        {
            textBoxQ1Score.Text = obj.GetScoreForQuestion(1).ToString();
            textBoxQ2Score.Text = obj.GetScoreForQuestion(2).ToString();
            textBoxQ3Score.Text = obj.GetScoreForQuestion(3).ToString();

            textBoxAlcoholSummarizeScore.Text = (obj.AlcoholSummarizeScore >= 0) ? obj.AlcoholSummarizeScore.ToString() : string.Empty;
        }

        /// <summary>
        /// Ticking reasons clears all answers and scores and unticks no-fill-in. Unticking it
        /// disables the reason text box and discards its text.
        /// </summary>
        private void checkBoxAlcoholSummarizeReasons_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                ClearSchemaFillValues();
                this.textBoxAlcoholSummarizeReasons.Enabled = true;
                this.checkBoxAlcoholSummarizeNoFillIn.Checked = false;
            }
            else
            {
                this.textBoxAlcoholSummarizeReasons.Enabled = false;
                this.textBoxAlcoholSummarizeReasons.Text = null;
            }
        }

        /// <summary>
        /// Ticking no-fill-in clears the answers. Their CheckedChanged handlers untick no-fill-in
        /// through ClearSchemaNoFillValues, so the box is ticked again at the end. That nested
        /// change reruns this handler, which then finds nothing left to clear. Unticking does
        /// nothing here.
        /// </summary>
        private void checkBoxAlcoholSummarizeNoFillIn_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                ClearSchemaFillValues();
                this.checkBoxAlcoholSummarizeReasons.Checked = false;
                this.checkBoxAlcoholSummarizeNoFillIn.Checked = true;
            }
        }

        /// <summary>
        /// Called on every answer change. Unticking reasons here also runs its handler, which
        /// disables and empties the reason text box.
        /// </summary>
        private void ClearSchemaNoFillValues()
        {
            this.checkBoxAlcoholSummarizeNoFillIn.Checked = false;
            this.checkBoxAlcoholSummarizeReasons.Checked = false;
        }

        /// <summary>
        /// The array order fixes the scores: the first box of each question scores 0 and the fifth
        /// scores 4. Dictionary.Add throws if the same checkbox is listed in two questions.
        /// </summary>
        private void SetupQuestionContainers()
        {
            this._questions = new List<QuestionContainer>() 
            {
                new QuestionContainer()
                {
                    Checkboxes = new CheckBox[]{ checkBoxQ1_1, checkBoxQ1_2, checkBoxQ1_3, checkBoxQ1_4, checkBoxQ1_5 },
                    ScoreTextBox = textBoxQ1Score,
                    ValidateLabel = labelQ1Valid,
                },
                new QuestionContainer() 
                {
                    Checkboxes = new CheckBox[]{ checkBoxQ2_1, checkBoxQ2_2, checkBoxQ2_3, checkBoxQ2_4, checkBoxQ2_5 },
                    ScoreTextBox = textBoxQ2Score,
                    ValidateLabel = labelQ2Valid,
                },
                new QuestionContainer() 
                {
                    Checkboxes = new CheckBox[]{ checkBoxQ3_1, checkBoxQ3_2, checkBoxQ3_3, checkBoxQ3_4, checkBoxQ3_5 },
                    ScoreTextBox = textBoxQ3Score,
                    ValidateLabel = labelQ3Valid,
                },
            };

            checkboxQuestionMap = new Dictionary<CheckBox, QuestionContainer>();

            foreach (var question in _questions)
            {
                foreach (var checkbox in question.Checkboxes)
                {
                    checkboxQuestionMap.Add(checkbox, question);
                }
            }
        }

        /// <summary>
        /// Takes 1-based numbers; for example, Question(3) returns _questions[2], while 0 or 4
        /// throws an ApplicationException that names the valid range.
        /// </summary>
        private QuestionContainer Question(int question)
        {
            if (question < 1 || question > _questions.Count)
                throw new ApplicationException("Ukendt spørgsmål. Der findes spørgsmål 1 - " + _questions.Count);
            return _questions[question - 1];
        }

        // Clears score
        private void ClearSchemaFillValues()
        {
            for (int i = 1; i <= 3; i++)
            {
                foreach (var checkbox in Question(i).Checkboxes)
                    checkbox.Checked = false;
                Question(i).ScoreTextBox.Text = "";
            }

            textBoxAlcoholSummarizeScore.Text = "";
        }

        /// <summary>
        /// Sets the visit date to today when the form has no stored data; fillGUI overwrites it.
        /// </summary>
        internal void initializeGUI()
        {
            // Fill in standard information
            this.simpleDateTimePickerAlcoholVisitationondate.Value = DateTime.Today;
        }

        /// <summary>
        /// Save is raised without a null check, so a handler must be attached before the button can
        /// be clicked.
        /// </summary>
        private void buttonctrlAlcoholSave_Click(object sender, EventArgs e)
        {
            this.Save(sender, e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out the form. It wires each of the fifteen answer checkboxes to
        /// checkBoxQuestion_CheckedChanged and the reasons and no-fill-in boxes to their own
        /// handlers. It registers the inputs with guiWatcher1 so their changes raise
        /// ContentChanged. The score boxes, reason text box, visit-number boxes and Save button
        /// start disabled.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.AlcoholErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelAlcoholDetail = new System.Windows.Forms.Panel();
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxAlcoholSummarizeScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAlcoholSummarizeScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel38 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSummarizeLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholSummarize = new PrireRel.ObdeRa.Controls.Label();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxAlcoholSummarizeReasons = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxAlcoholSummarizeReasons = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAlcoholSummarizeReference = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAlcoholSummarizeNoFillIn = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ3_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ3Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ2_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ3Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholActive = new PrireRel.ObdeRa.Controls.Label();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ2Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ2Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholCalm = new PrireRel.ObdeRa.Controls.Label();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ1Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelAlcoholScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelAlcoholLastWeek = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ1_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ1Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholMude = new PrireRel.ObdeRa.Controls.Label();
            this.panelTopAlcoholSchema = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxAlcohol3rdTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAlcohol2ndTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAlcohol1stTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelBrilatoVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerAlcoholVisitationondate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelAlcoholCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelAlcoholName = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelAlcoholReference = new PrireRel.ObdeRa.Controls.Label();
            this.buttonctrlAlcoholSave = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.labelChildNameValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildName = new PrireRel.ObdeRa.Controls.Label();
            this.labelCprValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
            ((System.ComponentModel.ISupportInitialize)(this.AlcoholErrorProvider)).BeginInit();
            this.panelMid.SuspendLayout();
            this.panelAlcoholDetail.SuspendLayout();
            this.panel37.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel39.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel33.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel32.SuspendLayout();
            this.panelTopAlcoholSchema.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // AlcoholErrorProvider
            // 
            this.AlcoholErrorProvider.ContainerControl = this;
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelAlcoholDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 0);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(723, 458);
            this.panelMid.TabIndex = 2;
            // 
            // panelAlcoholDetail
            // 
            this.panelAlcoholDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelAlcoholDetail.Controls.Add(this.panel37);
            this.panelAlcoholDetail.Controls.Add(this.panel38);
            this.panelAlcoholDetail.Controls.Add(this.panel39);
            this.panelAlcoholDetail.Controls.Add(this.panel12);
            this.panelAlcoholDetail.Controls.Add(this.panel13);
            this.panelAlcoholDetail.Controls.Add(this.panel9);
            this.panelAlcoholDetail.Controls.Add(this.panel14);
            this.panelAlcoholDetail.Controls.Add(this.panel10);
            this.panelAlcoholDetail.Controls.Add(this.panel11);
            this.panelAlcoholDetail.Controls.Add(this.panel33);
            this.panelAlcoholDetail.Controls.Add(this.panel21);
            this.panelAlcoholDetail.Controls.Add(this.panel19);
            this.panelAlcoholDetail.Controls.Add(this.panel18);
            this.panelAlcoholDetail.Controls.Add(this.panel27);
            this.panelAlcoholDetail.Controls.Add(this.panel32);
            this.panelAlcoholDetail.Location = new System.Drawing.Point(0, 48);
            this.panelAlcoholDetail.Name = "panelAlcoholDetail";
            this.panelAlcoholDetail.Size = new System.Drawing.Size(723, 362);
            this.panelAlcoholDetail.TabIndex = 2;
            // 
            // panel37
            // 
            this.panel37.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel37.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel37.BackColor2 = System.Drawing.Color.White;
            this.panel37.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel37.Controls.Add(this.textBoxAlcoholSummarizeScore);
            this.panel37.Controls.Add(this.labelAlcoholSummarizeScore);
            this.panel37.Location = new System.Drawing.Point(658, 295);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(65, 66);
            this.panel37.TabIndex = 40;
            // 
            // textBoxAlcoholSummarizeScore
            // 
            this.textBoxAlcoholSummarizeScore.Enabled = false;
            this.textBoxAlcoholSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAlcoholSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAlcoholSummarizeScore.Location = new System.Drawing.Point(13, 24);
            this.textBoxAlcoholSummarizeScore.Name = "textBoxAlcoholSummarizeScore";
            this.textBoxAlcoholSummarizeScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxAlcoholSummarizeScore.TabIndex = 1;
            this.textBoxAlcoholSummarizeScore.TabStop = false;
            // 
            // labelAlcoholSummarizeScore
            // 
            this.labelAlcoholSummarizeScore.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholSummarizeScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholSummarizeScore.Location = new System.Drawing.Point(12, 8);
            this.labelAlcoholSummarizeScore.Name = "labelAlcoholSummarizeScore";
            this.labelAlcoholSummarizeScore.Size = new System.Drawing.Size(48, 16);
            this.labelAlcoholSummarizeScore.TabIndex = 0;
            this.labelAlcoholSummarizeScore.Text = "Samlet score";
            // 
            // panel38
            // 
            this.panel38.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel38.BackColor2 = System.Drawing.Color.White;
            this.panel38.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel38.Controls.Add(this.validatingSummarizeLabel);
            this.panel38.Controls.Add(this.labelAlcoholSummarize);
            this.panel38.Location = new System.Drawing.Point(0, 295);
            this.panel38.Name = "panel38";
            this.panel38.Size = new System.Drawing.Size(266, 66);
            this.panel38.TabIndex = 39;
            // 
            // validatingSummarizeLabel
            // 
            this.validatingSummarizeLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSummarizeLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSummarizeLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSummarizeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSummarizeLabel.Location = new System.Drawing.Point(244, 16);
            this.validatingSummarizeLabel.Name = "validatingSummarizeLabel";
            this.validatingSummarizeLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSummarizeLabel.TabIndex = 16;
            this.validatingSummarizeLabel.Text = "A";
            // 
            // labelAlcoholSummarize
            // 
            this.labelAlcoholSummarize.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholSummarize.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholSummarize.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholSummarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholSummarize.Location = new System.Drawing.Point(8, 16);
            this.labelAlcoholSummarize.Name = "labelAlcoholSummarize";
            this.labelAlcoholSummarize.Size = new System.Drawing.Size(120, 16);
            this.labelAlcoholSummarize.TabIndex = 0;
            this.labelAlcoholSummarize.Text = "Sammenfatning";
            // 
            // panel39
            // 
            this.panel39.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel39.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel39.BackColor2 = System.Drawing.Color.White;
            this.panel39.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel39.Controls.Add(this.textBoxAlcoholSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxAlcoholSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxAlcoholSummarizeReference);
            this.panel39.Controls.Add(this.checkBoxAlcoholSummarizeNoFillIn);
            this.panel39.Location = new System.Drawing.Point(266, 295);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(392, 66);
            this.panel39.TabIndex = 38;
            // 
            // textBoxAlcoholSummarizeReasons
            // 
            this.textBoxAlcoholSummarizeReasons.Enabled = false;
            this.textBoxAlcoholSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAlcoholSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAlcoholSummarizeReasons.Location = new System.Drawing.Point(231, 30);
            this.textBoxAlcoholSummarizeReasons.Name = "textBoxAlcoholSummarizeReasons";
            this.textBoxAlcoholSummarizeReasons.Size = new System.Drawing.Size(119, 19);
            this.textBoxAlcoholSummarizeReasons.TabIndex = 6;
            // 
            // checkBoxAlcoholSummarizeReasons
            // 
            this.checkBoxAlcoholSummarizeReasons.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcoholSummarizeReasons.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcoholSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcoholSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcoholSummarizeReasons.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcoholSummarizeReasons.Location = new System.Drawing.Point(6, 21);
            this.checkBoxAlcoholSummarizeReasons.Name = "checkBoxAlcoholSummarizeReasons";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcoholSummarizeReasons, true);
            this.checkBoxAlcoholSummarizeReasons.Size = new System.Drawing.Size(219, 40);
            this.checkBoxAlcoholSummarizeReasons.TabIndex = 5;
            this.checkBoxAlcoholSummarizeReasons.Text = "Det kan ikke lade sig gøre at udfylde spørgeskema, på grund af ";
            this.checkBoxAlcoholSummarizeReasons.UseVisualStyleBackColor = false;
            this.checkBoxAlcoholSummarizeReasons.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAlcoholSummarizeReasons.CheckedChanged += new System.EventHandler(this.checkBoxAlcoholSummarizeReasons_CheckedChanged);
            // 
            // checkBoxAlcoholSummarizeReference
            // 
            this.checkBoxAlcoholSummarizeReference.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcoholSummarizeReference.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcoholSummarizeReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcoholSummarizeReference.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcoholSummarizeReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcoholSummarizeReference.Location = new System.Drawing.Point(288, 7);
            this.checkBoxAlcoholSummarizeReference.Name = "checkBoxAlcoholSummarizeReference";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcoholSummarizeReference, true);
            this.checkBoxAlcoholSummarizeReference.Size = new System.Drawing.Size(62, 16);
            this.checkBoxAlcoholSummarizeReference.TabIndex = 2;
            this.checkBoxAlcoholSummarizeReference.Text = "Henvist";
            this.checkBoxAlcoholSummarizeReference.UseVisualStyleBackColor = false;
            this.checkBoxAlcoholSummarizeReference.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxAlcoholSummarizeNoFillIn
            // 
            this.checkBoxAlcoholSummarizeNoFillIn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcoholSummarizeNoFillIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcoholSummarizeNoFillIn.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcoholSummarizeNoFillIn.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcoholSummarizeNoFillIn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcoholSummarizeNoFillIn.Location = new System.Drawing.Point(6, 7);
            this.checkBoxAlcoholSummarizeNoFillIn.Name = "checkBoxAlcoholSummarizeNoFillIn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcoholSummarizeNoFillIn, true);
            this.checkBoxAlcoholSummarizeNoFillIn.Size = new System.Drawing.Size(288, 16);
            this.checkBoxAlcoholSummarizeNoFillIn.TabIndex = 1;
            this.checkBoxAlcoholSummarizeNoFillIn.Text = "Mor/far/partner ønsker ikke at udfylde spørgeskema";
            this.checkBoxAlcoholSummarizeNoFillIn.UseVisualStyleBackColor = false;
            this.checkBoxAlcoholSummarizeNoFillIn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAlcoholSummarizeNoFillIn.CheckedChanged += new System.EventHandler(this.checkBoxAlcoholSummarizeNoFillIn_CheckedChanged);
            // 
            // panel12
            // 
            this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel12.BackColor = System.Drawing.Color.White;
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.checkBoxQ3_3);
            this.panel12.Controls.Add(this.checkBoxQ3_1);
            this.panel12.Controls.Add(this.checkBoxQ3_2);
            this.panel12.Controls.Add(this.checkBoxQ3_4);
            this.panel12.Controls.Add(this.checkBoxQ3_5);
            this.panel12.Location = new System.Drawing.Point(266, 217);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(392, 78);
            this.panel12.TabIndex = 21;
            // 
            // checkBoxQ3_3
            // 
            this.checkBoxQ3_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ3_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ3_3.Name = "checkBoxQ3_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_3, true);
            this.checkBoxQ3_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ3_3.TabIndex = 20;
            this.checkBoxQ3_3.Text = "Månedligt";
            this.checkBoxQ3_3.UseVisualStyleBackColor = false;
            this.checkBoxQ3_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_1
            // 
            this.checkBoxQ3_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ3_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ3_1.Name = "checkBoxQ3_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_1, true);
            this.checkBoxQ3_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ3_1.TabIndex = 16;
            this.checkBoxQ3_1.Text = "Aldrig";
            this.checkBoxQ3_1.UseVisualStyleBackColor = false;
            this.checkBoxQ3_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_2
            // 
            this.checkBoxQ3_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ3_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_2.Location = new System.Drawing.Point(142, 6);
            this.checkBoxQ3_2.Name = "checkBoxQ3_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_2, true);
            this.checkBoxQ3_2.Size = new System.Drawing.Size(103, 31);
            this.checkBoxQ3_2.TabIndex = 17;
            this.checkBoxQ3_2.Text = "Sjældent";
            this.checkBoxQ3_2.UseVisualStyleBackColor = false;
            this.checkBoxQ3_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_4
            // 
            this.checkBoxQ3_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ3_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ3_4.Name = "checkBoxQ3_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_4, true);
            this.checkBoxQ3_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ3_4.TabIndex = 22;
            this.checkBoxQ3_4.Text = "Ugentligt";
            this.checkBoxQ3_4.UseVisualStyleBackColor = false;
            this.checkBoxQ3_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_5
            // 
            this.checkBoxQ3_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ3_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ3_5.Name = "checkBoxQ3_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_5, true);
            this.checkBoxQ3_5.Size = new System.Drawing.Size(194, 16);
            this.checkBoxQ3_5.TabIndex = 28;
            this.checkBoxQ3_5.Text = "Dagligt eller næsten dagligt";
            this.checkBoxQ3_5.UseVisualStyleBackColor = false;
            this.checkBoxQ3_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel13
            // 
            this.panel13.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel13.BackColor = System.Drawing.Color.White;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.textBoxQ3Score);
            this.panel13.Location = new System.Drawing.Point(658, 217);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(65, 78);
            this.panel13.TabIndex = 16;
            // 
            // textBoxQ3Score
            // 
            this.textBoxQ3Score.Enabled = false;
            this.textBoxQ3Score.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxQ3Score.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxQ3Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ3Score.Name = "textBoxQ3Score";
            this.textBoxQ3Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ3Score.TabIndex = 0;
            this.textBoxQ3Score.TabStop = false;
            // 
            // panel9
            // 
            this.panel9.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.checkBoxQ2_3);
            this.panel9.Controls.Add(this.checkBoxQ2_1);
            this.panel9.Controls.Add(this.checkBoxQ2_2);
            this.panel9.Controls.Add(this.checkBoxQ2_4);
            this.panel9.Controls.Add(this.checkBoxQ2_5);
            this.panel9.Location = new System.Drawing.Point(266, 139);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(392, 78);
            this.panel9.TabIndex = 20;
            // 
            // checkBoxQ2_3
            // 
            this.checkBoxQ2_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ2_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ2_3.Name = "checkBoxQ2_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_3, true);
            this.checkBoxQ2_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ2_3.TabIndex = 20;
            this.checkBoxQ2_3.Text = "5-6 genstande";
            this.checkBoxQ2_3.UseVisualStyleBackColor = false;
            this.checkBoxQ2_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_1
            // 
            this.checkBoxQ2_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ2_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ2_1.Name = "checkBoxQ2_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_1, true);
            this.checkBoxQ2_1.Size = new System.Drawing.Size(129, 16);
            this.checkBoxQ2_1.TabIndex = 16;
            this.checkBoxQ2_1.Text = "1-2 genstande";
            this.checkBoxQ2_1.UseVisualStyleBackColor = false;
            this.checkBoxQ2_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_2
            // 
            this.checkBoxQ2_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ2_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_2.Location = new System.Drawing.Point(142, 6);
            this.checkBoxQ2_2.Name = "checkBoxQ2_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_2, true);
            this.checkBoxQ2_2.Size = new System.Drawing.Size(103, 31);
            this.checkBoxQ2_2.TabIndex = 17;
            this.checkBoxQ2_2.Text = "3-4 genstande";
            this.checkBoxQ2_2.UseVisualStyleBackColor = false;
            this.checkBoxQ2_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_4
            // 
            this.checkBoxQ2_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ2_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ2_4.Name = "checkBoxQ2_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_4, true);
            this.checkBoxQ2_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ2_4.TabIndex = 22;
            this.checkBoxQ2_4.Text = "7-9 genstande";
            this.checkBoxQ2_4.UseVisualStyleBackColor = false;
            this.checkBoxQ2_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_5
            // 
            this.checkBoxQ2_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ2_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ2_5.Name = "checkBoxQ2_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_5, true);
            this.checkBoxQ2_5.Size = new System.Drawing.Size(194, 16);
            this.checkBoxQ2_5.TabIndex = 30;
            this.checkBoxQ2_5.Text = "10 eller flere genstande";
            this.checkBoxQ2_5.UseVisualStyleBackColor = false;
            this.checkBoxQ2_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.White;
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.labelQ3Valid);
            this.panel14.Controls.Add(this.labelAlcoholActive);
            this.panel14.Location = new System.Drawing.Point(0, 217);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(266, 78);
            this.panel14.TabIndex = 15;
            // 
            // labelQ3Valid
            // 
            this.labelQ3Valid.BackColor = System.Drawing.Color.Transparent;
            this.labelQ3Valid.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelQ3Valid.ForeColor = System.Drawing.Color.Black;
            this.labelQ3Valid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelQ3Valid.Location = new System.Drawing.Point(244, 19);
            this.labelQ3Valid.Name = "labelQ3Valid";
            this.labelQ3Valid.Size = new System.Drawing.Size(10, 16);
            this.labelQ3Valid.TabIndex = 17;
            this.labelQ3Valid.Text = "A";
            // 
            // labelAlcoholActive
            // 
            this.labelAlcoholActive.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholActive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholActive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholActive.Location = new System.Drawing.Point(8, 8);
            this.labelAlcoholActive.Name = "labelAlcoholActive";
            this.labelAlcoholActive.Size = new System.Drawing.Size(250, 40);
            this.labelAlcoholActive.TabIndex = 0;
            this.labelAlcoholActive.Text = "3. Hvor tit drikker du fem genstande eller flere ved samme lejlighed?";
            // 
            // panel10
            // 
            this.panel10.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.textBoxQ2Score);
            this.panel10.Location = new System.Drawing.Point(658, 139);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(65, 78);
            this.panel10.TabIndex = 13;
            // 
            // textBoxQ2Score
            // 
            this.textBoxQ2Score.Enabled = false;
            this.textBoxQ2Score.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxQ2Score.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxQ2Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ2Score.Name = "textBoxQ2Score";
            this.textBoxQ2Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ2Score.TabIndex = 0;
            this.textBoxQ2Score.TabStop = false;
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.labelQ2Valid);
            this.panel11.Controls.Add(this.labelAlcoholCalm);
            this.panel11.Location = new System.Drawing.Point(0, 139);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(266, 78);
            this.panel11.TabIndex = 12;
            // 
            // labelQ2Valid
            // 
            this.labelQ2Valid.BackColor = System.Drawing.Color.Transparent;
            this.labelQ2Valid.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelQ2Valid.ForeColor = System.Drawing.Color.Black;
            this.labelQ2Valid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelQ2Valid.Location = new System.Drawing.Point(244, 19);
            this.labelQ2Valid.Name = "labelQ2Valid";
            this.labelQ2Valid.Size = new System.Drawing.Size(10, 16);
            this.labelQ2Valid.TabIndex = 17;
            this.labelQ2Valid.Text = "A";
            // 
            // labelAlcoholCalm
            // 
            this.labelAlcoholCalm.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholCalm.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholCalm.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholCalm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholCalm.Location = new System.Drawing.Point(8, 8);
            this.labelAlcoholCalm.Name = "labelAlcoholCalm";
            this.labelAlcoholCalm.Size = new System.Drawing.Size(252, 50);
            this.labelAlcoholCalm.TabIndex = 0;
            this.labelAlcoholCalm.Text = "2. Hvor mange genstande drikker du almindeligvis, når du drikker noget?";
            // 
            // panel33
            // 
            this.panel33.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel33.BackColor = System.Drawing.Color.White;
            this.panel33.BackColor2 = System.Drawing.Color.White;
            this.panel33.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel33.Controls.Add(this.textBoxQ1Score);
            this.panel33.Location = new System.Drawing.Point(658, 61);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(65, 78);
            this.panel33.TabIndex = 7;
            // 
            // textBoxQ1Score
            // 
            this.textBoxQ1Score.Enabled = false;
            this.textBoxQ1Score.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxQ1Score.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxQ1Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ1Score.Name = "textBoxQ1Score";
            this.textBoxQ1Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ1Score.TabIndex = 0;
            this.textBoxQ1Score.TabStop = false;
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Location = new System.Drawing.Point(0, 0);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(266, 61);
            this.panel21.TabIndex = 2;
            // 
            // panel19
            // 
            this.panel19.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel19.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Controls.Add(this.labelAlcoholScore);
            this.panel19.Location = new System.Drawing.Point(658, 0);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(65, 61);
            this.panel19.TabIndex = 4;
            // 
            // labelAlcoholScore
            // 
            this.labelAlcoholScore.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholScore.Location = new System.Drawing.Point(16, 32);
            this.labelAlcoholScore.Name = "labelAlcoholScore";
            this.labelAlcoholScore.Size = new System.Drawing.Size(40, 16);
            this.labelAlcoholScore.TabIndex = 0;
            this.labelAlcoholScore.Text = "Score";
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.labelAlcoholLastWeek);
            this.panel18.Location = new System.Drawing.Point(266, 0);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(392, 61);
            this.panel18.TabIndex = 18;
            // 
            // labelAlcoholLastWeek
            // 
            this.labelAlcoholLastWeek.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelAlcoholLastWeek.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholLastWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholLastWeek.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholLastWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholLastWeek.Location = new System.Drawing.Point(6, 8);
            this.labelAlcoholLastWeek.Name = "labelAlcoholLastWeek";
            this.labelAlcoholLastWeek.Size = new System.Drawing.Size(374, 40);
            this.labelAlcoholLastWeek.TabIndex = 0;
            this.labelAlcoholLastWeek.Text = "Sæt venligst ved hvert af de 3 udsagn et kryds idet felt, der kommer tættest på personens alkoholindtag";
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxQ1_3);
            this.panel27.Controls.Add(this.checkBoxQ1_1);
            this.panel27.Controls.Add(this.checkBoxQ1_2);
            this.panel27.Controls.Add(this.checkBoxQ1_4);
            this.panel27.Controls.Add(this.checkBoxQ1_5);
            this.panel27.Location = new System.Drawing.Point(266, 61);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(392, 78);
            this.panel27.TabIndex = 19;
            // 
            // checkBoxQ1_3
            // 
            this.checkBoxQ1_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ1_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_3.Location = new System.Drawing.Point(250, -7);
            this.checkBoxQ1_3.Name = "checkBoxQ1_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_3, true);
            this.checkBoxQ1_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ1_3.TabIndex = 14;
            this.checkBoxQ1_3.Text = "2-4 gange om måneden";
            this.checkBoxQ1_3.UseVisualStyleBackColor = false;
            this.checkBoxQ1_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_1
            // 
            this.checkBoxQ1_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ1_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_1.Location = new System.Drawing.Point(8, 8);
            this.checkBoxQ1_1.Name = "checkBoxQ1_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_1, true);
            this.checkBoxQ1_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ1_1.TabIndex = 10;
            this.checkBoxQ1_1.Text = "Aldrig";
            this.checkBoxQ1_1.UseVisualStyleBackColor = false;
            this.checkBoxQ1_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_2
            // 
            this.checkBoxQ1_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ1_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_2.Location = new System.Drawing.Point(142, 1);
            this.checkBoxQ1_2.Name = "checkBoxQ1_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_2, true);
            this.checkBoxQ1_2.Size = new System.Drawing.Size(103, 31);
            this.checkBoxQ1_2.TabIndex = 11;
            this.checkBoxQ1_2.Text = "Højst én gang om måneden";
            this.checkBoxQ1_2.UseVisualStyleBackColor = false;
            this.checkBoxQ1_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_4
            // 
            this.checkBoxQ1_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ1_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_4.Location = new System.Drawing.Point(8, 30);
            this.checkBoxQ1_4.Name = "checkBoxQ1_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_4, true);
            this.checkBoxQ1_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ1_4.TabIndex = 16;
            this.checkBoxQ1_4.Text = "2-3 gange om ugen";
            this.checkBoxQ1_4.UseVisualStyleBackColor = false;
            this.checkBoxQ1_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_5
            // 
            this.checkBoxQ1_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxQ1_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_5.Location = new System.Drawing.Point(142, 45);
            this.checkBoxQ1_5.Name = "checkBoxQ1_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_5, true);
            this.checkBoxQ1_5.Size = new System.Drawing.Size(194, 16);
            this.checkBoxQ1_5.TabIndex = 18;
            this.checkBoxQ1_5.Text = "4 gange om ugen eller oftere";
            this.checkBoxQ1_5.UseVisualStyleBackColor = false;
            this.checkBoxQ1_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel32
            // 
            this.panel32.BackColor = System.Drawing.Color.White;
            this.panel32.BackColor2 = System.Drawing.Color.White;
            this.panel32.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel32.Controls.Add(this.labelQ1Valid);
            this.panel32.Controls.Add(this.labelAlcoholMude);
            this.panel32.Location = new System.Drawing.Point(0, 61);
            this.panel32.Name = "panel32";
            this.panel32.Size = new System.Drawing.Size(266, 78);
            this.panel32.TabIndex = 5;
            // 
            // labelQ1Valid
            // 
            this.labelQ1Valid.BackColor = System.Drawing.Color.Transparent;
            this.labelQ1Valid.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelQ1Valid.ForeColor = System.Drawing.Color.Black;
            this.labelQ1Valid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelQ1Valid.Location = new System.Drawing.Point(244, 8);
            this.labelQ1Valid.Name = "labelQ1Valid";
            this.labelQ1Valid.Size = new System.Drawing.Size(10, 16);
            this.labelQ1Valid.TabIndex = 17;
            this.labelQ1Valid.Text = "A";
            // 
            // labelAlcoholMude
            // 
            this.labelAlcoholMude.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholMude.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholMude.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholMude.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholMude.Location = new System.Drawing.Point(8, 8);
            this.labelAlcoholMude.Name = "labelAlcoholMude";
            this.labelAlcoholMude.Size = new System.Drawing.Size(252, 53);
            this.labelAlcoholMude.TabIndex = 0;
            this.labelAlcoholMude.Text = "1. Hvor tit drikker du noget, der indeholder alkohol?";
            // 
            // panelTopAlcoholSchema
            // 
            this.panelTopAlcoholSchema.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTopAlcoholSchema.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTopAlcoholSchema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTopAlcoholSchema.Controls.Add(this.labelChildNameValue);
            this.panelTopAlcoholSchema.Controls.Add(this.labelChildName);
            this.panelTopAlcoholSchema.Controls.Add(this.labelCprValue);
            this.panelTopAlcoholSchema.Controls.Add(this.labelCpr);
            this.panelTopAlcoholSchema.Controls.Add(this.checkBoxAlcohol3rdTime);
            this.panelTopAlcoholSchema.Controls.Add(this.checkBoxAlcohol2ndTime);
            this.panelTopAlcoholSchema.Controls.Add(this.checkBoxAlcohol1stTime);
            this.panelTopAlcoholSchema.Controls.Add(this.labelBrilatoVisitationPresent);
            this.panelTopAlcoholSchema.Controls.Add(this.validatingPresentLabel);
            this.panelTopAlcoholSchema.Controls.Add(this.simpleDateTimePickerAlcoholVisitationondate);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholCreator);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholCreateDate);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholVisitCreatorValue);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholVisitationdate);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholCreateDateValue);
            this.panelTopAlcoholSchema.Controls.Add(this.labelAlcoholName);
            this.panelTopAlcoholSchema.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopAlcoholSchema.Location = new System.Drawing.Point(0, 0);
            this.panelTopAlcoholSchema.Name = "panelTopAlcoholSchema";
            this.panelTopAlcoholSchema.Size = new System.Drawing.Size(723, 48);
            this.panelTopAlcoholSchema.TabIndex = 1;
            // 
            // checkBoxAlcohol3rdTime
            // 
            this.checkBoxAlcohol3rdTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcohol3rdTime.Enabled = false;
            this.checkBoxAlcohol3rdTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcohol3rdTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcohol3rdTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcohol3rdTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcohol3rdTime.Location = new System.Drawing.Point(454, 26);
            this.checkBoxAlcohol3rdTime.Name = "checkBoxAlcohol3rdTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcohol3rdTime, true);
            this.checkBoxAlcohol3rdTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxAlcohol3rdTime.TabIndex = 19;
            this.checkBoxAlcohol3rdTime.Text = "3. gang";
            this.checkBoxAlcohol3rdTime.UseVisualStyleBackColor = false;
            this.checkBoxAlcohol3rdTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxAlcohol2ndTime
            // 
            this.checkBoxAlcohol2ndTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcohol2ndTime.Enabled = false;
            this.checkBoxAlcohol2ndTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcohol2ndTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcohol2ndTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcohol2ndTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcohol2ndTime.Location = new System.Drawing.Point(389, 26);
            this.checkBoxAlcohol2ndTime.Name = "checkBoxAlcohol2ndTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcohol2ndTime, true);
            this.checkBoxAlcohol2ndTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxAlcohol2ndTime.TabIndex = 18;
            this.checkBoxAlcohol2ndTime.Text = "2. gang";
            this.checkBoxAlcohol2ndTime.UseVisualStyleBackColor = false;
            this.checkBoxAlcohol2ndTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxAlcohol1stTime
            // 
            this.checkBoxAlcohol1stTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAlcohol1stTime.Enabled = false;
            this.checkBoxAlcohol1stTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAlcohol1stTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAlcohol1stTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAlcohol1stTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAlcohol1stTime.Location = new System.Drawing.Point(317, 26);
            this.checkBoxAlcohol1stTime.Name = "checkBoxAlcohol1stTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAlcohol1stTime, true);
            this.checkBoxAlcohol1stTime.Size = new System.Drawing.Size(66, 16);
            this.checkBoxAlcohol1stTime.TabIndex = 17;
            this.checkBoxAlcohol1stTime.Text = "1. gang";
            this.checkBoxAlcohol1stTime.UseVisualStyleBackColor = false;
            this.checkBoxAlcohol1stTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelBrilatoVisitationPresent
            // 
            this.labelBrilatoVisitationPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelBrilatoVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBrilatoVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelBrilatoVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBrilatoVisitationPresent.Location = new System.Drawing.Point(205, 28);
            this.labelBrilatoVisitationPresent.Name = "labelBrilatoVisitationPresent";
            this.labelBrilatoVisitationPresent.Size = new System.Drawing.Size(120, 16);
            this.labelBrilatoVisitationPresent.TabIndex = 20;
            this.labelBrilatoVisitationPresent.Text = "Skemaet udfyldes for";
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(163, 24);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPresentLabel.TabIndex = 16;
            this.validatingPresentLabel.Text = "A";
            // 
            // simpleDateTimePickerAlcoholVisitationondate
            // 
            this.simpleDateTimePickerAlcoholVisitationondate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerAlcoholVisitationondate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerAlcoholVisitationondate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerAlcoholVisitationondate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerAlcoholVisitationondate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerAlcoholVisitationondate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerAlcoholVisitationondate.FourDigitYear = false;
            this.simpleDateTimePickerAlcoholVisitationondate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerAlcoholVisitationondate.Name = "simpleDateTimePickerAlcoholVisitationondate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerAlcoholVisitationondate, true);
            this.simpleDateTimePickerAlcoholVisitationondate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerAlcoholVisitationondate.TabIndex = 1;
            this.simpleDateTimePickerAlcoholVisitationondate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelAlcoholCreator
            // 
            this.labelAlcoholCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholCreator.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholCreator.Location = new System.Drawing.Point(359, 8);
            this.labelAlcoholCreator.Name = "labelAlcoholCreator";
            this.labelAlcoholCreator.Size = new System.Drawing.Size(28, 16);
            this.labelAlcoholCreator.TabIndex = 3;
            this.labelAlcoholCreator.Text = "Af";
            // 
            // labelAlcoholCreateDate
            // 
            this.labelAlcoholCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholCreateDate.Location = new System.Drawing.Point(207, 8);
            this.labelAlcoholCreateDate.Name = "labelAlcoholCreateDate";
            this.labelAlcoholCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelAlcoholCreateDate.TabIndex = 1;
            this.labelAlcoholCreateDate.Text = "Opret dato";
            // 
            // labelAlcoholVisitCreatorValue
            // 
            this.labelAlcoholVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholVisitCreatorValue.Location = new System.Drawing.Point(391, 8);
            this.labelAlcoholVisitCreatorValue.Name = "labelAlcoholVisitCreatorValue";
            this.labelAlcoholVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            this.labelAlcoholVisitCreatorValue.TabIndex = 4;
            this.labelAlcoholVisitCreatorValue.Text = "Login-navn";
            // 
            // labelAlcoholVisitationdate
            // 
            this.labelAlcoholVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelAlcoholVisitationdate.Name = "labelAlcoholVisitationdate";
            this.labelAlcoholVisitationdate.Size = new System.Drawing.Size(88, 16);
            this.labelAlcoholVisitationdate.TabIndex = 5;
            this.labelAlcoholVisitationdate.Text = "Besøgsdato";
            // 
            // labelAlcoholCreateDateValue
            // 
            this.labelAlcoholCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholCreateDateValue.Location = new System.Drawing.Point(279, 8);
            this.labelAlcoholCreateDateValue.Name = "labelAlcoholCreateDateValue";
            this.labelAlcoholCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelAlcoholCreateDateValue.TabIndex = 2;
            this.labelAlcoholCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelAlcoholName
            // 
            this.labelAlcoholName.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholName.Location = new System.Drawing.Point(8, 8);
            this.labelAlcoholName.Name = "labelAlcoholName";
            this.labelAlcoholName.Size = new System.Drawing.Size(216, 16);
            this.labelAlcoholName.TabIndex = 0;
            this.labelAlcoholName.Text = "Alkoholskema";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelAlcoholReference);
            this.panelBottom.Controls.Add(this.buttonctrlAlcoholSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 410);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(723, 48);
            this.panelBottom.TabIndex = 3;
            // 
            // labelAlcoholReference
            // 
            this.labelAlcoholReference.BackColor = System.Drawing.Color.Transparent;
            this.labelAlcoholReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAlcoholReference.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAlcoholReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAlcoholReference.Location = new System.Drawing.Point(8, 8);
            this.labelAlcoholReference.Name = "labelAlcoholReference";
            this.labelAlcoholReference.Size = new System.Drawing.Size(304, 16);
            this.labelAlcoholReference.TabIndex = 0;
            this.labelAlcoholReference.Text = "Ref.: Sundhedsstyrelsen";
            // 
            // buttonctrlAlcoholSave
            // 
            this.buttonctrlAlcoholSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonctrlAlcoholSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonctrlAlcoholSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonctrlAlcoholSave.Enabled = false;
            this.buttonctrlAlcoholSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonctrlAlcoholSave.Location = new System.Drawing.Point(627, 16);
            this.buttonctrlAlcoholSave.Name = "buttonctrlAlcoholSave";
            this.buttonctrlAlcoholSave.Size = new System.Drawing.Size(88, 20);
            this.buttonctrlAlcoholSave.TabIndex = 1;
            this.buttonctrlAlcoholSave.Text = "&Gem";
            this.buttonctrlAlcoholSave.UseVisualStyleBackColor = false;
            this.buttonctrlAlcoholSave.Click += new System.EventHandler(this.buttonctrlAlcoholSave_Click);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // labelChildNameValue
            // 
            this.labelChildNameValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildNameValue.BackColor = System.Drawing.Color.Transparent;
            this.labelChildNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildNameValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChildNameValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildNameValue.Location = new System.Drawing.Point(591, 26);
            this.labelChildNameValue.Name = "labelChildNameValue";
            this.labelChildNameValue.Size = new System.Drawing.Size(129, 16);
            this.labelChildNameValue.TabIndex = 25;
            this.labelChildNameValue.Text = "1234567890";
            // 
            // labelChildName
            // 
            this.labelChildName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildName.BackColor = System.Drawing.Color.Transparent;
            this.labelChildName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChildName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildName.Location = new System.Drawing.Point(555, 26);
            this.labelChildName.Name = "labelChildName";
            this.labelChildName.Size = new System.Drawing.Size(32, 16);
            this.labelChildName.TabIndex = 24;
            this.labelChildName.Text = "Navn";
            this.labelChildName.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelCprValue
            // 
            this.labelCprValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCprValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCprValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCprValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCprValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCprValue.Location = new System.Drawing.Point(591, 8);
            this.labelCprValue.Name = "labelCprValue";
            this.labelCprValue.Size = new System.Drawing.Size(129, 16);
            this.labelCprValue.TabIndex = 23;
            this.labelCprValue.Text = "XXXXXX-XXXX";
            // 
            // labelCpr
            // 
            this.labelCpr.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCpr.BackColor = System.Drawing.Color.Transparent;
            this.labelCpr.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCpr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCpr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCpr.Location = new System.Drawing.Point(532, 8);
            this.labelCpr.Name = "labelCpr";
            this.labelCpr.Size = new System.Drawing.Size(54, 16);
            this.labelCpr.TabIndex = 22;
            this.labelCpr.Text = "CPR-nr.";
            this.labelCpr.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // AlcoholSchemaControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panelTopAlcoholSchema);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelMid);
            this.Name = "AlcoholSchemaControl";
            this.Size = new System.Drawing.Size(723, 458);
            ((System.ComponentModel.ISupportInitialize)(this.AlcoholErrorProvider)).EndInit();
            this.panelMid.ResumeLayout(false);
            this.panelAlcoholDetail.ResumeLayout(false);
            this.panel37.ResumeLayout(false);
            this.panel37.PerformLayout();
            this.panel38.ResumeLayout(false);
            this.panel39.ResumeLayout(false);
            this.panel39.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panel13.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.panel33.ResumeLayout(false);
            this.panel33.PerformLayout();
            this.panel19.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel32.ResumeLayout(false);
            this.panelTopAlcoholSchema.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
