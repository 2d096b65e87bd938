/*
 * Keeps the EPDS answer checkboxes consistent and shows the computed scores. Each of ten questions
 * has four answer boxes. Checking one answer unchecks the other three in its group and also
 * unchecks the two summary boxes, "not filled in" and "reasons". Checking either summary box
 * unchecks every answer box and the other summary box, so a form holds either answers or a
 * non-completion choice. The per-question CheckedChanged handlers raise ScoreInvalidated after the
 * group update, and RefreshEDPSScore writes recomputed scores back into the score text boxes. The
 * first-born and second-born boxes exclude each other the same way.
 */
using System;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
    public partial class EPDSSchemaControl : UserControl
    {
        /// <summary>
        /// Keeps one answer per group for question 5: the sender stays checked and the other three
        /// are set false. Each string literal must equal the Name of the field it guards; otherwise
        /// the sender would fail its own comparison and uncheck itself. The methods for questions 6
        /// to 10 below repeat this pattern with their own boxes.
        /// </summary>
        private void RefreshEPDS5(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            // Unchecking needs no work, so the false assignments below cannot start another round
            // of clearing from this method.
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS5PanicOften")
                {
                    checkBoxEPDS5PanicOften.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS5PanicSomeTime")
                {
                    checkBoxEPDS5PanicSomeTime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS5PanicHardlyNever")
                {
                    checkBoxEPDS5PanicHardlyNever.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS5PanicNotAtAll")
                {
                    checkBoxEPDS5PanicNotAtAll.Checked = false;
                }
                // Choosing an answer means the form is being filled in, so the non-completion
                // options are dropped.
                ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// The group is settled first and ScoreInvalidated is raised after, so a subscriber that
        /// rebuilds scores from the boxes sees the other three boxes of group 6 already cleared.
        /// The event is raised whether the box was checked or unchecked.
        /// </summary>
        private void checkBoxEPDS6_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS6(sender);
            ScoreInvalidated?.Invoke(sender, e);
        }

        private void RefreshEPDS6(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS6TooMuchMostOfTime")
                {
                    checkBoxEPDS6TooMuchMostOfTime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS6TooMuchSomeTime")
                {
                    checkBoxEPDS6TooMuchSomeTime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS6TooMuchMostAsUsually")
                {
                    checkBoxEPDS6TooMuchMostAsUsually.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS6TooMuchAsUsually")
                {
                    checkBoxEPDS6TooMuchAsUsually.Checked = false;
                }
                ClearSchemaNoFillValues();
            }
        }

        private void checkBoxEPDS7_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS7(sender);
            ScoreInvalidated?.Invoke(sender, e);
        }

        private void RefreshEPDS7(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS7SleepProblemYesVery")
                {
                    checkBoxEPDS7SleepProblemYesVery.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS7SleepproblemYesSometime")
                {
                    checkBoxEPDS7SleepproblemYesSometime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS7SleepProblemHardlyAny")
                {
                    checkBoxEPDS7SleepProblemHardlyAny.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS7SleepProblemNotAtAll")
                {
                    checkBoxEPDS7SleepProblemNotAtAll.Checked = false;
                }
                ClearSchemaNoFillValues();
            }
        }

        private void checkBoxEPDS8_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS8(sender);
            ScoreInvalidated?.Invoke(sender, e);
        }

        private void RefreshEPDS8(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS8SadMostOfTime")
                {
                    checkBoxEPDS8SadMostOfTime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS8SadOften")
                {
                    checkBoxEPDS8SadOften.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS8SadSometime")
                {
                    checkBoxEPDS8SadSometime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS8SadNotAtAll")
                {
                    checkBoxEPDS8SadNotAtAll.Checked = false;
                }
                ClearSchemaNoFillValues();
            }
        }

        private void checkBoxEPDS9_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS9(sender);
            ScoreInvalidated?.Invoke(sender, e);
        }

        private void RefreshEPDS9(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS9UnhappyMostTime")
                {
                    checkBoxEPDS9UnhappyMostTime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS9UnhappyOften")
                {
                    checkBoxEPDS9UnhappyOften.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS9UnhappySometime")
                {
                    checkBoxEPDS9UnhappySometime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS9UnhappyNotAtAll")
                {
                    checkBoxEPDS9UnhappyNotAtAll.Checked = false;
                }
                ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Same order as the other question handlers: the group is refreshed, then listeners are
        /// told the score is stale.
        /// </summary>
        private void checkBoxEPDS10_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS10(sender);
            ScoreInvalidated?.Invoke(sender, e);
        }

        private void RefreshEPDS10(object sender)
        {
            var myCheckbox = (CheckBox)sender;
            if (myCheckbox.Checked)
            {
                if (myCheckbox.Name != "checkBoxEPDS10DamageOften")
                {
                    checkBoxEPDS10DamageOften.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS10DamageSometime")
                {
                    checkBoxEPDS10DamageSometime.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS10DamageAlmostnever")
                {
                    checkBoxEPDS10DamageAlmostnever.Checked = false;
                }
                if (myCheckbox.Name != "checkBoxEPDS10DamageNever")
                {
                    checkBoxEPDS10DamageNever.Checked = false;
                }
                ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Copies eleven values from the given object into their text boxes: one score per question
        /// plus the summary total. It reads no checkbox and computes nothing, so the caller must
        /// pass an object already filled from the GUI.
        /// </summary>
        public void RefreshEDPSScore(EPDSJournalSchemaDataObject obj)
        {
            textBoxEPDS1LaughScore.Text = obj.EPDS1LaughScore.ToString();
            textBoxEPDS2JoyScore.Text = obj.EPDS2JoyScore.ToString();
            textBoxEPDS3BlameScore.Text = obj.EPDS3BlameScore.ToString();
            textBoxEPDS4WorriedScore.Text = obj.EPDS4WorriedScore.ToString();
            textBoxEPDS5PanicScore.Text = obj.EPDS5PanicScore.ToString();
            textBoxEPDS6TooMuchScore.Text = obj.EPDS6TooMuchScore.ToString();
            textBoxEPDS7SleepProblemScore.Text = obj.EPDS7SleepProblemScore.ToString();
            textBoxEPDS8SadScore.Text = obj.EPDS8SadScore.ToString();
            textBoxEPDS9UnhappyScore.Text = obj.EPDS9UnhappyScore.ToString();
            textBoxEPDS10DamageScore.Text = obj.EPDS10DamageScore.ToString();
            textBoxEPDSSummarizeScore.Text = obj.EPDSSummarizeScore.ToString();
        }

        /// <summary>
        /// Checking "reasons" turns the form into a non-completion record: every answer box is
        /// cleared, the reasons text box opens for input and "not filled in" is unchecked. At most
        /// one of the two summary boxes stays checked.
        /// </summary>
        private void checkBoxEPDSSummarizeReasons_CheckedChanged(object sender, EventArgs e)
        {
            var checkbox = (CheckBox) sender;
            if (checkbox.Checked)
            {
                ClearSchemaFillValues();
                textBoxEPDSSummarizeReasons.Enabled = true;
                checkBoxEPDSSummarizeNoFillIn.Checked = false;
            }
            else
            {
                textBoxEPDSSummarizeReasons.Enabled = false;
                // Unchecking discards the typed reason as well as locking the box, so checking it
                // again starts from an empty field.
                textBoxEPDSSummarizeReasons.Text = null;
            }
        }

        /// <summary>
        /// Mirrors the reasons handler without the text box. Unchecking leaves the answers and the
        /// reasons box as they are.
        /// </summary>
        private void checkBoxEPDSSummarizeNoFillIn_CheckedChanged(object sender, EventArgs e)
        {
            var checkbox = (CheckBox)sender;
            if (checkbox.Checked)
            {
                ClearSchemaFillValues();
                checkBoxEPDSSummarizeReasons.Checked = false;
            }
        }

        /// <summary>
        /// Clears the not-filled-in and reasons checkboxes of the schema
        /// </summary>
        private void ClearSchemaNoFillValues()
        {
            // Called from each shown group refresh after an answer is checked; both boxes are set
            // false whatever their current state.
            checkBoxEPDSSummarizeNoFillIn.Checked = false;
            checkBoxEPDSSummarizeReasons.Checked = false;
        }

        /// <summary>
        /// Clears all answer checkboxes in the schema
        /// </summary>
        private void ClearSchemaFillValues()
        {
            //group 1
            checkBoxEPDS1LaughAsBefore.Checked = false;
            checkBoxEPDS1LaughNotAsBefore.Checked = false;
            checkBoxEPDS1LaughNotAsUsally.Checked = false;
            checkBoxEPDS1LaughNotAtAll.Checked = false;
            //group 2
            checkBoxEPDS2JoyAsBefore.Checked = false;
            checkBoxEPDS2JoyNotAsBefore.Checked = false;
            checkBoxEPDS2JoyNotAsUsal.Checked = false;
            checkBoxEPDS2JoyNotAtAll.Checked = false;
            //group 3
            checkBoxEPDS3BlameMostTime.Checked = false;
            checkBoxEPDS3BlameSomeTime.Checked = false;
            checkBoxEPDS3BlameNotOften.Checked = false;
            checkBoxEPDS3BlameNotAtAll.Checked = false;
            //group 4
            checkBoxEPDS4WorriedNotAtAll.Checked = false;
            // Group 4 lists its boxes in a different order from the other groups; order has no
            // effect here, since all 40 boxes end up false.
            checkBoxEPDS4WorriedNever.Checked = false;
            checkBoxEPDS4WorriedSomeTime.Checked = false;
            checkBoxEPDS4WorriedOften.Checked = false;
            //group 5
            checkBoxEPDS5PanicOften.Checked = false;
            checkBoxEPDS5PanicSomeTime.Checked = false;
            checkBoxEPDS5PanicHardlyNever.Checked = false;
            checkBoxEPDS5PanicNotAtAll.Checked = false;
            //group 6
            checkBoxEPDS6TooMuchMostOfTime.Checked = false;
            checkBoxEPDS6TooMuchSomeTime.Checked = false;
            checkBoxEPDS6TooMuchMostAsUsually.Checked = false;
            checkBoxEPDS6TooMuchAsUsually.Checked = false;
            //group 7
            checkBoxEPDS7SleepProblemYesVery.Checked = false;
            checkBoxEPDS7SleepproblemYesSometime.Checked = false;
            checkBoxEPDS7SleepProblemHardlyAny.Checked = false;
            checkBoxEPDS7SleepProblemNotAtAll.Checked = false;
            //group 8
            checkBoxEPDS8SadMostOfTime.Checked = false;
            checkBoxEPDS8SadOften.Checked = false;
            checkBoxEPDS8SadSometime.Checked = false;
            checkBoxEPDS8SadNotAtAll.Checked = false;
            //group 9
            checkBoxEPDS9UnhappyMostTime.Checked = false;
            checkBoxEPDS9UnhappyOften.Checked = false;
            checkBoxEPDS9UnhappySometime.Checked = false;
            checkBoxEPDS9UnhappyNotAtAll.Checked = false;
            //group 10
            checkBoxEPDS10DamageOften.Checked = false;
            checkBoxEPDS10DamageSometime.Checked = false;
            checkBoxEPDS10DamageAlmostnever.Checked = false;
            checkBoxEPDS10DamageNever.Checked = false;

        }

        /// <summary>
        /// First-born and second-born exclude each other, but both may be left unchecked, because
        /// unchecking either one changes nothing.
        /// </summary>
        private void checkBoxEPDSFirstBorn_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                checkBoxEPDSSecondBorn.Checked = false;
            }
        }

        private void checkBoxEPDSSecondBorn_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                checkBoxEPDSFirstBorn.Checked = false;
            }
        }

        /// <summary>
        /// Sets the visit date to today. DataReady in EPDSSchemaUIP calls this before fillGUI, so
        /// for a stored form today's date is only a starting value.
        /// </summary>
        internal void initializeGUI()
        {
            simpleDateTimePickerEPDSVisitationondate.Value = DateTime.Today;
        }

        /// <summary>
        /// GetCurrentMethod().DeclaringType is evaluated in the static initializer, so the logger
        /// takes this control's type name.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
