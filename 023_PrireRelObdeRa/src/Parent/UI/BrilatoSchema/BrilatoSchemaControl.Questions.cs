/*
 * Two-way binding between a thirteen-question schema form and a BrilatoJournalSchemaDataObject,
 * with validation and checkbox rules. fillGUI copies an object into the controls, and fillDataObj
 * copies the controls back. Each question is a QuestionContainer of four checkboxes; a question's
 * score is the zero-based index of its checked box, or -1 when none is checked. Checkbox handlers
 * keep at most one answer per question. They also keep answered questions apart from the "no
 * fill-in" and "reasons" summary options, and raise ScoreInvalidated so the host can recompute
 * scores. SetupQuestionContainers must build _questions and checkboxQuestionMap before any
 * question lookup works.
 */
using System;
using System.Reflection;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using System.ComponentModel;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.General;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.BM.BrilatoSchema;

using log4net;

using PrireRel.ObdeRa.Controls;
using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;

namespace PrireRel.ObdeRa.Parent.UI.BrilatoSchema
{
    public partial class BrilatoSchemaControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Logger for this type, used by FillSaveInfo when no person matches the documenting id.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Raised from the save button. The host presenter subscribes to it and runs its own Save.
        /// </summary>
        internal event EventHandler Save;
        internal event EventHandler ContentChanged;
        /// <summary>
        /// Raised whenever a question answer becomes checked, so a subscriber can recompute the
        /// displayed scores.
        /// </summary>
        internal event EventHandler ScoreInvalidated;

        private void buttonctrlBrilatoSchemaSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (ContentChanged != null)
            {
                ContentChanged(sender, e);
            }
        }

        /// <summary>
        /// A null obj means no schema is stored yet, so the button simply follows
        /// hasContentChanged. For a stored schema, UIHelper.AllowJournalEdit decides from the
        /// Documented time whether editing is still allowed; if it is not, the button stays
        /// disabled even after changes.
        /// </summary>
        internal void ConfigureSchemaSaveOption(BrilatoJournalSchemaDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                    {
                        this.buttonctrlBrilatoSave.Enabled = true;
                    }
                    else
                    {
                        this.buttonctrlBrilatoSave.Enabled = false;
                    }
                }
                else
                {
                    this.buttonctrlBrilatoSave.Enabled = false;
                }
            }
            else
            {
                this.buttonctrlBrilatoSave.Enabled = hasContentChanged;
            }
        }

        /// <summary>
        /// Returns the index of the first checked box, for example 2 when the third box is checked,
        /// or -1 when none is checked. With four boxes per question the result is -1 to 3.
        /// </summary>
        private int GetScoreFromQuestion(int question)
        {
            var position = 0;
            var questionCheckBoxes = Question(question).Checkboxes;
            foreach (var checkbox in questionCheckBoxes)
            {
                if (checkbox.Checked)
                {
                    return position;
                }
                position++;
            }

            return -1;
        }

        /// <summary>
        /// First unchecks every box, so a score of -1 or one outside 0..Length-1 leaves the
        /// question unanswered. Otherwise it checks only the box at that index, for example index 1
        /// for a score of 1.
        /// </summary>
        private void CheckQuestionFromScore(int score, int question)
        {
            var q = Question(question).Checkboxes;
            foreach (var checkbox in q)
            {
                checkbox.Checked = false;
            }

            if (score >= 0 && score < q.Length)
            {
                q[score].Checked = true;
            }
        }
        
        /// <summary>
        /// Nullable fields without a value leave their control as it is, so values set earlier by
        /// initializeGUI or a previous fill survive.
        /// </summary>
        internal void fillGUI(BrilatoJournalSchemaDataObject obj)
        {
            FillSaveInfo(obj);

            this.simpleDateTimePickerBrilatoVisitationondate.Value = obj.Visitationsdato;

            if (obj.BrilatoFirstBorn.HasValue){
                this.checkBoxBrilatoFirstBorn.Checked = obj.BrilatoFirstBorn.Value;
            }

            if (obj.BrilatoSecondBorn.HasValue){
                this.checkBoxBrilatoSecondBorn.Checked = obj.BrilatoSecondBorn.Value;
            }

            if (obj.BrilatoMumAge.HasValue){
                this.textBoxBrilatoMumAge.Text = obj.BrilatoMumAge.Value.ToString();
            }

            if (obj.BrilatoChildAge.HasValue)
            {
                this.textBoxBrilatoChildAge.Text = obj.BrilatoChildAge.Value.ToString();
            }

            // Each stored score selects one box through CheckQuestionFromScore. The summary flags
            // are applied afterwards because checkBoxQuestion_CheckedChanged clears the no-fill
            // and reasons boxes whenever a question box becomes checked.
            CheckQuestionFromScore(obj.GetScoreForQuestion(1), 1);
            CheckQuestionFromScore(obj.GetScoreForQuestion(2), 2);
            CheckQuestionFromScore(obj.GetScoreForQuestion(3), 3);
            CheckQuestionFromScore(obj.GetScoreForQuestion(4), 4);
            CheckQuestionFromScore(obj.GetScoreForQuestion(5), 5);
            CheckQuestionFromScore(obj.GetScoreForQuestion(6), 6);
            CheckQuestionFromScore(obj.GetScoreForQuestion(7), 7);
            CheckQuestionFromScore(obj.GetScoreForQuestion(8), 8);
            CheckQuestionFromScore(obj.GetScoreForQuestion(9), 9);
            CheckQuestionFromScore(obj.GetScoreForQuestion(10), 10);
            CheckQuestionFromScore(obj.GetScoreForQuestion(11), 11);
            CheckQuestionFromScore(obj.GetScoreForQuestion(12), 12);
            CheckQuestionFromScore(obj.GetScoreForQuestion(13), 13);

            if (obj.BrilatoSummarizeNoFillIn.HasValue)
            {
                this.checkBoxBrilatoSummarizeNoFillIn.Checked = obj.BrilatoSummarizeNoFillIn.Value;
            }

            if (obj.BrilatoSummarizeReasons.HasValue)
            {
                this.checkBoxBrilatoSummarizeReasons.Checked = obj.BrilatoSummarizeReasons.Value;
            }

            if (obj.BrilatoSummarizeReference.HasValue)
            {
                this.checkBoxBrilatoSummarizeReference.Checked = obj.BrilatoSummarizeReference.Value;
            }

            this.textBoxBrilatoSummarizeReasons.Text = obj.BrilatoSummarizeReasonsText;
            // A summary score of zero or below is shown as an empty box here, while
            // RefreshBrilatoScore shows 0 as "0".
            this.textBoxBrilatoSummarizeScore.Text = obj.BrilatoSummarizeScore > 0 ? obj.BrilatoSummarizeScore.ToString() : "";
        }

        /// <summary>
        /// Shows who documented the schema, and when, plus the three visit-count flags. The Save
        /// path calls it again after saving so the labels match the reloaded object.
        /// </summary>
        internal void FillSaveInfo(BrilatoJournalSchemaDataObject obj)
        {
            // The person is looked up by obj.DocumentedBy. When none is found, a warning is logged
            // and "?" is shown instead of initials.
            var dentist = (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                this.labelBrilatoVisitCreatorValue.Text = "?";
            }
            else{
                this.labelBrilatoVisitCreatorValue.Text = dentist.Initials;
            }
            
            // Formatted as two-digit day, two-digit month and four-digit year, separated by
            // dashes.
            this.labelBrilatoVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            if (obj.Brilato1stTime.HasValue)
            {
                this.checkBoxBrilato1stTime.Checked = obj.Brilato1stTime.Value;
            }
            if (obj.Brilato2ndTime.HasValue)
            {
                this.checkBoxBrilato2ndTime.Checked = obj.Brilato2ndTime.Value;
            }
            if (obj.Brilato3rdTime.HasValue)
            {
                this.checkBoxBrilato3rdTime.Checked = obj.Brilato3rdTime.Value;
            }

        }

        /// <summary>
        /// Writes the control values into obj and returns the same instance. Checkboxes in the
        /// Indeterminate state leave their property unchanged, so an unanswered tri-state box does
        /// not overwrite a stored value with false.
        /// </summary>
        internal BrilatoJournalSchemaDataObject fillDataObj(BrilatoJournalSchemaDataObject obj)
        {
            obj.Visitationsdato = this.simpleDateTimePickerBrilatoVisitationondate.Value;

            if (this.checkBoxBrilatoFirstBorn.CheckState != CheckState.Indeterminate){
                obj.BrilatoFirstBorn = this.checkBoxBrilatoFirstBorn.Checked;
            }

            if (this.checkBoxBrilatoSecondBorn.CheckState != CheckState.Indeterminate){
                obj.BrilatoSecondBorn = this.checkBoxBrilatoSecondBorn.Checked;
            }
            
            // int.Parse throws on empty or non-numeric text. The presenter calls this only after
            // guiValidator1.IsValid(true) has returned true.
            obj.BrilatoMumAge = int.Parse(this.textBoxBrilatoMumAge.Text);
            obj.BrilatoChildAge = int.Parse(textBoxBrilatoChildAge.Text);

            // Each of the 13 questions is written back, with -1 for a question that has no checked
            // box. The summary score is not written here.
            for (int question = 1; question <= 13; question++)
            {
                obj.SetScoreForQuestion(question, this.GetScoreFromQuestion(question));
            }

            if (this.checkBoxBrilatoSummarizeNoFillIn.CheckState != CheckState.Indeterminate)
            {
                obj.BrilatoSummarizeNoFillIn = this.checkBoxBrilatoSummarizeNoFillIn.Checked;
            }

            if (this.checkBoxBrilatoSummarizeReasons.CheckState != CheckState.Indeterminate)
            {
                obj.BrilatoSummarizeReasons = this.checkBoxBrilatoSummarizeReasons.Checked;
            }

            if (this.checkBoxBrilatoSummarizeReference.CheckState != CheckState.Indeterminate)
            {
                obj.BrilatoSummarizeReference = this.checkBoxBrilatoSummarizeReference.Checked;
            }

            if (this.textBoxBrilatoSummarizeReasons.Text != null)
            {
                obj.BrilatoSummarizeReasonsText = this.textBoxBrilatoSummarizeReasons.Text;
            }

            return obj;
        }

        /// <summary>
        /// Fails for zero checked boxes as well as for two or more, and puts the message on the
        /// question's ValidateLabel.
        /// </summary>
        public bool ValidateExactlyOneCheckPerQuestion(QuestionContainer question, string errorMessage)
        {
            if (question.Checkboxes.Count(x => x.Checked) != 1)
            {
                BrilatoErrorProvider.SetError(question.ValidateLabel, errorMessage);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Clears earlier errors and then stops at the first failed rule, so only one error marker
        /// is shown at a time. Rule 1: first-born or second-born must be checked. Rule 2: unless
        /// no-fill or reasons is checked, every question needs exactly one answer. Rule 3: when
        /// reasons is checked, its text must be non-empty.
        /// </summary>
        internal bool IsValid()
        {
            var schemaValidationErrorMessage = "Svar med præcis et kryds";

            BrilatoErrorProvider.Clear();

            if (!checkBoxBrilatoFirstBorn.Checked && !checkBoxBrilatoSecondBorn.Checked)
            {
                BrilatoErrorProvider.SetError(this.labelBrilatoGenerel, "Mangler at udfylde");
                return false;
            }
            // Choosing "no fill-in" or "reasons" exempts the questions, because those choices
            // clear all answers through ClearSchemaFillValues.
            if (!this.checkBoxBrilatoSummarizeNoFillIn.Checked && !this.checkBoxBrilatoSummarizeReasons.Checked)
            {
                for (int q = 1; q <= 13; q++)
                {
                    if (!ValidateExactlyOneCheckPerQuestion(Question(q), schemaValidationErrorMessage))
                    {
                        return false;
                    }
                }
            }
            if (this.checkBoxBrilatoSummarizeReasons.Checked)
            {
                if (this.textBoxBrilatoSummarizeReasons.Text == null 
                    || this.textBoxBrilatoSummarizeReasons.Text.Length == 0)
                {
                    BrilatoErrorProvider.SetError(this.labelBrilato14Summarize, "Mangler at udfylde");
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// Only refreshes the error markers. The result is ignored and e.Cancel is never set, so
        /// focus is not held on the control.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            IsValid();
        }



        /// <summary>
        /// True exactly when the reference box is checked. The presenter then starts a new activity
        /// after saving.
        /// </summary>
        internal bool IsReferred()
        {
            if (this.checkBoxBrilatoSummarizeReference.Checked)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Makes the four boxes of a question act like radio buttons, using checkboxQuestionMap to
        /// find the sibling boxes. Unchecking a sibling raises this handler again, but with Checked
        /// false it does nothing, so there is no recursion. Answering a question also clears the
        /// no-fill and reasons options, because they exclude answered questions.
        /// </summary>
        private void checkBoxQuestion_CheckedChanged(object sender, System.EventArgs e)
        {
            var checkBox = sender as CheckBox;
            if (checkBox.Checked){
                var unCheckables = (from cb in checkboxQuestionMap[checkBox].Checkboxes 
                    where !checkBox.Equals(cb) select cb);

                foreach (var uncheckable in unCheckables)
                {
                    uncheckable.Checked = false;

                }
                ClearSchemaNoFillValues();

                // Raised only when a box becomes checked; unchecking a box does not trigger a
                // score refresh.
                if (ScoreInvalidated != null)
                {
                    ScoreInvalidated(sender, e);
                }
            }
        }

        #region object validation

        /// <summary>
        /// A negative score means unanswered and is shown as an empty box. Each question's score is
        /// read twice from obj, once for the test and once for the text.
        /// </summary>
        public void RefreshBrilatoScore(BrilatoJournalSchemaDataObject obj)
        {
            this.textBoxQ1Score.Text = obj.GetScoreForQuestion(1) >= 0 ? obj.GetScoreForQuestion(1).ToString(): "";
            this.textBoxQ2Score.Text = obj.GetScoreForQuestion(2) >= 0 ? obj.GetScoreForQuestion(2).ToString(): "";
            this.textBoxQ3Score.Text = obj.GetScoreForQuestion(3) >= 0 ? obj.GetScoreForQuestion(3).ToString(): "";
            this.textBoxQ4Score.Text = obj.GetScoreForQuestion(4) >= 0 ? obj.GetScoreForQuestion(4).ToString(): "";
            this.textBoxQ5Score.Text = obj.GetScoreForQuestion(5) >= 0 ? obj.GetScoreForQuestion(5).ToString(): "";
            this.textBoxQ6Score.Text = obj.GetScoreForQuestion(6) >= 0 ? obj.GetScoreForQuestion(6).ToString(): "";
            this.textBoxQ7Score.Text = obj.GetScoreForQuestion(7) >= 0 ? obj.GetScoreForQuestion(7).ToString(): "";
            this.textBoxQ8Score.Text = obj.GetScoreForQuestion(8) >= 0 ? obj.GetScoreForQuestion(8).ToString(): "";
            this.textBoxQ9Score.Text = obj.GetScoreForQuestion(9) >= 0 ? obj.GetScoreForQuestion(9).ToString(): "";
            this.textBoxQ10Score.Text = obj.GetScoreForQuestion(10) >= 0 ? obj.GetScoreForQuestion(10).ToString(): "";
            this.textBoxQ11Score.Text = obj.GetScoreForQuestion(11) >= 0 ? obj.GetScoreForQuestion(11).ToString(): "";
            this.textBoxQ12Score.Text = obj.GetScoreForQuestion(12) >= 0 ? obj.GetScoreForQuestion(12).ToString(): "";
            this.textBoxQ13Score.Text = obj.GetScoreForQuestion(13) >= 0 ? obj.GetScoreForQuestion(13).ToString(): "";
            this.textBoxBrilatoSummarizeScore.Text = obj.BrilatoSummarizeScore >= 0 ? obj.BrilatoSummarizeScore.ToString(): String.Empty;
        }
        #endregion

        /// <summary>
        /// Checking "reasons" clears every question answer and unchecks no-fill, and it enables the
        /// reasons text box. Unchecking it disables the text box and empties its text, so no reason
        /// text stays behind without the flag.
        /// </summary>
        private void checkBoxBrilatoSummarizeReasons_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((PrireRel.ObdeRa.Controls.CheckBox)sender).Checked)
            {
                this.ClearSchemaFillValues();

                this.textBoxBrilatoSummarizeReasons.Enabled = true;
                this.checkBoxBrilatoSummarizeNoFillIn.Checked = false;
            }
            else
            {
                this.textBoxBrilatoSummarizeReasons.Enabled = false;
                this.textBoxBrilatoSummarizeReasons.Text = null;
            }
        }

        /// <summary>
        /// No-fill and reasons are mutually exclusive, and both clear the question answers.
        /// Unchecking no-fill changes nothing else.
        /// </summary>
        private void checkBoxBrilatoSummarizeNoFillIn_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((PrireRel.ObdeRa.Controls.CheckBox)sender).Checked)
            {
                this.ClearSchemaFillValues();
                this.checkBoxBrilatoSummarizeReasons.Checked = false;
            }
        }

        /// <summary>
        /// Setting reasons to false runs its handler, which also disables and empties the reasons
        /// text box.
        /// </summary>
        private void ClearSchemaNoFillValues()
        {
            this.checkBoxBrilatoSummarizeNoFillIn.Checked = false;
            this.checkBoxBrilatoSummarizeReasons.Checked = false;
        }

        /// <summary>
        /// Question n is stored at index n-1. The list is built by SetupQuestionContainers and is
        /// null until then.
        /// </summary>
        List<QuestionContainer> _questions;
        /// <summary>
        /// Maps each question checkbox back to its container, so the shared CheckedChanged handler
        /// can find the sibling boxes.
        /// </summary>
        Dictionary<CheckBox, QuestionContainer> checkboxQuestionMap;

        /// <summary>
        /// Builds 13 containers of four boxes each. Array order defines the score, so the first box
        /// scores 0 and the last scores 3; reordering a question's boxes changes stored scores.
        /// </summary>
        private void SetupQuestionContainers()
        {
            _questions = new List<QuestionContainer>
            {
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ1_1,
                        this.checkBoxQ1_2,
                        this.checkBoxQ1_3,
                        this.checkBoxQ1_4,
                    },
                    ScoreTextBox = this.textBoxQ1Score,
                    ValidateLabel = this.labelBrilato1Laugh,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ2_1,
                        this.checkBoxQ2_2,
                        this.checkBoxQ2_3,
                        this.checkBoxQ2_4,
                    },
                    ScoreTextBox = this.textBoxQ2Score,
                    ValidateLabel = this.labelBrilato2,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ3_1,
                        this.checkBoxQ3_2,
                        this.checkBoxQ3_3,
                        this.checkBoxQ3_4,
                    },
                    ScoreTextBox = this.textBoxQ3Score,
                    ValidateLabel = this.labelBrilato3,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ4_1,
                        this.checkBoxQ4_2,
                        this.checkBoxQ4_3,
                        this.checkBoxQ4_4,
                    },
                    ScoreTextBox = this.textBoxQ4Score,
                    ValidateLabel = this.labelBrilato4,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ5_1,
                        this.checkBoxQ5_2,
                        this.checkBoxQ5_3,
                        this.checkBoxQ5_4,
                    },
                    ScoreTextBox = this.textBoxQ5Score,
                    ValidateLabel = this.labelBrilato5,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ6_1,
                        this.checkBoxQ6_2,
                        this.checkBoxQ6_3,
                        this.checkBoxQ6_4,
                    },
                    ScoreTextBox = this.textBoxQ6Score,
                    ValidateLabel = this.labelBrilato6,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ7_1,
                        this.checkBoxQ7_2,
                        this.checkBoxQ7_3,
                        this.checkBoxQ7_4,
                    },
                    ScoreTextBox = this.textBoxQ7Score,
                    ValidateLabel = this.labelBrilato7,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ8_1,
                        this.checkBoxQ8_2,
                        this.checkBoxQ8_3,
                        this.checkBoxQ8_4,
                    },
                    ScoreTextBox = this.textBoxQ8Score,
                    ValidateLabel = this.labelBrilato8,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ9_1,
                        this.checkBoxQ9_2,
                        this.checkBoxQ9_3,
                        this.checkBoxQ9_4,
                    },
                    ScoreTextBox = this.textBoxQ9Score,
                    ValidateLabel = this.labelBrilato9,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ10_1,
                        this.checkBoxQ10_2,
                        this.checkBoxQ10_3,
                        this.checkBoxQ10_4,
                    },
                    ScoreTextBox = this.textBoxQ10Score,
                    ValidateLabel = this.labelBrilato10,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ11_1,
                        this.checkBoxQ11_2,
                        this.checkBoxQ11_3,
                        this.checkBoxQ11_4,
                    },
                    ScoreTextBox = this.textBoxQ11Score,
                    ValidateLabel = this.labelBrilato11,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ12_1,
                        this.checkBoxQ12_2,
                        this.checkBoxQ12_3,
                        this.checkBoxQ12_4,
                    },
                    ScoreTextBox = this.textBoxQ12Score,
                    ValidateLabel = this.labelBrilato12,
                },
                new QuestionContainer
                {
                    Checkboxes = new[]
                    {
                        this.checkBoxQ13_1,
                        this.checkBoxQ13_2,
                        this.checkBoxQ13_3,
                        this.checkBoxQ13_4,
                    },
                    ScoreTextBox = this.textBoxQ13Score,
                    ValidateLabel = this.labelBrilato13,
                }
            };

            // Dictionary.Add throws if the same checkbox appears in two containers, so each box
            // must belong to exactly one question.
            checkboxQuestionMap = new Dictionary<CheckBox, QuestionContainer>();
            foreach (var questionContainer in _questions)
            {
                foreach (var checkbox in questionContainer.Checkboxes)
                {
                    checkboxQuestionMap.Add(checkbox, questionContainer);
                }
            }
        }
        
        /// <summary>
        /// Converts the one-based question number to a list index. A number such as 0 or 14 raises
        /// ApplicationException with the valid range.
        /// </summary>
        private QuestionContainer Question(int question)
        {
            if (question < 1 || question > _questions.Count)
            {
                throw new ApplicationException("Ukendt spørgsmål. Der findes spørgsmål 1 - " + _questions.Count);
            }

            return _questions[question - 1];
        }

        /// <summary>
        /// Unchecks all 52 question boxes. No handler reaction follows, because
        /// checkBoxQuestion_CheckedChanged acts only on boxes becoming checked.
        /// </summary>
        private void ClearSchemaFillValues()
        {
            for (int question = 1; question <= 13; question++)
            {
                foreach (var checkBox in Question(question).Checkboxes)
                {
                    checkBox.Checked = false;
                }
            }
        }

        /// <summary>
        /// First-born and second-born exclude each other. Both may be unchecked, which IsValid then
        /// rejects.
        /// </summary>
        private void checkBoxBrilatoFirstBorn_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((PrireRel.ObdeRa.Controls.CheckBox) sender).Checked)
            {
                this.checkBoxBrilatoSecondBorn.Checked = false;
            }
        }

        private void checkBoxBrilatoSecondBorn_CheckedChanged(object sender, System.EventArgs e)
        {
            if (((PrireRel.ObdeRa.Controls.CheckBox) sender).Checked)
            {
                this.checkBoxBrilatoFirstBorn.Checked = false;
            }

        }

        /// <summary>
        /// Sets the default visit date to today. fillGUI replaces it when a stored schema is
        /// loaded.
        /// </summary>
        internal void initializeGUI()
        {
            this.simpleDateTimePickerBrilatoVisitationondate.Value = System.DateTime.Today;
        }
    }

    /// <summary>
    /// Groups one question's answer boxes with the score box that shows its value and the label
    /// that carries its validation error.
    /// </summary>
    public class QuestionContainer
    {
        public PrireRel.ObdeRa.Controls.TextBox ScoreTextBox { get; set; }
        public PrireRel.ObdeRa.Controls.Label ValidateLabel { get; set; }
        public CheckBox[] Checkboxes { get; set; }

    }
}
