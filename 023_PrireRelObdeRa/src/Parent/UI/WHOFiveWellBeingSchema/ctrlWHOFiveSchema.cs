/*
 * Hosts a five-question well-being form, each question with six answer checkboxes, and moves
 * answers between the form and a WellBeingJournalSchemaDataObject. fillGUI loads a stored object
 * into the controls, and fillDataObj writes the controls back; each checked box becomes a score
 * from 5 down to 0 based on its position. Checkbox handlers allow at most one answer per question
 * and keep the answers apart from the two opt-out boxes ("no fill-in" and "reasons"). IsValid
 * checks the form before saving. The Save, ContentChanged and ScoreInvalidated events pass user
 * actions to the owning screen, which also sets the save button's state through
 * ConfigureSchemaSaveOption.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;

namespace PrireRel.ObdeRa.Parent.UI.WHOFiveWellBeingSchema
{
    public class ctrlWHOFiveSchema : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Shared logger for the class; FillSaveInfo uses it to warn when no person is found for
        /// the documenting id.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// The five questions in display order, so index 0 is question 1; Question(int) maps the
        /// 1-based question number onto this list.
        /// </summary>
        private List<QuestionContainer> _questions;
        /// <summary>
        /// Reverse lookup from each of the 30 answer checkboxes to its question, filled by
        /// SetupQuestionContainers, so the shared CheckedChanged handler can find the sibling boxes
        /// of whichever box raised it.
        /// </summary>
        private Dictionary<PrireRel.ObdeRa.Controls.CheckBox, QuestionContainer> checkboxQuestionMap = null;

        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Panel panelTopWHOSchema;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerWHOVisitationondate;
        private PrireRel.ObdeRa.Controls.Label labelWHOCreator;
        private PrireRel.ObdeRa.Controls.Label labelWHOCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelWHOVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelWHOVisitationdate;
        private PrireRel.ObdeRa.Controls.Label labelWHOCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label labelWHOName;
        private System.Windows.Forms.ErrorProvider WHOErrorProvider;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Label labelWHOReference;
        private PrireRel.ObdeRa.Controls.Button buttonctrlWHOSave;
        private System.Windows.Forms.Panel panelMid;
        private System.Windows.Forms.Panel panelWHODetail;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.Panel panel22;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ5Score;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Label labelQ5Valid;
        private PrireRel.ObdeRa.Controls.Label labelWHOEveryDay;
        private PrireRel.ObdeRa.Controls.Panel panel16;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ4Score;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Panel panel17;
        private PrireRel.ObdeRa.Controls.Label labelQ4Valid;
        private PrireRel.ObdeRa.Controls.Label labelWHORest;
        private PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ3Score;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.Label labelQ3Valid;
        private PrireRel.ObdeRa.Controls.Label labelWHOActive;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ2Score;
        private PrireRel.ObdeRa.Controls.Panel panel11;
        private PrireRel.ObdeRa.Controls.Label labelQ2Valid;
        private PrireRel.ObdeRa.Controls.Label labelWHOCalm;
        private PrireRel.ObdeRa.Controls.Panel panel33;
        private PrireRel.ObdeRa.Controls.TextBox textBoxQ1Score;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        private PrireRel.ObdeRa.Controls.Label labelWHOScore;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.Label labelWHOLastWeek;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_5;
        private PrireRel.ObdeRa.Controls.Panel panel32;
        private PrireRel.ObdeRa.Controls.Label labelQ1Valid;
        private PrireRel.ObdeRa.Controls.Label labelWHOMude;
        private PrireRel.ObdeRa.Controls.Label labelWHOQuestion;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ1_6;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_6;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ5_5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_6;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ4_5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_6;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ3_5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_6;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxQ2_5;
        private PrireRel.ObdeRa.Controls.Panel panel37;
        private PrireRel.ObdeRa.Controls.TextBox textBoxWHOSummarizeScore;
        private PrireRel.ObdeRa.Controls.Label labelWHOSummarizeScore;
        private PrireRel.ObdeRa.Controls.Panel panel38;
        private PrireRel.ObdeRa.Controls.Label validatingSummarizeLabel;
        private PrireRel.ObdeRa.Controls.Label labelWHOSummarize;
        private PrireRel.ObdeRa.Controls.Panel panel39;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxWHOSummarizeReasons;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxWHOSummarizeReasons;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxWHOSummarizeReference;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxWHOSummarizeNoFillIn;

        /// <summary>
        /// Raised from the save button click; the owning screen handles the actual save.
        /// </summary>
        internal event EventHandler Save;
        internal event EventHandler ContentChanged;
        /// <summary>
        /// Raised each time an answer box becomes checked, so the owner can recalculate scores and
        /// then call RefreshWHOFiveScore.
        /// </summary>
        internal event EventHandler ScoreInvalidated;
      
        /// <summary>
        /// Order matters: the checkbox, text box and label fields are created in
        /// InitializeComponent, so the question containers and the label reset can only run after
        /// it.
        /// </summary>
        public ctrlWHOFiveSchema()
        {
            InitializeComponent();
            SetupQuestionContainers();
            setValidatingLabels();
        }

        private void buttonctrlWHOFiveSchemaSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        /// <summary>
        /// Forwards the watcher's change notification only when someone has subscribed, so a
        /// control with no listener does not fail here.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, System.EventArgs e)
        {
            if (ContentChanged != null)
            {
                ContentChanged(sender, e);
            }
        }

        #region Save and delete

      
        /// <summary>
        /// For a new entry (null obj), the button state follows hasContentChanged alone; for a
        /// stored entry, the button is enabled only if UIHelper.AllowJournalEdit accepts its
        /// Documented value and the content has changed, and otherwise it is disabled.
        /// </summary>
        internal void ConfigureSchemaSaveOption(WellBeingJournalSchemaDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                    {
                        this.buttonctrlWHOSave.Enabled = true;
                    }
                    else
                    {
                        this.buttonctrlWHOSave.Enabled = false;
                    }
                }
                else
                {
                    this.buttonctrlWHOSave.Enabled = false;
                }
            }
            else
            {
                this.buttonctrlWHOSave.Enabled = hasContentChanged;
            }
        }

        /// <summary>
        /// Returns the score of the first checked box, where box index i scores Length - 1 - i;
        /// with six boxes, index 0 gives 5 and index 2 (the third box) gives 6 - 1 - 2 = 3. Returns
        /// -1 when no box is checked, which is how "unanswered" reaches the data object.
        /// </summary>
        private int GetScoreFromQuestion(int question)
        {
            PrireRel.ObdeRa.Controls.CheckBox[] boxes = Question(question).Checkboxes;

            for (int i = 0; i < boxes.Length; i++)
            {
                int score = boxes.Length - 1 - i;
                if (boxes[i].Checked)
                {
                    return score;
                }
            }
            return -1;
        }

        /// <summary>
        /// Inverse of GetScoreFromQuestion: clears every box first, then checks index Length -
        /// score - 1, so score 3 checks index 2 and score 0 checks the last box. A negative score,
        /// as used for unanswered questions, leaves all boxes cleared.
        /// </summary>
        private void CheckQuestionFromScore(int score, int question)
        {
            PrireRel.ObdeRa.Controls.CheckBox[] boxes = Question(question).Checkboxes;

            for (int i = 0; i < boxes.Length; i++)
            {
                boxes[i].Checked = false;
            }
            if (score >= 0 && score <= boxes.Length)
            {
                boxes[boxes.Length - score - 1].Checked = true;
            }
        }

        /// <summary>
        /// Loads a stored entry into the form: creator and date labels, visit date, answers,
        /// opt-out flags, reasons text and total score. The answers are set before the opt-out
        /// flags, because checking an answer box clears both opt-out boxes through
        /// checkBoxQuestion_CheckedChanged. Each answer box that becomes checked also raises
        /// ScoreInvalidated during loading.
        /// </summary>
        internal void fillGUI(WellBeingJournalSchemaDataObject obj)
        {
            FillSaveInfo(obj);


            this.simpleDateTimePickerWHOVisitationondate.Value = obj.Visitationsdato;

            CheckQuestionFromScore(obj.GetScoreForQuestion(1), 1);
            CheckQuestionFromScore(obj.GetScoreForQuestion(2), 2);
            CheckQuestionFromScore(obj.GetScoreForQuestion(3), 3);
            CheckQuestionFromScore(obj.GetScoreForQuestion(4), 4);
            CheckQuestionFromScore(obj.GetScoreForQuestion(5), 5);

            // The flags are nullable; a null flag leaves the checkbox as it is rather than forcing
            // it to false.
            if (obj.WHOFiveSummarizeNoFillIn.IsNull == false)
            {
                this.checkBoxWHOSummarizeNoFillIn.Checked = obj.WHOFiveSummarizeNoFillIn.Value;
            }
            if (obj.WHOFiveSummarizeReasons.IsNull == false)
            {
                this.checkBoxWHOSummarizeReasons.Checked = obj.WHOFiveSummarizeReasons.Value;
            }
            if (obj.WHOFiveSummarizeReference.IsNull == false)
            {
                this.checkBoxWHOSummarizeReference.Checked = obj.WHOFiveSummarizeReference.Value;
            }

            // Set after the reasons checkbox, because unchecking that box clears this text in
            // checkBoxWHOFiveSummarizeReasons_CheckedChanged.
            this.textBoxWHOSummarizeReasons.Text = obj.WHOFiveSummarizeReasonsText;

            // A negative total score is shown as blank rather than as a number.
            this.textBoxWHOSummarizeScore.Text = obj.WHOFiveSummarizeScore >= 0 ? obj.WHOFiveSummarizeScore.ToString() : string.Empty;
        }

        private void setScoreText(int question, int score)
        {
            if (score >= 0)
            {
                Question(question).ScoreTextBox.Text = score.ToString();
            }
        }

        /// <summary>
        /// Copies the form into obj and returns the same instance. Each question's score is taken
        /// from its checked box, or -1 when none is checked, and is echoed into the score text
        /// boxes; an unanswered question therefore shows -1 here, while RefreshWHOFiveScore shows
        /// it as blank.
        /// </summary>
        internal WellBeingJournalSchemaDataObject fillDataObj(WellBeingJournalSchemaDataObject obj)
        {
            obj.Visitationsdato = this.simpleDateTimePickerWHOVisitationondate.Value;

            for (int i = 1; i <= 5; i++)
            {
                obj.SetScoreForQuestion(i, GetScoreFromQuestion(i));
            }

            this.textBoxQ1Score.Text = obj.GetScoreForQuestion(1).ToString();
            this.textBoxQ2Score.Text = obj.GetScoreForQuestion(2).ToString();
            this.textBoxQ3Score.Text = obj.GetScoreForQuestion(3).ToString();
            this.textBoxQ4Score.Text = obj.GetScoreForQuestion(4).ToString();
            this.textBoxQ5Score.Text = obj.GetScoreForQuestion(5).ToString();

            // An indeterminate check state is skipped, so the stored flag keeps its previous value
            // instead of being turned into false.
            if (this.checkBoxWHOSummarizeNoFillIn.CheckState != CheckState.Indeterminate)
            {
                obj.WHOFiveSummarizeNoFillIn = this.checkBoxWHOSummarizeNoFillIn.Checked;
            }
            if (this.checkBoxWHOSummarizeReasons.CheckState != CheckState.Indeterminate)
            {
                obj.WHOFiveSummarizeReasons = this.checkBoxWHOSummarizeReasons.Checked;
            }
            if (this.checkBoxWHOSummarizeReference.CheckState != CheckState.Indeterminate)
            {
                obj.WHOFiveSummarizeReference = this.checkBoxWHOSummarizeReference.Checked;
            }

            if (this.textBoxWHOSummarizeReasons.Text != null)
            {
                obj.WHOFiveSummarizeReasonsText = this.textBoxWHOSummarizeReasons.Text;
            }

            return obj;
        }

        /// <summary>
        /// Passes only when exactly one box in the question is checked; zero or several checked
        /// boxes put errorMessage on the question's validation label through the error provider.
        /// </summary>
        public bool ValidateExactlyOneCheckPerQuestion(QuestionContainer question, string errorMessage)
        {
            if (question.Checkboxes.Count(x => x.Checked) != 1)
            {
                this.WHOErrorProvider.SetError(question.ValidateLabel, errorMessage);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Clears old error marks and then checks two rules. If neither opt-out box is checked, all
        /// five questions must have exactly one answer, and checking stops at the first failing
        /// question so only that one is marked. If the reasons box is checked, its text must be
        /// non-empty. The reference box is not checked here.
        /// </summary>
        internal bool IsValid()
        {
            string errorMessage = "Svar med præcis et kryds";
            
            this.WHOErrorProvider.Clear();

            if (this.checkBoxWHOSummarizeReasons.Checked == false
                && this.checkBoxWHOSummarizeNoFillIn.Checked == false)
            {
                for (int i = 1; i <= 5; i++)
                {
                    if (!ValidateExactlyOneCheckPerQuestion(Question(i), errorMessage))
                    {
                        return false;
                    }
                }
            }

            if (this.checkBoxWHOSummarizeReasons.Checked == true)
            {
                if (this.textBoxWHOSummarizeReasons.Text == null || this.textBoxWHOSummarizeReasons.Text.Length == 0)
                {
                    this.WHOErrorProvider.SetError(this.validatingSummarizeLabel, "Mangler at udfylde");

                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// The designer gives these validation labels the placeholder text "A"; blanking them
        /// leaves only the error provider's icon next to them.
        /// </summary>
        private void setValidatingLabels()
        {
            this.validatingPresentLabel.Text = "";
            this.validatingSummarizeLabel.Text = "";

            for (int i = 1; i <= 5; i++)
            {
                Question(i).ValidateLabel.Text = "";
            }
        }

        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            IsValid();
        }

        #endregion

        /// <summary>
        /// True only while the reference checkbox is checked; an indeterminate state that is not
        /// Checked counts as not referred.
        /// </summary>
        internal bool IsReferred()
        {
            if (checkBoxWHOSummarizeReference.Checked == true) return true;
            else return false;
        }
        /// <summary>
        /// Shared handler for all 30 answer boxes; it only acts when a box becomes checked.
        /// Unchecking the siblings re-enters this handler, but those calls see Checked false and do
        /// nothing, so there is no recursion beyond one level. Answering any question also clears
        /// both opt-out boxes before ScoreInvalidated is raised.
        /// </summary>
        private void checkBoxQuestion_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBox = sender as PrireRel.ObdeRa.Controls.CheckBox;
            if (checkBox.Checked)
            {
                List<PrireRel.ObdeRa.Controls.CheckBox> otherBoxes = checkboxQuestionMap[checkBox].Checkboxes.Except(new PrireRel.ObdeRa.Controls.CheckBox[] { checkBox }).ToList();

                foreach (PrireRel.ObdeRa.Controls.CheckBox box in otherBoxes)
                {
                    box.Checked = false;
                }
                ClearSchemaNoFillValues();

                if (ScoreInvalidated != null) ScoreInvalidated(sender, e);
            }
        }

        /// <summary>
        /// Shows each question's score from obj, or blank when it is negative (unanswered),
        /// followed by the total score under the same rule; it reads only obj and does not look at
        /// the checkboxes.
        /// </summary>
        public void RefreshWHOFiveScore(WellBeingJournalSchemaDataObject obj)
        {
            if (obj.GetScoreForQuestion(1) >= 0)
            {
                this.textBoxQ1Score.Text = obj.GetScoreForQuestion(1).ToString();
            }
            else
            {
                this.textBoxQ1Score.Text = "";
            }

            if (obj.GetScoreForQuestion(2) >= 0)
            {
                this.textBoxQ2Score.Text = obj.GetScoreForQuestion(2).ToString();
            }
            else
            {
                this.textBoxQ2Score.Text = "";
            }

            if (obj.GetScoreForQuestion(3) >= 0)
            {
                this.textBoxQ3Score.Text = obj.GetScoreForQuestion(3).ToString();
            }
            else
            {
                this.textBoxQ3Score.Text = "";
            }

            if (obj.GetScoreForQuestion(4) >= 0)
            {
                this.textBoxQ4Score.Text = obj.GetScoreForQuestion(4).ToString();
            }
            else
            {
                this.textBoxQ4Score.Text = "";
            }

            if (obj.GetScoreForQuestion(5) >= 0)
            {
                this.textBoxQ5Score.Text = obj.GetScoreForQuestion(5).ToString();
            }
            else
            {
                this.textBoxQ5Score.Text = "";
            }

            this.textBoxWHOSummarizeScore.Text = obj.WHOFiveSummarizeScore >= 0 ? obj.WHOFiveSummarizeScore.ToString() : string.Empty;
        }

        /// <summary>
        /// Checking "reasons" wipes all answers and scores, enables the reasons text and unchecks
        /// "no fill-in". Unchecking it disables the text box and clears its text, so stale reasons
        /// are not saved later.
        /// </summary>
        private void checkBoxWHOFiveSummarizeReasons_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBox = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (checkBox.Checked)
            {
                ClearSchemaFillValues();

                this.textBoxWHOSummarizeReasons.Enabled = true;
                this.checkBoxWHOSummarizeNoFillIn.Checked = false;
            }
            else
            {
                this.textBoxWHOSummarizeReasons.Enabled = false;
                this.textBoxWHOSummarizeReasons.Text = null;
            }
        }

        /// <summary>
        /// Checking "no fill-in" wipes all answers and unchecks "reasons", which in turn clears and
        /// disables the reasons text through that box's own handler. Unchecking it changes nothing
        /// else.
        /// </summary>
        private void checkBoxWHOFiveSummarizeNoFillIn_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBox = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            if (checkBox.Checked)
            {
                ClearSchemaFillValues();

                this.checkBoxWHOSummarizeReasons.Checked = false;
            }
        }

        /// <summary>
        /// Called whenever an answer is checked, so an answered form never keeps an opt-out flag
        /// set.
        /// </summary>
        private void ClearSchemaNoFillValues()
        {
            this.checkBoxWHOSummarizeNoFillIn.Checked = false;
            this.checkBoxWHOSummarizeReasons.Checked = false;
        }

        /// <summary>
        /// The array order _1 to _6 sets the scoring, with the first box worth 5 and the sixth
        /// worth 0, independent of where the boxes are placed on screen. Each box may belong to
        /// only one question, because Dictionary.Add throws on a duplicate key.
        /// </summary>
        private void SetupQuestionContainers()
        {
            _questions = new List<QuestionContainer>()
            {
                new QuestionContainer()
                {
                    Checkboxes = new PrireRel.ObdeRa.Controls.CheckBox[6] { checkBoxQ1_1, checkBoxQ1_2, checkBoxQ1_3, checkBoxQ1_4, checkBoxQ1_5, checkBoxQ1_6 },
                    ScoreTextBox = textBoxQ1Score,
                    ValidateLabel = labelQ1Valid
                },
                new QuestionContainer()
                {
                    Checkboxes = new PrireRel.ObdeRa.Controls.CheckBox[6] { checkBoxQ2_1, checkBoxQ2_2, checkBoxQ2_3, checkBoxQ2_4, checkBoxQ2_5, checkBoxQ2_6 },
                    ScoreTextBox = textBoxQ2Score,
                    ValidateLabel = labelQ2Valid
                },
                new QuestionContainer()
                {
                    Checkboxes = new PrireRel.ObdeRa.Controls.CheckBox[6] { checkBoxQ3_1, checkBoxQ3_2, checkBoxQ3_3, checkBoxQ3_4, checkBoxQ3_5, checkBoxQ3_6 },
                    ScoreTextBox = textBoxQ3Score,
                    ValidateLabel = labelQ3Valid
                },
                new QuestionContainer()
                {
                    Checkboxes = new PrireRel.ObdeRa.Controls.CheckBox[6] { checkBoxQ4_1, checkBoxQ4_2, checkBoxQ4_3, checkBoxQ4_4, checkBoxQ4_5, checkBoxQ4_6 },
                    ScoreTextBox = textBoxQ4Score,
                    ValidateLabel = labelQ4Valid
                },
                new QuestionContainer()
                {
                    Checkboxes = new PrireRel.ObdeRa.Controls.CheckBox[6] { checkBoxQ5_1, checkBoxQ5_2, checkBoxQ5_3, checkBoxQ5_4, checkBoxQ5_5, checkBoxQ5_6 },
                    ScoreTextBox = textBoxQ5Score,
                    ValidateLabel = labelQ5Valid
                }
            };

            checkboxQuestionMap = new Dictionary<PrireRel.ObdeRa.Controls.CheckBox, QuestionContainer>();
            foreach (QuestionContainer question in _questions)
            {
                foreach (PrireRel.ObdeRa.Controls.CheckBox cb in question.Checkboxes)
                {
                    checkboxQuestionMap.Add(cb, question);
                }
            }
        }

        /// <summary>
        /// Converts a 1-based question number to its container; any number outside 1 to the
        /// question count (5) throws an ApplicationException instead of an index error.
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
        /// Unchecking the boxes raises their CheckedChanged handlers with Checked false, which do
        /// nothing, so clearing does not raise ScoreInvalidated. All per-question and total score
        /// texts are blanked as well.
        /// </summary>
        private void ClearSchemaFillValues()
        {
            for (int q = 1; q <= 5; q++)
            {
                foreach (PrireRel.ObdeRa.Controls.CheckBox box in Question(q).Checkboxes)
                {
                    box.Checked = false;
                }
                Question(q).ScoreTextBox.Text = "";
            }

            this.textBoxWHOSummarizeScore.Text = "";
        }

        /// <summary>
        /// Sets default values for a new entry; only the visit date is set here, to today's date.
        /// </summary>
        internal void initializeGUI()
        {
            simpleDateTimePickerWHOVisitationondate.Value = DateTime.Today;
        }

        private void buttonctrlWHOSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        /// <summary>
        /// Looks up the documenting person by obj.DocumentedBy and casts the result to
        /// DentistObject. A missing person is logged and shown as "?", and otherwise the person's
        /// initials are shown. The creation date is formatted day-month-four-digit-year with
        /// dashes.
        /// </summary>
        internal void FillSaveInfo(WellBeingJournalSchemaDataObject obj)
        {
            DentistObject dentistObject = (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (dentistObject == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                this.labelWHOVisitCreatorValue.Text = "?";
            }
            else
            {
              
                this.labelWHOVisitCreatorValue.Text = dentistObject.Initials;
            }

            this.labelWHOCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
        }

        /// <summary>
        /// Disposes the designer container, which owns the error provider, validator and watcher
        /// components created with it in InitializeComponent.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the layout: a top panel with date and creator info, a scrolling middle grid of
        /// question, answer and score panels, and a bottom panel with the save button, which starts
        /// disabled. Every answer box is registered with guiWatcher1 for change notification and
        /// wired to checkBoxQuestion_CheckedChanged. The two opt-out boxes have their own handlers,
        /// and the reference box only notifies the watcher.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.WHOErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelWHODetail = new System.Windows.Forms.Panel();
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxWHOSummarizeScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelWHOSummarizeScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel38 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSummarizeLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOSummarize = new PrireRel.ObdeRa.Controls.Label();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxWHOSummarizeReasons = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxWHOSummarizeReasons = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxWHOSummarizeReference = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxWHOSummarizeNoFillIn = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ5_6 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ5_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ5_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ5_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ5_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ5_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ5Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ4_6 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ4_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ4_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ4_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ4_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ4_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ5Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOEveryDay = new PrireRel.ObdeRa.Controls.Label();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ4Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ3_6 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ3_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ4Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHORest = new PrireRel.ObdeRa.Controls.Label();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ3Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ2_6 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ2_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ3Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOActive = new PrireRel.ObdeRa.Controls.Label();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ2Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ2Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOCalm = new PrireRel.ObdeRa.Controls.Label();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxQ1Score = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelWHOQuestion = new PrireRel.ObdeRa.Controls.Label();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelWHOScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelWHOLastWeek = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxQ1_6 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxQ1_5 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelQ1Valid = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOMude = new PrireRel.ObdeRa.Controls.Label();
            this.panelTopWHOSchema = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerWHOVisitationondate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelWHOCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelWHOName = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelWHOReference = new PrireRel.ObdeRa.Controls.Label();
            this.buttonctrlWHOSave = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.WHOErrorProvider)).BeginInit();
            this.panelMid.SuspendLayout();
            this.panelWHODetail.SuspendLayout();
            this.panel37.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel39.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel33.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel32.SuspendLayout();
            this.panelTopWHOSchema.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // WHOErrorProvider
            // 
            this.WHOErrorProvider.ContainerControl = this;
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelWHODetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 0);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(723, 613);
            this.panelMid.TabIndex = 2;
            // 
            // panelWHODetail
            // 
            this.panelWHODetail.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panelWHODetail.AutoScroll = true;
            this.panelWHODetail.Controls.Add(this.panel37);
            this.panelWHODetail.Controls.Add(this.panel38);
            this.panelWHODetail.Controls.Add(this.panel39);
            this.panelWHODetail.Controls.Add(this.panel20);
            this.panelWHODetail.Controls.Add(this.panel22);
            this.panelWHODetail.Controls.Add(this.panel15);
            this.panelWHODetail.Controls.Add(this.panel23);
            this.panelWHODetail.Controls.Add(this.panel16);
            this.panelWHODetail.Controls.Add(this.panel12);
            this.panelWHODetail.Controls.Add(this.panel17);
            this.panelWHODetail.Controls.Add(this.panel13);
            this.panelWHODetail.Controls.Add(this.panel9);
            this.panelWHODetail.Controls.Add(this.panel14);
            this.panelWHODetail.Controls.Add(this.panel10);
            this.panelWHODetail.Controls.Add(this.panel11);
            this.panelWHODetail.Controls.Add(this.panel33);
            this.panelWHODetail.Controls.Add(this.panel21);
            this.panelWHODetail.Controls.Add(this.panel19);
            this.panelWHODetail.Controls.Add(this.panel18);
            this.panelWHODetail.Controls.Add(this.panel27);
            this.panelWHODetail.Controls.Add(this.panel32);
            this.panelWHODetail.Location = new System.Drawing.Point(0, 48);
            this.panelWHODetail.Name = "panelWHODetail";
            this.panelWHODetail.Size = new System.Drawing.Size(723, 517);
            this.panelWHODetail.TabIndex = 2;
            // 
            // panel37
            // 
            this.panel37.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel37.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel37.BackColor2 = System.Drawing.Color.White;
            this.panel37.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel37.Controls.Add(this.textBoxWHOSummarizeScore);
            this.panel37.Controls.Add(this.labelWHOSummarizeScore);
            this.panel37.Location = new System.Drawing.Point(658, 451);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(65, 66);
            this.panel37.TabIndex = 40;
            // 
            // textBoxWHOSummarizeScore
            // 
            this.textBoxWHOSummarizeScore.Enabled = false;
            this.textBoxWHOSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxWHOSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxWHOSummarizeScore.Location = new System.Drawing.Point(13, 24);
            this.textBoxWHOSummarizeScore.Name = "textBoxWHOSummarizeScore";
            this.textBoxWHOSummarizeScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxWHOSummarizeScore.TabIndex = 1;
            this.textBoxWHOSummarizeScore.TabStop = false;
            // 
            // labelWHOSummarizeScore
            // 
            this.labelWHOSummarizeScore.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOSummarizeScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOSummarizeScore.Location = new System.Drawing.Point(12, 8);
            this.labelWHOSummarizeScore.Name = "labelWHOSummarizeScore";
            this.labelWHOSummarizeScore.Size = new System.Drawing.Size(48, 16);
            this.labelWHOSummarizeScore.TabIndex = 0;
            this.labelWHOSummarizeScore.Text = "Samlet score";
            // 
            // panel38
            // 
            this.panel38.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel38.BackColor2 = System.Drawing.Color.White;
            this.panel38.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel38.Controls.Add(this.validatingSummarizeLabel);
            this.panel38.Controls.Add(this.labelWHOSummarize);
            this.panel38.Location = new System.Drawing.Point(0, 451);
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
            // labelWHOSummarize
            // 
            this.labelWHOSummarize.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOSummarize.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOSummarize.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOSummarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOSummarize.Location = new System.Drawing.Point(8, 16);
            this.labelWHOSummarize.Name = "labelWHOSummarize";
            this.labelWHOSummarize.Size = new System.Drawing.Size(120, 16);
            this.labelWHOSummarize.TabIndex = 0;
            this.labelWHOSummarize.Text = "Sammenfatning";
            // 
            // panel39
            // 
            this.panel39.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel39.BackColor = System.Drawing.Color.WhiteSmoke;
            this.panel39.BackColor2 = System.Drawing.Color.White;
            this.panel39.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel39.Controls.Add(this.textBoxWHOSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxWHOSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxWHOSummarizeReference);
            this.panel39.Controls.Add(this.checkBoxWHOSummarizeNoFillIn);
            this.panel39.Location = new System.Drawing.Point(266, 451);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(392, 66);
            this.panel39.TabIndex = 38;
            // 
            // textBoxWHOSummarizeReasons
            // 
            this.textBoxWHOSummarizeReasons.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.textBoxWHOSummarizeReasons.Enabled = false;
            this.textBoxWHOSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxWHOSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxWHOSummarizeReasons.Location = new System.Drawing.Point(231, 30);
            this.textBoxWHOSummarizeReasons.Name = "textBoxWHOSummarizeReasons";
            this.textBoxWHOSummarizeReasons.Size = new System.Drawing.Size(97, 19);
            this.textBoxWHOSummarizeReasons.TabIndex = 4;
            // 
            // checkBoxWHOSummarizeReasons
            // 
            this.checkBoxWHOSummarizeReasons.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxWHOSummarizeReasons.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxWHOSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxWHOSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxWHOSummarizeReasons.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxWHOSummarizeReasons.Location = new System.Drawing.Point(6, 21);
            this.checkBoxWHOSummarizeReasons.Name = "checkBoxWHOSummarizeReasons";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxWHOSummarizeReasons, true);
            this.checkBoxWHOSummarizeReasons.Size = new System.Drawing.Size(219, 40);
            this.checkBoxWHOSummarizeReasons.TabIndex = 3;
            this.checkBoxWHOSummarizeReasons.Text = "Det kan ikke lade sig gøre at udfylde spørgeskema, på grund af ";
            this.checkBoxWHOSummarizeReasons.UseVisualStyleBackColor = false;
            this.checkBoxWHOSummarizeReasons.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxWHOSummarizeReasons.CheckedChanged += new System.EventHandler(this.checkBoxWHOFiveSummarizeReasons_CheckedChanged);
            // 
            // checkBoxWHOSummarizeReference
            // 
            this.checkBoxWHOSummarizeReference.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxWHOSummarizeReference.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxWHOSummarizeReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxWHOSummarizeReference.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxWHOSummarizeReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxWHOSummarizeReference.Location = new System.Drawing.Point(288, 7);
            this.checkBoxWHOSummarizeReference.Name = "checkBoxWHOSummarizeReference";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxWHOSummarizeReference, true);
            this.checkBoxWHOSummarizeReference.Size = new System.Drawing.Size(62, 16);
            this.checkBoxWHOSummarizeReference.TabIndex = 2;
            this.checkBoxWHOSummarizeReference.Text = "Henvist";
            this.checkBoxWHOSummarizeReference.UseVisualStyleBackColor = false;
            this.checkBoxWHOSummarizeReference.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxWHOSummarizeNoFillIn
            // 
            this.checkBoxWHOSummarizeNoFillIn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxWHOSummarizeNoFillIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxWHOSummarizeNoFillIn.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxWHOSummarizeNoFillIn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxWHOSummarizeNoFillIn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxWHOSummarizeNoFillIn.Location = new System.Drawing.Point(6, 7);
            this.checkBoxWHOSummarizeNoFillIn.Name = "checkBoxWHOSummarizeNoFillIn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxWHOSummarizeNoFillIn, true);
            this.checkBoxWHOSummarizeNoFillIn.Size = new System.Drawing.Size(288, 16);
            this.checkBoxWHOSummarizeNoFillIn.TabIndex = 1;
            this.checkBoxWHOSummarizeNoFillIn.Text = "Mor/far/partner ønsker ikke at udfylde spørgeskema";
            this.checkBoxWHOSummarizeNoFillIn.UseVisualStyleBackColor = false;
            this.checkBoxWHOSummarizeNoFillIn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxWHOSummarizeNoFillIn.CheckedChanged += new System.EventHandler(this.checkBoxWHOFiveSummarizeNoFillIn_CheckedChanged);
            // 
            // panel20
            // 
            this.panel20.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel20.BackColor = System.Drawing.Color.White;
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.checkBoxQ5_6);
            this.panel20.Controls.Add(this.checkBoxQ5_3);
            this.panel20.Controls.Add(this.checkBoxQ5_1);
            this.panel20.Controls.Add(this.checkBoxQ5_2);
            this.panel20.Controls.Add(this.checkBoxQ5_4);
            this.panel20.Controls.Add(this.checkBoxQ5_5);
            this.panel20.Location = new System.Drawing.Point(266, 373);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(392, 78);
            this.panel20.TabIndex = 23;
            // 
            // checkBoxQ5_6
            // 
            this.checkBoxQ5_6.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_6.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_6.Location = new System.Drawing.Point(250, 50);
            this.checkBoxQ5_6.Name = "checkBoxQ5_6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_6, true);
            this.checkBoxQ5_6.Size = new System.Drawing.Size(120, 16);
            this.checkBoxQ5_6.TabIndex = 59;
            this.checkBoxQ5_6.Text = "På intet tidspunkt";
            this.checkBoxQ5_6.UseVisualStyleBackColor = false;
            this.checkBoxQ5_6.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_6.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_3
            // 
            this.checkBoxQ5_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ5_3.Name = "checkBoxQ5_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_3, true);
            this.checkBoxQ5_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ5_3.TabIndex = 20;
            this.checkBoxQ5_3.Text = "Lidt mere end halvdelen af tiden";
            this.checkBoxQ5_3.UseVisualStyleBackColor = false;
            this.checkBoxQ5_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_1
            // 
            this.checkBoxQ5_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ5_1.Name = "checkBoxQ5_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_1, true);
            this.checkBoxQ5_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ5_1.TabIndex = 16;
            this.checkBoxQ5_1.Text = "Hele tiden";
            this.checkBoxQ5_1.UseVisualStyleBackColor = false;
            this.checkBoxQ5_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_2
            // 
            this.checkBoxQ5_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_2.Location = new System.Drawing.Point(142, 13);
            this.checkBoxQ5_2.Name = "checkBoxQ5_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_2, true);
            this.checkBoxQ5_2.Size = new System.Drawing.Size(103, 16);
            this.checkBoxQ5_2.TabIndex = 17;
            this.checkBoxQ5_2.Text = "Til en vis grad";
            this.checkBoxQ5_2.UseVisualStyleBackColor = false;
            this.checkBoxQ5_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_4
            // 
            this.checkBoxQ5_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ5_4.Name = "checkBoxQ5_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_4, true);
            this.checkBoxQ5_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ5_4.TabIndex = 30;
            this.checkBoxQ5_4.Text = "Lidt mindre end halvdelen af tiden";
            this.checkBoxQ5_4.UseVisualStyleBackColor = false;
            this.checkBoxQ5_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_5
            // 
            this.checkBoxQ5_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ5_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ5_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ5_5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ5_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ5_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ5_5.Name = "checkBoxQ5_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ5_5, true);
            this.checkBoxQ5_5.Size = new System.Drawing.Size(88, 16);
            this.checkBoxQ5_5.TabIndex = 40;
            this.checkBoxQ5_5.Text = "Lidt af tiden";
            this.checkBoxQ5_5.UseVisualStyleBackColor = false;
            this.checkBoxQ5_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ5_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel22
            // 
            this.panel22.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel22.BackColor = System.Drawing.Color.White;
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.textBoxQ5Score);
            this.panel22.Location = new System.Drawing.Point(658, 373);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(65, 78);
            this.panel22.TabIndex = 16;
            // 
            // textBoxQ5Score
            // 
            this.textBoxQ5Score.Enabled = false;
            this.textBoxQ5Score.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxQ5Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxQ5Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ5Score.Name = "textBoxQ5Score";
            this.textBoxQ5Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ5Score.TabIndex = 0;
            this.textBoxQ5Score.TabStop = false;
            // 
            // panel15
            // 
            this.panel15.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel15.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.checkBoxQ4_6);
            this.panel15.Controls.Add(this.checkBoxQ4_3);
            this.panel15.Controls.Add(this.checkBoxQ4_1);
            this.panel15.Controls.Add(this.checkBoxQ4_2);
            this.panel15.Controls.Add(this.checkBoxQ4_4);
            this.panel15.Controls.Add(this.checkBoxQ4_5);
            this.panel15.Location = new System.Drawing.Point(266, 295);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(392, 78);
            this.panel15.TabIndex = 22;
            // 
            // checkBoxQ4_6
            // 
            this.checkBoxQ4_6.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_6.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_6.Location = new System.Drawing.Point(250, 50);
            this.checkBoxQ4_6.Name = "checkBoxQ4_6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_6, true);
            this.checkBoxQ4_6.Size = new System.Drawing.Size(120, 16);
            this.checkBoxQ4_6.TabIndex = 26;
            this.checkBoxQ4_6.Text = "På intet tidspunkt";
            this.checkBoxQ4_6.UseVisualStyleBackColor = false;
            this.checkBoxQ4_6.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_6.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_3
            // 
            this.checkBoxQ4_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ4_3.Name = "checkBoxQ4_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_3, true);
            this.checkBoxQ4_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ4_3.TabIndex = 20;
            this.checkBoxQ4_3.Text = "Lidt mere end halvdelen af tiden";
            this.checkBoxQ4_3.UseVisualStyleBackColor = false;
            this.checkBoxQ4_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_1
            // 
            this.checkBoxQ4_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ4_1.Name = "checkBoxQ4_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_1, true);
            this.checkBoxQ4_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ4_1.TabIndex = 16;
            this.checkBoxQ4_1.Text = "Hele tiden";
            this.checkBoxQ4_1.UseVisualStyleBackColor = false;
            this.checkBoxQ4_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_2
            // 
            this.checkBoxQ4_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_2.Location = new System.Drawing.Point(142, 13);
            this.checkBoxQ4_2.Name = "checkBoxQ4_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_2, true);
            this.checkBoxQ4_2.Size = new System.Drawing.Size(103, 16);
            this.checkBoxQ4_2.TabIndex = 17;
            this.checkBoxQ4_2.Text = "Til en vis grad";
            this.checkBoxQ4_2.UseVisualStyleBackColor = false;
            this.checkBoxQ4_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_4
            // 
            this.checkBoxQ4_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ4_4.Name = "checkBoxQ4_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_4, true);
            this.checkBoxQ4_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ4_4.TabIndex = 22;
            this.checkBoxQ4_4.Text = "Lidt mindre end halvdelen af tiden";
            this.checkBoxQ4_4.UseVisualStyleBackColor = false;
            this.checkBoxQ4_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_5
            // 
            this.checkBoxQ4_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ4_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ4_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ4_5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ4_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ4_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ4_5.Name = "checkBoxQ4_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ4_5, true);
            this.checkBoxQ4_5.Size = new System.Drawing.Size(88, 16);
            this.checkBoxQ4_5.TabIndex = 24;
            this.checkBoxQ4_5.Text = "Lidt af tiden";
            this.checkBoxQ4_5.UseVisualStyleBackColor = false;
            this.checkBoxQ4_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ4_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.White;
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.labelQ5Valid);
            this.panel23.Controls.Add(this.labelWHOEveryDay);
            this.panel23.Location = new System.Drawing.Point(0, 373);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(266, 78);
            this.panel23.TabIndex = 15;
            // 
            // labelQ5Valid
            // 
            this.labelQ5Valid.BackColor = System.Drawing.Color.Transparent;
            this.labelQ5Valid.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelQ5Valid.ForeColor = System.Drawing.Color.Black;
            this.labelQ5Valid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelQ5Valid.Location = new System.Drawing.Point(244, 8);
            this.labelQ5Valid.Name = "labelQ5Valid";
            this.labelQ5Valid.Size = new System.Drawing.Size(10, 16);
            this.labelQ5Valid.TabIndex = 17;
            this.labelQ5Valid.Text = "A";
            // 
            // labelWHOEveryDay
            // 
            this.labelWHOEveryDay.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOEveryDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOEveryDay.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOEveryDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOEveryDay.Location = new System.Drawing.Point(8, 8);
            this.labelWHOEveryDay.Name = "labelWHOEveryDay";
            this.labelWHOEveryDay.Size = new System.Drawing.Size(250, 27);
            this.labelWHOEveryDay.TabIndex = 0;
            this.labelWHOEveryDay.Text = "5 ... har min dagligdag været fyldt med ting, der interesserer mig";
            // 
            // panel16
            // 
            this.panel16.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel16.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.textBoxQ4Score);
            this.panel16.Location = new System.Drawing.Point(658, 295);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(65, 78);
            this.panel16.TabIndex = 13;
            // 
            // textBoxQ4Score
            // 
            this.textBoxQ4Score.Enabled = false;
            this.textBoxQ4Score.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxQ4Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxQ4Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ4Score.Name = "textBoxQ4Score";
            this.textBoxQ4Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ4Score.TabIndex = 0;
            this.textBoxQ4Score.TabStop = false;
            // 
            // panel12
            // 
            this.panel12.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel12.BackColor = System.Drawing.Color.White;
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.checkBoxQ3_6);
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
            // checkBoxQ3_6
            // 
            this.checkBoxQ3_6.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_6.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_6.Location = new System.Drawing.Point(250, 50);
            this.checkBoxQ3_6.Name = "checkBoxQ3_6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_6, true);
            this.checkBoxQ3_6.Size = new System.Drawing.Size(120, 16);
            this.checkBoxQ3_6.TabIndex = 100;
            this.checkBoxQ3_6.Text = "På intet tidspunkt";
            this.checkBoxQ3_6.UseVisualStyleBackColor = false;
            this.checkBoxQ3_6.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_6.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_3
            // 
            this.checkBoxQ3_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ3_3.Name = "checkBoxQ3_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_3, true);
            this.checkBoxQ3_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ3_3.TabIndex = 30;
            this.checkBoxQ3_3.Text = "Lidt mere end halvdelen af tiden";
            this.checkBoxQ3_3.UseVisualStyleBackColor = false;
            this.checkBoxQ3_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_1
            // 
            this.checkBoxQ3_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ3_1.Name = "checkBoxQ3_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_1, true);
            this.checkBoxQ3_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ3_1.TabIndex = 16;
            this.checkBoxQ3_1.Text = "Hele tiden";
            this.checkBoxQ3_1.UseVisualStyleBackColor = false;
            this.checkBoxQ3_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_2
            // 
            this.checkBoxQ3_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_2.Location = new System.Drawing.Point(142, 13);
            this.checkBoxQ3_2.Name = "checkBoxQ3_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_2, true);
            this.checkBoxQ3_2.Size = new System.Drawing.Size(103, 16);
            this.checkBoxQ3_2.TabIndex = 20;
            this.checkBoxQ3_2.Text = "Til en vis grad";
            this.checkBoxQ3_2.UseVisualStyleBackColor = false;
            this.checkBoxQ3_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_4
            // 
            this.checkBoxQ3_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ3_4.Name = "checkBoxQ3_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_4, true);
            this.checkBoxQ3_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ3_4.TabIndex = 40;
            this.checkBoxQ3_4.Text = "Lidt mindre end halvdelen af tiden";
            this.checkBoxQ3_4.UseVisualStyleBackColor = false;
            this.checkBoxQ3_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_5
            // 
            this.checkBoxQ3_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ3_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ3_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ3_5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ3_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ3_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ3_5.Name = "checkBoxQ3_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ3_5, true);
            this.checkBoxQ3_5.Size = new System.Drawing.Size(88, 16);
            this.checkBoxQ3_5.TabIndex = 50;
            this.checkBoxQ3_5.Text = "Lidt af tiden";
            this.checkBoxQ3_5.UseVisualStyleBackColor = false;
            this.checkBoxQ3_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ3_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel17
            // 
            this.panel17.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.labelQ4Valid);
            this.panel17.Controls.Add(this.labelWHORest);
            this.panel17.Location = new System.Drawing.Point(0, 295);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(266, 78);
            this.panel17.TabIndex = 12;
            // 
            // labelQ4Valid
            // 
            this.labelQ4Valid.BackColor = System.Drawing.Color.Transparent;
            this.labelQ4Valid.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelQ4Valid.ForeColor = System.Drawing.Color.Black;
            this.labelQ4Valid.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelQ4Valid.Location = new System.Drawing.Point(244, 3);
            this.labelQ4Valid.Name = "labelQ4Valid";
            this.labelQ4Valid.Size = new System.Drawing.Size(10, 16);
            this.labelQ4Valid.TabIndex = 17;
            this.labelQ4Valid.Text = "A";
            // 
            // labelWHORest
            // 
            this.labelWHORest.BackColor = System.Drawing.Color.Transparent;
            this.labelWHORest.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHORest.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHORest.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHORest.Location = new System.Drawing.Point(8, 8);
            this.labelWHORest.Name = "labelWHORest";
            this.labelWHORest.Size = new System.Drawing.Size(250, 27);
            this.labelWHORest.TabIndex = 0;
            this.labelWHORest.Text = "4 ... er jeg vågnet frisk og udhvilet";
            // 
            // panel13
            // 
            this.panel13.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel13.BackColor = System.Drawing.Color.White;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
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
            this.textBoxQ3Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxQ3Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ3Score.Name = "textBoxQ3Score";
            this.textBoxQ3Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ3Score.TabIndex = 0;
            this.textBoxQ3Score.TabStop = false;
            // 
            // panel9
            // 
            this.panel9.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel9.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.checkBoxQ2_6);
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
            // checkBoxQ2_6
            // 
            this.checkBoxQ2_6.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_6.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_6.Location = new System.Drawing.Point(250, 50);
            this.checkBoxQ2_6.Name = "checkBoxQ2_6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_6, true);
            this.checkBoxQ2_6.Size = new System.Drawing.Size(120, 16);
            this.checkBoxQ2_6.TabIndex = 50;
            this.checkBoxQ2_6.Text = "På intet tidspunkt";
            this.checkBoxQ2_6.UseVisualStyleBackColor = false;
            this.checkBoxQ2_6.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_6.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_3
            // 
            this.checkBoxQ2_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_3.Location = new System.Drawing.Point(250, -2);
            this.checkBoxQ2_3.Name = "checkBoxQ2_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_3, true);
            this.checkBoxQ2_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ2_3.TabIndex = 20;
            this.checkBoxQ2_3.Text = "Lidt mere end halvdelen af tiden";
            this.checkBoxQ2_3.UseVisualStyleBackColor = false;
            this.checkBoxQ2_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_1
            // 
            this.checkBoxQ2_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_1.Location = new System.Drawing.Point(7, 13);
            this.checkBoxQ2_1.Name = "checkBoxQ2_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_1, true);
            this.checkBoxQ2_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ2_1.TabIndex = 16;
            this.checkBoxQ2_1.Text = "Hele tiden";
            this.checkBoxQ2_1.UseVisualStyleBackColor = false;
            this.checkBoxQ2_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_2
            // 
            this.checkBoxQ2_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_2.Location = new System.Drawing.Point(142, 13);
            this.checkBoxQ2_2.Name = "checkBoxQ2_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_2, true);
            this.checkBoxQ2_2.Size = new System.Drawing.Size(103, 16);
            this.checkBoxQ2_2.TabIndex = 17;
            this.checkBoxQ2_2.Text = "Til en vis grad";
            this.checkBoxQ2_2.UseVisualStyleBackColor = false;
            this.checkBoxQ2_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_4
            // 
            this.checkBoxQ2_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_4.Location = new System.Drawing.Point(7, 35);
            this.checkBoxQ2_4.Name = "checkBoxQ2_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_4, true);
            this.checkBoxQ2_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ2_4.TabIndex = 30;
            this.checkBoxQ2_4.Text = "Lidt mindre end halvdelen af tiden";
            this.checkBoxQ2_4.UseVisualStyleBackColor = false;
            this.checkBoxQ2_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_5
            // 
            this.checkBoxQ2_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ2_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ2_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ2_5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ2_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ2_5.Location = new System.Drawing.Point(142, 50);
            this.checkBoxQ2_5.Name = "checkBoxQ2_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ2_5, true);
            this.checkBoxQ2_5.Size = new System.Drawing.Size(88, 16);
            this.checkBoxQ2_5.TabIndex = 40;
            this.checkBoxQ2_5.Text = "Lidt af tiden";
            this.checkBoxQ2_5.UseVisualStyleBackColor = false;
            this.checkBoxQ2_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ2_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.White;
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.labelQ3Valid);
            this.panel14.Controls.Add(this.labelWHOActive);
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
            // labelWHOActive
            // 
            this.labelWHOActive.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOActive.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOActive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOActive.Location = new System.Drawing.Point(8, 8);
            this.labelWHOActive.Name = "labelWHOActive";
            this.labelWHOActive.Size = new System.Drawing.Size(250, 40);
            this.labelWHOActive.TabIndex = 0;
            this.labelWHOActive.Text = "3 ... har jeg følt mig aktiv og energisk";
            // 
            // panel10
            // 
            this.panel10.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel10.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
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
            this.textBoxQ2Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxQ2Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ2Score.Name = "textBoxQ2Score";
            this.textBoxQ2Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ2Score.TabIndex = 0;
            this.textBoxQ2Score.TabStop = false;
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.labelQ2Valid);
            this.panel11.Controls.Add(this.labelWHOCalm);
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
            // labelWHOCalm
            // 
            this.labelWHOCalm.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOCalm.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOCalm.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOCalm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOCalm.Location = new System.Drawing.Point(8, 8);
            this.labelWHOCalm.Name = "labelWHOCalm";
            this.labelWHOCalm.Size = new System.Drawing.Size(252, 50);
            this.labelWHOCalm.TabIndex = 0;
            this.labelWHOCalm.Text = "2 ... har jeg følt mig rolig og afslappet";
            // 
            // panel33
            // 
            this.panel33.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel33.BackColor = System.Drawing.Color.White;
            this.panel33.BackColor2 = System.Drawing.Color.White;
            this.panel33.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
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
            this.textBoxQ1Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxQ1Score.Location = new System.Drawing.Point(13, 16);
            this.textBoxQ1Score.Name = "textBoxQ1Score";
            this.textBoxQ1Score.Size = new System.Drawing.Size(40, 19);
            this.textBoxQ1Score.TabIndex = 0;
            this.textBoxQ1Score.TabStop = false;
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.labelWHOQuestion);
            this.panel21.Location = new System.Drawing.Point(0, 0);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(266, 61);
            this.panel21.TabIndex = 2;
            // 
            // labelWHOQuestion
            // 
            this.labelWHOQuestion.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOQuestion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOQuestion.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOQuestion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOQuestion.Location = new System.Drawing.Point(8, 8);
            this.labelWHOQuestion.Name = "labelWHOQuestion";
            this.labelWHOQuestion.Size = new System.Drawing.Size(128, 40);
            this.labelWHOQuestion.TabIndex = 1;
            this.labelWHOQuestion.Text = "I de sidste to uger...";
            this.labelWHOQuestion.TextAlign = System.Drawing.ContentAlignment.BottomLeft;
            // 
            // panel19
            // 
            this.panel19.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.panel19.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Controls.Add(this.labelWHOScore);
            this.panel19.Location = new System.Drawing.Point(658, 0);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(65, 61);
            this.panel19.TabIndex = 4;
            // 
            // labelWHOScore
            // 
            this.labelWHOScore.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOScore.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOScore.Location = new System.Drawing.Point(16, 32);
            this.labelWHOScore.Name = "labelWHOScore";
            this.labelWHOScore.Size = new System.Drawing.Size(40, 16);
            this.labelWHOScore.TabIndex = 0;
            this.labelWHOScore.Text = "Score";
            // 
            // panel18
            // 
            this.panel18.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel18.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.labelWHOLastWeek);
            this.panel18.Location = new System.Drawing.Point(266, 0);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(392, 61);
            this.panel18.TabIndex = 18;
            // 
            // labelWHOLastWeek
            // 
            this.labelWHOLastWeek.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOLastWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOLastWeek.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOLastWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOLastWeek.Location = new System.Drawing.Point(6, 8);
            this.labelWHOLastWeek.Name = "labelWHOLastWeek";
            this.labelWHOLastWeek.Size = new System.Drawing.Size(374, 40);
            this.labelWHOLastWeek.TabIndex = 0;
            this.labelWHOLastWeek.Text = "Sæt venligst ved hvert af de 5 udsagn et kryds idet felt, der kommer tættest på, hvordan du har følt dig i de seneste to uger. Bemærk at et højere tal står for bedre trivsel";
            // 
            // panel27
            // 
            this.panel27.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxQ1_6);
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
            // checkBoxQ1_6
            // 
            this.checkBoxQ1_6.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_6.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_6.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_6.Location = new System.Drawing.Point(250, 45);
            this.checkBoxQ1_6.Name = "checkBoxQ1_6";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_6, true);
            this.checkBoxQ1_6.Size = new System.Drawing.Size(120, 16);
            this.checkBoxQ1_6.TabIndex = 30;
            this.checkBoxQ1_6.Text = "På intet tidspunkt";
            this.checkBoxQ1_6.UseVisualStyleBackColor = false;
            this.checkBoxQ1_6.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_6.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_3
            // 
            this.checkBoxQ1_3.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_3.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_3.Location = new System.Drawing.Point(250, -7);
            this.checkBoxQ1_3.Name = "checkBoxQ1_3";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_3, true);
            this.checkBoxQ1_3.Size = new System.Drawing.Size(123, 46);
            this.checkBoxQ1_3.TabIndex = 14;
            this.checkBoxQ1_3.Text = "Lidt mere end halvdelen af tiden";
            this.checkBoxQ1_3.UseVisualStyleBackColor = false;
            this.checkBoxQ1_3.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_3.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_1
            // 
            this.checkBoxQ1_1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_1.Location = new System.Drawing.Point(8, 8);
            this.checkBoxQ1_1.Name = "checkBoxQ1_1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_1, true);
            this.checkBoxQ1_1.Size = new System.Drawing.Size(98, 16);
            this.checkBoxQ1_1.TabIndex = 10;
            this.checkBoxQ1_1.Text = "Hele tiden";
            this.checkBoxQ1_1.UseVisualStyleBackColor = false;
            this.checkBoxQ1_1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_1.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_2
            // 
            this.checkBoxQ1_2.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_2.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_2.Location = new System.Drawing.Point(142, 8);
            this.checkBoxQ1_2.Name = "checkBoxQ1_2";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_2, true);
            this.checkBoxQ1_2.Size = new System.Drawing.Size(103, 16);
            this.checkBoxQ1_2.TabIndex = 11;
            this.checkBoxQ1_2.Text = "Til en vis grad";
            this.checkBoxQ1_2.UseVisualStyleBackColor = false;
            this.checkBoxQ1_2.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_2.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_4
            // 
            this.checkBoxQ1_4.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_4.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_4.Location = new System.Drawing.Point(8, 30);
            this.checkBoxQ1_4.Name = "checkBoxQ1_4";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_4, true);
            this.checkBoxQ1_4.Size = new System.Drawing.Size(134, 46);
            this.checkBoxQ1_4.TabIndex = 15;
            this.checkBoxQ1_4.Text = "Lidt mindre end halvdelen af tiden";
            this.checkBoxQ1_4.UseVisualStyleBackColor = false;
            this.checkBoxQ1_4.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_4.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_5
            // 
            this.checkBoxQ1_5.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxQ1_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxQ1_5.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxQ1_5.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxQ1_5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxQ1_5.Location = new System.Drawing.Point(142, 45);
            this.checkBoxQ1_5.Name = "checkBoxQ1_5";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxQ1_5, true);
            this.checkBoxQ1_5.Size = new System.Drawing.Size(88, 16);
            this.checkBoxQ1_5.TabIndex = 17;
            this.checkBoxQ1_5.Text = "Lidt af tiden";
            this.checkBoxQ1_5.UseVisualStyleBackColor = false;
            this.checkBoxQ1_5.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxQ1_5.CheckedChanged += new System.EventHandler(this.checkBoxQuestion_CheckedChanged);
            // 
            // panel32
            // 
            this.panel32.BackColor = System.Drawing.Color.White;
            this.panel32.BackColor2 = System.Drawing.Color.White;
            this.panel32.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel32.Controls.Add(this.labelQ1Valid);
            this.panel32.Controls.Add(this.labelWHOMude);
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
            // labelWHOMude
            // 
            this.labelWHOMude.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOMude.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOMude.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOMude.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOMude.Location = new System.Drawing.Point(8, 8);
            this.labelWHOMude.Name = "labelWHOMude";
            this.labelWHOMude.Size = new System.Drawing.Size(246, 40);
            this.labelWHOMude.TabIndex = 0;
            this.labelWHOMude.Text = " 1 ... har jeg været glad og i godt humør";
            // 
            // panelTopWHOSchema
            // 
            this.panelTopWHOSchema.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelTopWHOSchema.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelTopWHOSchema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTopWHOSchema.Controls.Add(this.validatingPresentLabel);
            this.panelTopWHOSchema.Controls.Add(this.simpleDateTimePickerWHOVisitationondate);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOCreator);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOCreateDate);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOVisitCreatorValue);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOVisitationdate);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOCreateDateValue);
            this.panelTopWHOSchema.Controls.Add(this.labelWHOName);
            this.panelTopWHOSchema.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopWHOSchema.Location = new System.Drawing.Point(0, 0);
            this.panelTopWHOSchema.Name = "panelTopWHOSchema";
            this.panelTopWHOSchema.Size = new System.Drawing.Size(723, 48);
            this.panelTopWHOSchema.TabIndex = 1;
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
            // simpleDateTimePickerWHOVisitationondate
            // 
            this.simpleDateTimePickerWHOVisitationondate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerWHOVisitationondate.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerWHOVisitationondate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerWHOVisitationondate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerWHOVisitationondate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerWHOVisitationondate.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerWHOVisitationondate.FourDigitYear = false;
            this.simpleDateTimePickerWHOVisitationondate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerWHOVisitationondate.Name = "simpleDateTimePickerWHOVisitationondate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerWHOVisitationondate, true);
            this.simpleDateTimePickerWHOVisitationondate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerWHOVisitationondate.TabIndex = 1;
            this.simpleDateTimePickerWHOVisitationondate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelWHOCreator
            // 
            this.labelWHOCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOCreator.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOCreator.Location = new System.Drawing.Point(359, 8);
            this.labelWHOCreator.Name = "labelWHOCreator";
            this.labelWHOCreator.Size = new System.Drawing.Size(28, 16);
            this.labelWHOCreator.TabIndex = 3;
            this.labelWHOCreator.Text = "Af";
            // 
            // labelWHOCreateDate
            // 
            this.labelWHOCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOCreateDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOCreateDate.Location = new System.Drawing.Point(207, 8);
            this.labelWHOCreateDate.Name = "labelWHOCreateDate";
            this.labelWHOCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelWHOCreateDate.TabIndex = 1;
            this.labelWHOCreateDate.Text = "Opret dato";
            // 
            // labelWHOVisitCreatorValue
            // 
            this.labelWHOVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOVisitCreatorValue.Location = new System.Drawing.Point(391, 8);
            this.labelWHOVisitCreatorValue.Name = "labelWHOVisitCreatorValue";
            this.labelWHOVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            this.labelWHOVisitCreatorValue.TabIndex = 4;
            this.labelWHOVisitCreatorValue.Text = "Login-navn";
            // 
            // labelWHOVisitationdate
            // 
            this.labelWHOVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOVisitationdate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelWHOVisitationdate.Name = "labelWHOVisitationdate";
            this.labelWHOVisitationdate.Size = new System.Drawing.Size(88, 16);
            this.labelWHOVisitationdate.TabIndex = 5;
            this.labelWHOVisitationdate.Text = "Besøgsdato";
            // 
            // labelWHOCreateDateValue
            // 
            this.labelWHOCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOCreateDateValue.Location = new System.Drawing.Point(279, 8);
            this.labelWHOCreateDateValue.Name = "labelWHOCreateDateValue";
            this.labelWHOCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelWHOCreateDateValue.TabIndex = 2;
            this.labelWHOCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelWHOName
            // 
            this.labelWHOName.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOName.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOName.Location = new System.Drawing.Point(8, 8);
            this.labelWHOName.Name = "labelWHOName";
            this.labelWHOName.Size = new System.Drawing.Size(216, 16);
            this.labelWHOName.TabIndex = 0;
            this.labelWHOName.Text = "WHO-Fem Trivselsindeks";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelWHOReference);
            this.panelBottom.Controls.Add(this.buttonctrlWHOSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 565);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(723, 48);
            this.panelBottom.TabIndex = 3;
            // 
            // labelWHOReference
            // 
            this.labelWHOReference.BackColor = System.Drawing.Color.Transparent;
            this.labelWHOReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWHOReference.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelWHOReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWHOReference.Location = new System.Drawing.Point(8, 8);
            this.labelWHOReference.Name = "labelWHOReference";
            this.labelWHOReference.Size = new System.Drawing.Size(608, 16);
            this.labelWHOReference.TabIndex = 0;
            this.labelWHOReference.Text = "Ref.: WHO-5 (1999-version). Bemærk at den samlede score er ganget med 4.";
            // 
            // buttonctrlWHOSave
            // 
            this.buttonctrlWHOSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonctrlWHOSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonctrlWHOSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonctrlWHOSave.Enabled = false;
            this.buttonctrlWHOSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonctrlWHOSave.Location = new System.Drawing.Point(627, 16);
            this.buttonctrlWHOSave.Name = "buttonctrlWHOSave";
            this.buttonctrlWHOSave.Size = new System.Drawing.Size(88, 20);
            this.buttonctrlWHOSave.TabIndex = 1;
            this.buttonctrlWHOSave.Text = "&Gem";
            this.buttonctrlWHOSave.UseVisualStyleBackColor = false;
            this.buttonctrlWHOSave.Click += new System.EventHandler(this.buttonctrlWHOSave_Click);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlWHOFiveSchema
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panelTopWHOSchema);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelMid);
            this.Name = "ctrlWHOFiveSchema";
            this.Size = new System.Drawing.Size(723, 613);
            ((System.ComponentModel.ISupportInitialize)(this.WHOErrorProvider)).EndInit();
            this.panelMid.ResumeLayout(false);
            this.panelWHODetail.ResumeLayout(false);
            this.panel37.ResumeLayout(false);
            this.panel37.PerformLayout();
            this.panel38.ResumeLayout(false);
            this.panel39.ResumeLayout(false);
            this.panel39.PerformLayout();
            this.panel20.ResumeLayout(false);
            this.panel22.ResumeLayout(false);
            this.panel22.PerformLayout();
            this.panel15.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel16.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panel13.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.panel33.ResumeLayout(false);
            this.panel33.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel19.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel32.ResumeLayout(false);
            this.panelTopWHOSchema.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
