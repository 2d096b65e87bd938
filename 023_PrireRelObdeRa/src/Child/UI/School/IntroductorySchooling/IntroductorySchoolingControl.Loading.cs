/*
 * Copies an introductory-schooling record into this control's labels, check boxes, text boxes and
 * date pickers, and passes the control's own save clicks and content-change notices on to its
 * parent. The parent listens for Save and ContentChanged and uses ConfigureSchemaSaveOption to
 * turn the save button on or off. initializeGUI puts today into the three date pickers. fillGUI
 * only overwrites the controls whose stored value is present, so any value it skips keeps whatever
 * the control held before. The last step of fillGUI hands the record's open-for-editing flag for
 * the second motor-function round to ToggleMotorFunction2Schema.
 */
using System;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    public partial class IntroductorySchoolingControl : UserControl
    {
        /// <summary>
        /// Raised again, with the button's own sender and arguments, whenever the save button is
        /// clicked, so whoever subscribes does the actual saving.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Passes the watcher's change notice up to the parent with the watcher's sender and
        /// arguments.
        /// </summary>
        internal event EventHandler ContentChanged;

        /// <summary>
        /// Raises Save with the click's sender and arguments unchanged, so a handler sees the
        /// button as the sender and not this control.
        /// </summary>
        private void buttonIntroductorySchoolingSave_Click_1(object sender, EventArgs e)
        {
            this.Save(sender, e);
        }

        /// <summary>
        /// Subscribers to ContentChanged are told first, and only then does
        /// RecalcAllowReferralChange run on the edited state.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            this.ContentChanged(sender, e);
            this.RecalcAllowReferralChange();
        }

        /// <summary>
        /// The button's Enabled state simply follows hasContentChanged, so the caller decides when
        /// saving is allowed.
        /// </summary>
        internal void ConfigureSchemaSaveOption(IntroductorySchoolingDataObject obj, bool hasContentChanged)
        {
            this.buttonIntroductorySchoolingSave.Enabled = hasContentChanged;
        }

        /// <summary>
        /// Gives the visitation date and both motor-function examination dates a default of today.
        /// fillGUI replaces these only when the record holds a value, so the default can survive
        /// loading.
        /// </summary>
        internal void initializeGUI()
        {
            simpleDateTimePickerIntroductorySchoolingVisitationdate.Value = DateTime.Today;
            simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Value = DateTime.Today;
            simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Value = DateTime.Today;
        }

        /// <summary>
        /// Loads every section from obj: the creator and last editor with their dates, then tactile
        /// sensing, language, and the two motor-function rounds. Each field is copied only when its
        /// stored value is present, so a missing value leaves its control unchanged rather than
        /// clearing it.
        /// </summary>
        internal void fillGUI(IntroductorySchoolingDataObject obj)
        {
            // The person lookup takes the id as a string. A direct cast lets a null result through
            // to the check below, but it would throw if the lookup returned a different object
            // type.
            DentistObject dentistObject = 
                (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(obj.SchemaCreatedBy.ToString());
            // If no person is found, the load carries on. A warning is logged and "?" is shown in
            // place of initials.
            if (dentistObject == null)
            {
                log.Warn("No dentist found for id " + obj.SchemaCreatedBy);
                labelIntroductorySchoolingCreatorValue.Text = "?";
            }
            else
            {
                labelIntroductorySchoolingCreatorValue.Text = dentistObject.Initials;
            }
            // The format pads day and month to two digits, separates them with dashes and gives a
            // four-digit year.
            labelIntroductorySchoolingCreateDateValue.Text = obj.SchemaCreatedDate.ToString("dd-MM-yyyy");
            // The same variable is reused to look up whoever last documented the record, which is
            // handled in the same way as the creator.
            dentistObject =
                (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(
                    obj.DocumentedBy.ToString());
            if (dentistObject == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelIntroductorySchoolingLastChangedByValue.Text = "?";
            }
            else
            {
                labelIntroductorySchoolingLastChangedByValue.Text = dentistObject.Initials;
            }
            // The last-changed date uses the same day-month-year format as the creation date.
            labelIntroductorySchoolingLastChangedDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
            dentistObject =
                (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(
                    obj.SchemaCreatedBy.ToString());
            if (dentistObject == null)
            {
                log.Warn("No dentist found for id " + obj.SchemaCreatedBy);
                labelIntroductorySchoolingCreatorValue.Text = "?";
            }
            else
            {
                labelIntroductorySchoolingCreatorValue.Text = dentistObject.Initials; 
            }
            // DateTime.MinValue marks a visitation date that was never set. In that case the
            // picker keeps its current value, such as the default of today from initializeGUI.
            if (obj.Visitationdate != DateTime.MinValue)
            {
                simpleDateTimePickerIntroductorySchoolingVisitationdate.Value = obj.Visitationdate;
            }

            // Tactile sensing
            if (!obj.TactileSensingZeroGrade.IsNull)
            {
                // Most fields here use the IsNull check of NullableTypes, but the Individual,
                // Group and GroupCount fields below use HasValue, the check of System nullables.
                checkBoxTactileZeroGrade.Checked = obj.TactileSensingZeroGrade.Value;
            }
            if (!obj.TactileSensingFirstGrade.IsNull)
            {
                checkBoxTactileFirstGrade.Checked = obj.TactileSensingFirstGrade.Value;
            }
            if (obj.TactileSensingIndividual.HasValue)
            {
                checkBoxTactileIndividual.Checked = obj.TactileSensingIndividual.Value;
            }
            if (obj.TactileSensingGroup.HasValue)
            {
                checkBoxTactileGroup.Checked = obj.TactileSensingGroup.Value;
            }
            if (obj.TactileSensingGroupCount.HasValue)
            {
                // The count goes into a text box as plain text. With no count stored, the box
                // keeps its current text.
                textBoxTactileGroupCount.Text = obj.TactileSensingGroupCount.Value.ToString();
            }
            if (!obj.TactileSensingNoComments.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensingNoComments.Checked = obj.TactileSensingNoComments.Value;
            }
            if (!obj.TactileSensingNotCompleted.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensingNotCompleted.Checked = obj.TactileSensingNotCompleted.Value;
            }
            if (!obj.TactileSensing1PointContact.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensing1PointContact.Checked = obj.TactileSensing1PointContact.Value;
            }
            if (!obj.TactileSensing2PointContact.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensing2PointContact.Checked = obj.TactileSensing2PointContact.Value;
            }
            if (!obj.TactileSensingShapeContact.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensingShapeContact.Checked = obj.TactileSensingShapeContact.Value;
            }
            if (!obj.TactileSensingReferral.IsNull)
            {
                checkBoxIntroductorySchoolingTactileSensingReferral.Checked = obj.TactileSensingReferral.Value;
            }

            // Language
            if (!obj.LanguageNoComments.IsNull)
            {
                // The language section copies its check boxes one by one with the same null guard,
                // and has no date of its own.
                checkBoxIntroductorySchoolingLanguageNoComments.Checked = obj.LanguageNoComments.Value;
            }
            if (!obj.LanguageNotObserved.IsNull)
            {
                checkBoxIntroductorySchoolingLanguageNotObserved.Checked = obj.LanguageNotObserved.Value;
            }
            if (!obj.LanguagePronunciation.IsNull)
            {
                checkBoxIntroductorySchoolingLanguagePronunciation.Checked = obj.LanguagePronunciation.Value;
            }
            if (!obj.LanguageVocabulary.IsNull)
            {
                checkBoxIntroductorySchoolingLanguageVocabulary.Checked = obj.LanguageVocabulary.Value;
            }
            if (!obj.LanguageAsksQuestions.IsNull)
            {
                checkBoxIntroductorySchoolingLanguageAsksQuestions.Checked = obj.LanguageAsksQuestions.Value;
            }
            if (!obj.LanguageReferral.IsNull)
            {
                checkBoxIntroductorySchoolingLanguageReferral.Checked = obj.LanguageReferral.Value;
            }

            // Motor function 1
            if (!obj.MotorFunction1ZeroGrade.IsNull || !obj.MotorFunction1FirstGrade.IsNull
                || !obj.MotorFunction1OtherGrade.IsNull)
            {
                // A date is loaded if any one of the zero, first or other grades is stored. With
                // none of them stored, the picker keeps its current date.
                simpleDateTimePickerIntroductorySchoolingMotorFunction1ExaminationDate.Value =
                    obj.MotorFunction1ExaminationDate;
            }
            if (!obj.MotorFunction1ZeroGrade.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked = obj.MotorFunction1ZeroGrade.Value;
            }
            if (!obj.MotorFunction1FirstGrade.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked = obj.MotorFunction1FirstGrade.Value;
            }
            if (!obj.MotorFunction1Individual.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Individual.Checked = obj.MotorFunction1Individual.Value;
            }
            if (!obj.MotorFunction1Group.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Group.Checked = obj.MotorFunction1Group.Value;
            }
            if (!obj.MotorFunction1OtherGrade.IsNull)
            {
                // The box is ticked only when the other grade is above 1. For example, a stored 2
                // ticks it, while a stored 1 or 0 leaves it unticked, yet the text box below still
                // shows "1" or "0".
                checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked = intHasValue(obj.MotorFunction1OtherGrade.Value);
            }
            if (!obj.MotorFunction1OtherGrade.IsNull)
            {
                // The raw number is always written to the text box when present, whatever
                // intHasValue decided for the check box.
                textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text = obj.MotorFunction1OtherGrade.Value.ToString();
            }
            if (!obj.MotorFunction1GroupCount.IsNull)
            {
                textBoxIntroductorySchoolingMotorFunction1GroupCount.Text = obj.MotorFunction1GroupCount.Value.ToString();
            }
            if (!obj.MotorFunction1NoComments.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked = obj.MotorFunction1NoComments.Value;
                // setCheckBoxes1 gets the opposite of the flag, so a ticked NoComments calls it
                // with false. This call comes before the walking, jumping and other round-one
                // boxes are set below.
                setCheckBoxes1(!obj.MotorFunction1NoComments.Value);
            }
            if (!obj.MotorFunction1NotCompleted.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked = obj.MotorFunction1NotCompleted.Value;
            }
            if (!obj.MotorFunction1Walking.IsNull)
            {
                // The individual observations for round one follow, each copied only when present.
                checkBoxIntroductorySchoolingMotorFunction1Walking.Checked = obj.MotorFunction1Walking.Value;
            }
            if (!obj.MotorFunction1Jumping.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Jumping.Checked = obj.MotorFunction1Jumping.Value;
            }
            if (!obj.MotorFunction1Balance.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Balance.Checked = obj.MotorFunction1Balance.Value;
            }
            if (!obj.MotorFunction1Running.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Running.Checked = obj.MotorFunction1Running.Value;
            }
            if (!obj.MotorFunction1RightLegStanding.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Checked = obj.MotorFunction1RightLegStanding.Value;
            }
            if (!obj.MotorFunction1LeftLegStanding.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Checked = obj.MotorFunction1LeftLegStanding.Value;
            }
            if (!obj.MotorFunction1RightHandThrowing.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Checked = obj.MotorFunction1RightHandThrowing.Value;
            }
            if (!obj.MotorFunction1LeftHandThrowing.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Checked = obj.MotorFunction1LeftHandThrowing.Value;
            }
            if (!obj.MotorFunction1CatchBall.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1CatchBall.Checked = obj.MotorFunction1CatchBall.Value;
            }
            if (!obj.MotorFunction1HandChosen.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1HandChosen.Checked = obj.MotorFunction1HandChosen.Value;
            }
            if (!obj.MotorFunction1HandGrip.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1HandGrip.Checked = obj.MotorFunction1HandGrip.Value;
            }
            if (!obj.MotorFunction1Referral.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction1Referral.Checked = obj.MotorFunction1Referral.Value;
            }

            // Motor function 2
            if (!obj.MotorFunction2ZeroGrade.IsNull || !obj.MotorFunction2FirstGrade.IsNull
                || !obj.MotorFunction2OtherGrade.IsNull)
            {
                // As in round 1, a stored "other grade" alone is enough to load the round 2
                // examination date.
                simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Value =
                    obj.MotorFunction2ExaminationDate;
            }
            // Round two copies the same grade, group and count fields as round one.
            if (!obj.MotorFunction2ZeroGrade.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked = obj.MotorFunction2ZeroGrade.Value;
            }
            if (!obj.MotorFunction2FirstGrade.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked = obj.MotorFunction2FirstGrade.Value;
            }
            if (!obj.MotorFunction2Individual.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Individual.Checked = obj.MotorFunction2Individual.Value;
            }
            if (!obj.MotorFunction2Group.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Group.Checked = obj.MotorFunction2Group.Value;
            }
            if (!obj.MotorFunction2OtherGrade.IsNull)
            {
                // Uses the same rule as round one: only a stored other grade above 1 ticks this
                // box.
                checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked = intHasValue(obj.MotorFunction2OtherGrade.Value);
            }
            if (!obj.MotorFunction2OtherGrade.IsNull)
            {
                textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text = obj.MotorFunction2OtherGrade.Value.ToString();
            }
            if (!obj.MotorFunction2GroupCount.IsNull)
            {
                textBoxIntroductorySchoolingMotorFunction2GroupCount.Text = obj.MotorFunction2GroupCount.Value.ToString();
            }
            if (!obj.MotorFunction2NoComments.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked = obj.MotorFunction2NoComments.Value;
                // setCheckBoxes2 is called with the opposite of the round-two NoComments flag,
                // before the remaining round-two boxes are filled.
                setCheckBoxes2(!obj.MotorFunction2NoComments.Value);
            }
            // The individual observations for round two follow, each copied only when present, the
            // same way as in round one.
            if (!obj.MotorFunction2Walking.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Walking.Checked = obj.MotorFunction2Walking.Value;
            }
            if (!obj.MotorFunction2Jumping.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Jumping.Checked = obj.MotorFunction2Jumping.Value;
            }
            if (!obj.MotorFunction2Balance.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Balance.Checked = obj.MotorFunction2Balance.Value;
            }
            if (!obj.MotorFunction2Running.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Running.Checked = obj.MotorFunction2Running.Value;
            }
            if (!obj.MotorFunction2RightLegStanding.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Checked = obj.MotorFunction2RightLegStanding.Value;
            }
            if (!obj.MotorFunction2LeftLegStanding.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Checked = obj.MotorFunction2LeftLegStanding.Value;
            }
            if (!obj.MotorFunction2RightHandThrowing.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Checked = obj.MotorFunction2RightHandThrowing.Value;
            }
            if (!obj.MotorFunction2LeftHandThrowing.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Checked = obj.MotorFunction2LeftHandThrowing.Value;
            }
            if (!obj.MotorFunction2CatchBall.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2CatchBall.Checked = obj.MotorFunction2CatchBall.Value;
            }
            if (!obj.MotorFunction2HandChosen.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2HandChosen.Checked = obj.MotorFunction2HandChosen.Value;
            }
            if (!obj.MotorFunction2HandGrip.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2HandGrip.Checked = obj.MotorFunction2HandGrip.Value;
            }
            if (!obj.MotorFunction2Referral.IsNull)
            {
                checkBoxIntroductorySchoolingMotorFunction2Referral.Checked = obj.MotorFunction2Referral.Value;
            }
            // Runs after every round-two control has been filled, passing the record's flag on
            // whether round two is open for editing.
            ToggleMotorFunction2Schema(obj.MotorFunction2OpenForEditing);
        }

        /// <summary>
        /// Returns true only when the value is present and greater than 1. A null value makes the
        /// &amp;&amp; stop at once, so the comparison is never made and the result stays false.
        /// </summary>
        private bool intHasValue(NullableTypes.NullableInt32 s)
        {
            bool result = false;

            if (!s.IsNull &&
                s > 1)
            {
                result = true;
            }

            return result;
        }
    }
}
