/*
 * Copies the questionnaire form's controls into a journal schema data object, checks that required
 * answers are present, and keeps the answer check boxes of questions one to five mutually
 * exclusive. fillDataObj reads the date picker, the two age text boxes and the check boxes into
 * the object it is given and returns that object. IsValid clears the error provider, walks the
 * answer groups in a fixed order and stops at the first empty group, marking that group's label.
 * Each CheckedChanged handler first unchecks the other boxes of its question, calls
 * ClearSchemaNoFillValues, and then raises ScoreInvalidated if anything is subscribed.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Controls;
using NullableTypes;

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
    public partial class EPDSSchemaControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Writes into the caller's object in place rather than building a new one. A check box in
        /// the indeterminate state leaves its property untouched, so whatever value obj already
        /// held survives. A checked box becomes a true NullableBoolean and an unchecked box becomes
        /// false.
        /// </summary>
        internal BM.EPDSSchema.EPDSJournalSchemaDataObject fillDataObj(BM.EPDSSchema.EPDSJournalSchemaDataObject obj)
        {

            // The visitation date is copied every time, with no check for an unset value.
            obj.Visitationsdato = this.simpleDateTimePickerEPDSVisitationondate.Value;
            // Skipping the indeterminate state is what separates "not answered" from "answered
            // no". Example: a three-state box left indeterminate keeps the loaded EPDSFirstBorn
            // value, while an unchecked box overwrites it with false.
            if (this.checkBoxEPDSFirstBorn.CheckState != CheckState.Indeterminate)
            {
                obj.EPDSFirstBorn = (NullableBoolean)this.checkBoxEPDSFirstBorn.Checked;
            }
            if (this.checkBoxEPDSSecondBorn.CheckState != CheckState.Indeterminate)
            {
                obj.EPDSSecondBorn = (NullableBoolean)this.checkBoxEPDSSecondBorn.Checked;
            }

            // Both ages go through NullConvert.ToNullableInt32 with an empty string as the second
            // argument. What a blank or non-numeric entry produces depends entirely on that
            // helper.
            obj.EPDSMumAge = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxEPDSMumAge.Text, "");
            obj.EPDSChildAge = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxEPDSChildAge.Text, "");
            
            // Each of a question's four options is stored as its own flag. This method does not
            // force only one per question to be true; that rule comes from the CheckedChanged
            // handlers.
            if (this.checkBoxEPDS1LaughAsBefore.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS1LaughAsBefore = (NullableBoolean)this.checkBoxEPDS1LaughAsBefore.Checked;
            }
            if (this.checkBoxEPDS1LaughNotAsBefore.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS1LaughNotAsBefore = (NullableBoolean)this.checkBoxEPDS1LaughNotAsBefore.Checked;
            }
            if (this.checkBoxEPDS1LaughNotAsUsally.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS1LaughNotAsUsual = (NullableBoolean)this.checkBoxEPDS1LaughNotAsUsally.Checked;
            }
            if (this.checkBoxEPDS1LaughNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS1LaughNotAtAll = (NullableBoolean)this.checkBoxEPDS1LaughNotAtAll.Checked;
            }
            if (this.checkBoxEPDS2JoyAsBefore.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS2JoyAsBefore = (NullableBoolean)this.checkBoxEPDS2JoyAsBefore.Checked;
            }
            if (this.checkBoxEPDS2JoyNotAsBefore.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS2JoyNotAsBefore = (NullableBoolean)this.checkBoxEPDS2JoyNotAsBefore.Checked;
            }
            if (this.checkBoxEPDS2JoyNotAsUsal.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS2JoyNotAsUsual = (NullableBoolean)this.checkBoxEPDS2JoyNotAsUsal.Checked;
            }
            if (this.checkBoxEPDS2JoyNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS2JoyNotAtAll = (NullableBoolean)this.checkBoxEPDS2JoyNotAtAll.Checked;
            }
            if (this.checkBoxEPDS3BlameMostTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS3BlameMostTime = (NullableBoolean)this.checkBoxEPDS3BlameMostTime.Checked;
            }
            if (this.checkBoxEPDS3BlameSomeTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS3BlameSomeTime = (NullableBoolean)this.checkBoxEPDS3BlameSomeTime.Checked;
            }
            if (this.checkBoxEPDS3BlameNotOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS3BlameNotOften = (NullableBoolean)this.checkBoxEPDS3BlameNotOften.Checked;
            }
            if (this.checkBoxEPDS3BlameNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS3BlameNotAtAll = (NullableBoolean)this.checkBoxEPDS3BlameNotAtAll.Checked;
            }
            if (this.checkBoxEPDS4WorriedNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS4WorriedNotAtAll = (NullableBoolean)this.checkBoxEPDS4WorriedNotAtAll.Checked;
            }
            if (this.checkBoxEPDS4WorriedNever.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS4WorriedAlmostNever = (NullableBoolean)this.checkBoxEPDS4WorriedNever.Checked;
            }
            if (this.checkBoxEPDS4WorriedSomeTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS4WorriedSomeTime = (NullableBoolean)this.checkBoxEPDS4WorriedSomeTime.Checked;
            }
            if (this.checkBoxEPDS4WorriedOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS4WorriedOften = (NullableBoolean)this.checkBoxEPDS4WorriedOften.Checked;
            }
            if (this.checkBoxEPDS5PanicOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS5PanicOften = (NullableBoolean)this.checkBoxEPDS5PanicOften.Checked;
            }
            if (this.checkBoxEPDS5PanicSomeTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS5PanicSomeTime = (NullableBoolean)this.checkBoxEPDS5PanicSomeTime.Checked;
            }
            if (this.checkBoxEPDS5PanicHardlyNever.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS5PanicHardlyNever = (NullableBoolean)this.checkBoxEPDS5PanicHardlyNever.Checked;
            }
            if (this.checkBoxEPDS5PanicNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS5PanicNotAtAll = (NullableBoolean)this.checkBoxEPDS5PanicNotAtAll.Checked;
            }
            if (this.checkBoxEPDS6TooMuchMostOfTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS6TooMuchMostOfTime = (NullableBoolean)this.checkBoxEPDS6TooMuchMostOfTime.Checked;
            }
            if (this.checkBoxEPDS6TooMuchSomeTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS6TooMuchSomeTime = (NullableBoolean)this.checkBoxEPDS6TooMuchSomeTime.Checked;
            }
            if (this.checkBoxEPDS6TooMuchMostAsUsually.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS6TooMuchMostAsUsual = (NullableBoolean)this.checkBoxEPDS6TooMuchMostAsUsually.Checked;
            }
            if (this.checkBoxEPDS6TooMuchAsUsually.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS6TooMuchAsUsual = (NullableBoolean)this.checkBoxEPDS6TooMuchAsUsually.Checked;
            }
            if (this.checkBoxEPDS7SleepProblemYesVery.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS7SleepProblemYesVery = (NullableBoolean)this.checkBoxEPDS7SleepProblemYesVery.Checked;
            }
            if (this.checkBoxEPDS7SleepproblemYesSometime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS7SleepproblemYesSometime = (NullableBoolean)this.checkBoxEPDS7SleepproblemYesSometime.Checked;
            }
            if (this.checkBoxEPDS7SleepProblemHardlyAny.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS7SleepProblemHardlyAny = (NullableBoolean)this.checkBoxEPDS7SleepProblemHardlyAny.Checked;
            }
            if (this.checkBoxEPDS7SleepProblemNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS7SleepProblemNotAtAll = (NullableBoolean)this.checkBoxEPDS7SleepProblemNotAtAll.Checked;
            }
            if (this.checkBoxEPDS8SadMostOfTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS8SadMostOfTime = (NullableBoolean)this.checkBoxEPDS8SadMostOfTime.Checked;
            }
            if (this.checkBoxEPDS8SadOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS8SadOften = (NullableBoolean)this.checkBoxEPDS8SadOften.Checked;
            }
            if (this.checkBoxEPDS8SadSometime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS8SadSometime = (NullableBoolean)this.checkBoxEPDS8SadSometime.Checked;
            }
            if (this.checkBoxEPDS8SadNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS8SadNotAtAll = (NullableBoolean)this.checkBoxEPDS8SadNotAtAll.Checked;
            }
            if (this.checkBoxEPDS9UnhappyMostTime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS9UnhappyMostTime = (NullableBoolean)this.checkBoxEPDS9UnhappyMostTime.Checked;
            }
            if (this.checkBoxEPDS9UnhappyOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS9UnhappyOften = (NullableBoolean)this.checkBoxEPDS9UnhappyOften.Checked;
            }
            if (this.checkBoxEPDS9UnhappySometime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS9UnhappySometime = (NullableBoolean)this.checkBoxEPDS9UnhappySometime.Checked;
            }
            if (this.checkBoxEPDS9UnhappyNotAtAll.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS9UnhappyNotAtAll = (NullableBoolean)this.checkBoxEPDS9UnhappyNotAtAll.Checked;
            }
            if (this.checkBoxEPDS10DamageOften.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS10DamageOften = (NullableBoolean)this.checkBoxEPDS10DamageOften.Checked;
            }
            if (this.checkBoxEPDS10DamageSometime.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS10DamageSometime = (NullableBoolean)this.checkBoxEPDS10DamageSometime.Checked;
            }
            if (this.checkBoxEPDS10DamageAlmostnever.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS10DamageAlmostnever = (NullableBoolean)this.checkBoxEPDS10DamageAlmostnever.Checked;
            }
            if (this.checkBoxEPDS10DamageNever.CheckState != CheckState.Indeterminate)
            {
                obj.EPDS10DamageNever = (NullableBoolean)this.checkBoxEPDS10DamageNever.Checked;
            }
            // The three summary boxes follow the same indeterminate rule as the question boxes.
            if (this.checkBoxEPDSSummarizeNoFillIn.CheckState != CheckState.Indeterminate)
            {
                obj.EPDSSummarizeNoFillIn = (NullableBoolean)this.checkBoxEPDSSummarizeNoFillIn.Checked;
            }
            if (this.checkBoxEPDSSummarizeReasons.CheckState != CheckState.Indeterminate)
            {
                obj.EPDSSummarizeReasons = (NullableBoolean)this.checkBoxEPDSSummarizeReasons.Checked;
            }
            if (this.checkBoxEPDSSummarizeReference.CheckState != CheckState.Indeterminate)
            {
                obj.EPDSSummarizeReference = (NullableBoolean)this.checkBoxEPDSSummarizeReference.Checked;
            }

             // The reasons text is copied even when the reasons check box is unchecked, so text
             // typed earlier is still saved.
             if (this.textBoxEPDSSummarizeReasons.Text != null)
             {
                     obj.EPDSSummarizeReasonsText = this.textBoxEPDSSummarizeReasons.Text;
             }
          // Returns the same instance that was passed in, so a caller may ignore the return value
          // or chain on it.
          return obj;
        
        }

        /// <summary>
        /// Returns false at the first group that fails, so only one error marker is shown at a
        /// time. The groups are checked in order: birth order, questions one to ten, then the
        /// reasons text. Clearing the provider first removes markers left over from an earlier
        /// call.
        /// </summary>
        internal bool IsValid()
        {
            this.ePDSErrorProvider.Clear();
            // At least one of the two birth-order boxes must be checked. The error is attached to
            // the general validating label.
            if (!this.checkBoxEPDSFirstBorn.Checked && !this.checkBoxEPDSSecondBorn.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingGenerelLabel, "Mangler at udfylde");
                return false;
            }
            // The ten question checks run only when neither the "no fill in" nor the "reasons"
            // summary box is checked. Example: with NoFillIn checked, an entirely blank
            // questionnaire skips straight to the reasons-text check below and passes.
            if (!this.checkBoxEPDSSummarizeNoFillIn.Checked && !this.checkBoxEPDSSummarizeReasons.Checked)
            {
            
            // Question one needs at least one of its four options checked. Its error goes on the
            // laugh label.
            if (!this.checkBoxEPDS1LaughAsBefore.Checked && 
                !this.checkBoxEPDS1LaughNotAsBefore.Checked &&
                !this.checkBoxEPDS1LaughNotAsUsally.Checked &&
                !this.checkBoxEPDS1LaughNotAtAll.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingLaughLabel, "Mangler at udfylde");
                return false;
            }
            // Questions two to ten repeat the same four-option test, each with its own validating
            // label.
            if (!this.checkBoxEPDS2JoyAsBefore.Checked &&
                !this.checkBoxEPDS2JoyNotAsBefore.Checked &&
                !this.checkBoxEPDS2JoyNotAsUsal.Checked &&
                !this.checkBoxEPDS2JoyNotAtAll.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingJoyLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS3BlameMostTime.Checked &&
                !this.checkBoxEPDS3BlameSomeTime.Checked &&
                !this.checkBoxEPDS3BlameNotOften.Checked &&
                !this.checkBoxEPDS3BlameNotAtAll.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingBlameLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS4WorriedNotAtAll.Checked &&
                !this.checkBoxEPDS4WorriedNever.Checked &&
                !this.checkBoxEPDS4WorriedSomeTime.Checked &&
                !this.checkBoxEPDS4WorriedOften.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingWorriedLabel, "Mangler at udfylde");
                return false;
            }
            // Question five's options are checked in the order often, some time, hardly never and
            // not at all. The order does not change the result.
            if (!this.checkBoxEPDS5PanicOften.Checked &&
                !this.checkBoxEPDS5PanicSomeTime.Checked &&
                !this.checkBoxEPDS5PanicHardlyNever.Checked &&
                !this.checkBoxEPDS5PanicNotAtAll.Checked )
            {
                this.ePDSErrorProvider.SetError(this.validatingPanicLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS6TooMuchMostOfTime.Checked &&
                !this.checkBoxEPDS6TooMuchSomeTime.Checked &&
                !this.checkBoxEPDS6TooMuchMostAsUsually.Checked &&
                !this.checkBoxEPDS6TooMuchAsUsually.Checked )
            {
                this.ePDSErrorProvider.SetError(this.validatingTooMuchLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS7SleepProblemYesVery.Checked &&
                !this.checkBoxEPDS7SleepproblemYesSometime.Checked &&
                !this.checkBoxEPDS7SleepProblemHardlyAny.Checked &&
                !this.checkBoxEPDS7SleepProblemNotAtAll.Checked )
            {
                this.ePDSErrorProvider.SetError(this.validatingSleepLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS8SadMostOfTime.Checked &&
                !this.checkBoxEPDS8SadOften.Checked &&
                !this.checkBoxEPDS8SadSometime.Checked &&
                !this.checkBoxEPDS8SadNotAtAll.Checked)
            {
                this.ePDSErrorProvider.SetError(this.validatingSadLabel, "Mangler at udfylde");
                return false;
            }
            if (!this.checkBoxEPDS9UnhappyMostTime.Checked &&
                !this.checkBoxEPDS9UnhappyOften.Checked &&
                !this.checkBoxEPDS9UnhappySometime.Checked &&
                !this.checkBoxEPDS9UnhappyNotAtAll.Checked )
            {
                this.ePDSErrorProvider.SetError(this.validatingUnhappyLabel, "Mangler at udfylde");
                return false;
            }
            // Question ten is the last check inside the block. Passing it means every question has
            // an answer.
            if (!this.checkBoxEPDS10DamageOften.Checked &&
                !this.checkBoxEPDS10DamageSometime.Checked &&
                !this.checkBoxEPDS10DamageAlmostnever.Checked &&
                !this.checkBoxEPDS10DamageNever.Checked )
            {
                this.ePDSErrorProvider.SetError(this.validatingDamageLabel, "Mangler at udfylde");
                return false;
            }
        }
           // This check sits outside the block above, so it runs in every case. A checked reasons
           // box needs non-empty text. Only the length is tested, so text made only of spaces
           // passes.
           if (this.checkBoxEPDSSummarizeReasons.Checked)
            {
                if (this.textBoxEPDSSummarizeReasons.Text == null ||
                   this.textBoxEPDSSummarizeReasons.Text.Length == 0)
                {
                    this.ePDSErrorProvider.SetError(this.validatingSummarizeLabel, "Mangler at udfylde");
                    return false;
                }
            }
            // Reached only when every applicable group passed. The error provider was cleared at
            // the start and nothing set it since.
            return true;
        }

        /// <summary>
        /// Blanks the text of all thirteen validating labels. IsValid uses these labels as targets
        /// for the error provider, so clearing their text leaves only the provider's marker
        /// visible.
        /// </summary>
        private void setValidatingLabels()
        {
            this.validatingPresentLabel.Text = "";
            this.validatingBlameLabel.Text = "";
            this.validatingDamageLabel.Text = "";
            this.validatingGenerelLabel.Text = "";
            this.validatingJoyLabel.Text = "";
            this.validatingLaughLabel.Text = "";
            this.validatingPanicLabel.Text = "";
            this.validatingSadLabel.Text = "";
            this.validatingSleepLabel.Text = "";
            this.validatingSummarizeLabel.Text = "";
            this.validatingTooMuchLabel.Text = "";
            this.validatingUnhappyLabel.Text = "";
            this.validatingWorriedLabel.Text = "";
        }

        /// <summary>
        /// Runs IsValid only for its side effect of placing or clearing the error marker. The
        /// result is discarded and e.Cancel is never set, so a failing form does not keep focus in
        /// the control.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            this.IsValid();
        }


        /// <summary>
        /// Reports the state of the reference summary box and nothing else. Answer content plays no
        /// part in the result.
        /// </summary>
        internal bool IsReferred()
        {
            if (this.checkBoxEPDSSummarizeReference.Checked)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// The sibling boxes are cleared before ScoreInvalidated is raised. That way subscribers
        /// read the question after at most one option remains checked.
        /// </summary>
        private void checkBoxEPDS1_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS1(sender);
            // With no subscribers the event field is null, so this check prevents a
            // NullReferenceException.
            if (ScoreInvalidated !=null)
            {
                ScoreInvalidated(sender, e);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException if the sender is not this CheckBox type, so wire it
        /// only to those boxes. Boxes are matched by their Name string, and each box except the
        /// sender is unchecked. Example: checking NotAtAll unchecks AsBefore, NotAsBefore and
        /// NotAsUsally. Unchecking a box changes nothing, so a question can end up with no answer.
        /// </summary>
        private void RefreshEPDS1(object sender)
        { 
            PrireRel.ObdeRa.Controls.CheckBox cb = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            if (cb.Checked)
            {
                // The literal must match the control's Name exactly. If a control is renamed
                // without updating it, this test is also true for the sender, and the sender
                // unchecks itself straight after being checked.
                if (cb.Name != "checkBoxEPDS1LaughAsBefore")
                {
                    this.checkBoxEPDS1LaughAsBefore.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS1LaughNotAsBefore")
                {
                    this.checkBoxEPDS1LaughNotAsBefore.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS1LaughNotAsUsally")
                {
                    this.checkBoxEPDS1LaughNotAsUsally.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS1LaughNotAtAll")
                {
                    this.checkBoxEPDS1LaughNotAtAll.Checked = false;
                }
                // Called only when an answer was just checked, after its siblings are cleared.
                this.ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Question two's handler follows the same order as question one: exclusivity first, then
        /// the score notification.
        /// </summary>
        private void checkBoxEPDS2_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS2(sender);
            if (ScoreInvalidated != null)
            {
                ScoreInvalidated(sender, e);
            }
        }

        /// <summary>
        /// Same exclusivity rule as RefreshEPDS1, applied to the four joy options. The same
        /// Name-literal rule holds, including the control spelled NotAsUsal.
        /// </summary>
        private void RefreshEPDS2(object sender)
        { 
                PrireRel.ObdeRa.Controls.CheckBox cb = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxEPDS2JoyAsBefore")
                {
                    this.checkBoxEPDS2JoyAsBefore.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS2JoyNotAsBefore")
                {
                    this.checkBoxEPDS2JoyNotAsBefore.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS2JoyNotAsUsal")
                {
                    this.checkBoxEPDS2JoyNotAsUsal.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS2JoyNotAtAll")
                {
                    this.checkBoxEPDS2JoyNotAtAll.Checked = false;
                }
                // ClearSchemaNoFillValues runs here under the same condition as in question one,
                // only after a box is checked.
                this.ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Question three's handler, with refresh first and then ScoreInvalidated if subscribed.
        /// </summary>
        private void checkBoxEPDS3_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS3(sender);
            if (ScoreInvalidated != null)
            {
                ScoreInvalidated(sender, e);
            }
        }

        /// <summary>
        /// Keeps at most one of the four blame options checked. It compares each control's Name
        /// with the sender's and touches nothing when the sender was unchecked.
        /// </summary>
        private void RefreshEPDS3(object sender)
        {
              PrireRel.ObdeRa.Controls.CheckBox cb = (PrireRel.ObdeRa.Controls.CheckBox)sender;
             
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxEPDS3BlameMostTime")
                {
                    this.checkBoxEPDS3BlameMostTime.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS3BlameSomeTime")
                {
                    this.checkBoxEPDS3BlameSomeTime.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS3BlameNotOften")
                {
                    this.checkBoxEPDS3BlameNotOften.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS3BlameNotAtAll")
                {
                    this.checkBoxEPDS3BlameNotAtAll.Checked = false;
                }
                this.ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Question four's handler. The null check on ScoreInvalidated is repeated in every handler
        /// because each raises the event on its own.
        /// </summary>
        private void checkBoxEPDS4_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS4(sender);
            if (ScoreInvalidated != null)
            {
                ScoreInvalidated(sender, e);
            }
        }

        /// <summary>
        /// Keeps at most one of the four worried options checked. The literal
        /// checkBoxEPDS4WorriedNever must stay equal to the control's Name, even though the data
        /// property it feeds is EPDS4WorriedAlmostNever.
        /// </summary>
        private void RefreshEPDS4(object sender)
        { 
                        PrireRel.ObdeRa.Controls.CheckBox cb = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            if (cb.Checked)
            {
                if (cb.Name != "checkBoxEPDS4WorriedNotAtAll")
                {
                    this.checkBoxEPDS4WorriedNotAtAll.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS4WorriedNever")
                {
                    this.checkBoxEPDS4WorriedNever.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS4WorriedSomeTime")
                {
                    this.checkBoxEPDS4WorriedSomeTime.Checked = false;
                }
                if (cb.Name != "checkBoxEPDS4WorriedOften")
                {
                    this.checkBoxEPDS4WorriedOften.Checked = false;
                }
                // Like the other groups, ClearSchemaNoFillValues is called once per check, after
                // the three siblings are unchecked.
                this.ClearSchemaNoFillValues();
            }
        }

        /// <summary>
        /// Question five's handler, with the same order: RefreshEPDS5 with the sender, then
        /// ScoreInvalidated with the original sender and event arguments.
        /// </summary>
        private void checkBoxEPDS5_CheckedChanged(object sender, EventArgs e)
        {
            RefreshEPDS5(sender);
            if (ScoreInvalidated != null)
            {
                ScoreInvalidated(sender, e);
            }
        }
    }
}
