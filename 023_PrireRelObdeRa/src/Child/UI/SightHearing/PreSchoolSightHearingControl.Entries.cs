/*
 * Loads a stored sight and hearing form into the control, manages the repeating sight and hearing
 * entry rows, and keeps the rules between check boxes and their comment boxes. fillGUI copies
 * values from the data object and rebuilds both row lists through AddSightEntry and
 * AddHearingEntry. Those methods send each row's ContentChanged to guiWatcher1_ContentChanged and
 * record the row last entered, which the delete buttons then remove. The create and delete buttons
 * and AddHearingEntries raise this control's ContentChanged through OnEntriesChanged, but fillGUI
 * does not. The check-box handlers open a comment box while any related box is ticked, clear it
 * when none are, and keep the two colour vision results exclusive.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using NullableTypes;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    /// <summary>
    /// Loading a stored form, the sight and hearing entry rows, and the rules between the check
    /// boxes and their comment boxes.
    /// </summary>
    public partial class PreSchoolSightHearingControl : UserControl
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Loads a stored form into the controls. Boxes whose stored value is null keep their
        /// current state; the entry rows are replaced by the stored ones.
        /// </summary>
        internal void fillGUI(PreSchoolSightHearingDataObject obj)
        {
            // Initials looks each person up by id and shows "?" when no person is found, so a
            // missing person never stops the load.
            this.labelCreatedByValue.Text = Initials(obj.SchemaCreatedBy);
            // The custom format always gives day-month-year with hyphens, for example 05-03
            // followed by the four-digit year.
            this.labelCreateDateValue.Text = obj.SchemaCreatedDate.ToString("dd-MM-yyyy");
            this.labelChangedByValue.Text = Initials(obj.DocumentedBy);
            this.labelChangeDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            SetChecked(this.checkBoxSquintingConstantly, obj.SquintingConstantly);
            SetChecked(this.checkBoxSquintingWhenTired, obj.SquintingWhenTired);
            SetChecked(this.checkBoxUsesGlasses, obj.UsesGlasses);
            SetChecked(this.checkBoxSightOther, obj.SightOther);
            this.textBoxSightAnamnesisComments.Text = obj.SightAnamnesisComments;
            SetChecked(this.checkBoxSightProblemsMother, obj.SightProblemsMother);
            SetChecked(this.checkBoxSightProblemsFather, obj.SightProblemsFather);
            SetChecked(this.checkBoxSightProblemsSiblings, obj.SightProblemsSiblings);
            this.textBoxSightProblemsComments.Text = obj.SightProblemsComments;
            this.textBoxSightComments.Text = obj.SightComments;

            // Clearing first makes the rows match the stored list instead of adding to the rows
            // already shown. An empty list leaves no sight rows.
            this.controlHolderSightEntries.RepeatedControls.Clear();
            foreach (PreSchoolSightEntry entry in obj.SightEntries)
            {
                // Each row is created, wired and added to the holder before its fields are filled.
                ctrlPreSchoolSightEntry se = AddSightEntry();
                se.textBoxClassName.Text = entry.ClassName;
                se.simpleDateTimePickerSightEntryDate.Value = entry.SightEntryDate;
                se.textBoxRightEyeWithoutCorrection.Text = entry.RightEyeWithoutCorrection;
                se.textBoxLeftEyeWithoutCorrection.Text = entry.LeftEyeWithoutCorrection;
                se.textBoxRightEyeWithCorrection.Text = entry.RightEyeWithCorrection;
                se.textBoxLeftEyeWithCorrection.Text = entry.LeftEyeWithCorrection;
                SetChecked(se.checkBoxBinocularSight, entry.SightEntryBinocular);
                SetChecked(se.checkBoxSightReferral, entry.SightEntryReferral);
            }

            // A colour vision test is only stored with a class name, so an empty name means none.
            if (!String.IsNullOrEmpty(obj.CV1ClassName))
            {
                // The date and results are set only when a class name is stored. Otherwise these
                // controls keep whatever they showed before the load.
                this.textBoxCV1ClassName.Text = obj.CV1ClassName;
                this.simpleDateTimePickerCV1Date.Value = obj.CV1Date;
                SetChecked(this.checkBoxCV1ExaminationResultNormal, obj.CV1ExaminationResultNormal);
                SetChecked(this.checkBoxCV1ExaminationResultUncertain, obj.CV1ExaminationResultUncertain);
            }
            if (!String.IsNullOrEmpty(obj.CV2ClassName))
            {
                this.textBoxCV2ClassName.Text = obj.CV2ClassName;
                this.simpleDateTimePickerCV2Date.Value = obj.CV2Date;
                SetChecked(this.checkBoxCV2ExaminationResultNormal, obj.CV2ExaminationResultNormal);
                SetChecked(this.checkBoxCV2ExaminationResultUncertain, obj.CV2ExaminationResultUncertain);
            }

            SetChecked(this.checkBoxMiddleEarInflamation, obj.MiddleEarInflamation);
            SetChecked(this.checkBoxEarDrain, obj.EarDrain);
            SetChecked(this.checkBoxHearingAid, obj.HearingAid);
            SetChecked(this.checkBoxHearingOther, obj.HearingOther);
            this.textBoxHearingAnamnesisComments.Text = obj.HearingAnamnesisComments;
            SetChecked(this.checkBoxHearingProblemsMother, obj.HearingProblemsMother);
            SetChecked(this.checkBoxHearingProblemsFather, obj.HearingProblemsFather);
            SetChecked(this.checkBoxHearingProblemsSiblings, obj.HearingProblemsSiblings);
            this.textBoxHearingProblemsComments.Text = obj.HearingProblemsComments;
            this.textBoxHearingComments.Text = obj.HearingComments;

            this.controlHolderHearingEntries.RepeatedControls.Clear();
            foreach (PreSchoolHearingEntry entry in obj.HearingEntries)
                FillHearingEntry(AddHearingEntry(), entry);

            // The old rows were cleared, so any remembered active row is dropped. Both delete
            // buttons stay disabled until a row is entered.
            this.ActiveSightEntryControl = null;
            this.ActiveHearingEntryControl = null;
            this.buttonDeleteSightEntry.Enabled = false;
            this.buttonDeleteHearingEntry.Enabled = false;
        }

        /// <summary>
        /// Adds rows for hearing entries that were not typed in, such as measurements read back
        /// from the audiometer program.
        /// </summary>
        internal void AddHearingEntries(PreSchoolHearingEntry[] entries)
        {
            // Unlike fillGUI, the existing rows are kept and the new ones are appended.
            // ContentChanged is raised once after the loop, even when the array is empty.
            foreach (PreSchoolHearingEntry entry in entries)
                FillHearingEntry(AddHearingEntry(), entry);
            OnEntriesChanged();
        }

        private void FillHearingEntry(ctrlPreSchoolHearingEntry he, PreSchoolHearingEntry entry)
        {
            he.textBoxClassName.Text = entry.ClassName;
            he.simpleDateTimePickerHearingEntryDate.Value = entry.HearingEntryDate;
            SetChecked(he.checkBoxRightEar, entry.HearingEntryRight);
            SetChecked(he.checkBoxLeftEar, entry.HearingEntryLeft);
            // NoComments is assigned directly rather than through SetChecked, so it always
            // overwrites the box.
            he.checkBoxCommentsNo.Checked = entry.NoComments;
            // The frequency values are copied as text, unchanged and unchecked.
            he.textBox250.Text = entry.Hearing250;
            he.textBox500.Text = entry.Hearing500;
            he.textBox1000.Text = entry.Hearing1000;
            he.textBox2000.Text = entry.Hearing2000;
            he.textBox4000.Text = entry.Hearing4000;
            he.textBox6000.Text = entry.Hearing6000;
            he.textBox8000.Text = entry.Hearing8000;
            SetChecked(he.checkBoxHearingReferral, entry.HearingEntryReferral);
        }

        private static void SetChecked(System.Windows.Forms.CheckBox checkBox, NullableBoolean value)
        {
            // A null value leaves the box as it is instead of unticking it. For example, a box
            // ticked before fillGUI stays ticked when its stored value is null.
            if (!value.IsNull)
                checkBox.Checked = (bool)value;
        }

        private static string Initials(int personId)
        {
            // The id is looked up as a string, so 42 becomes "42". The explicit cast throws
            // InvalidCastException if the record found is not a DentistObject.
            PrireRel.General.DentistObject person = (PrireRel.General.DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(personId.ToString());
            if (person != null)
                return person.Initials;
            log.Warn("No person found for id " + personId);
            return "?";
        }

        /// <summary>
        /// A sight entry needs a date; its eye values are free text.
        /// </summary>
        private bool IsValid(ctrlPreSchoolSightEntry se)
        {
            // Only the date picker is checked. The class name and eye values can be anything,
            // including empty.
            return se.simpleDateTimePickerSightEntryDate.IsValid;
        }

        #region Entry rows

        private ctrlPreSchoolSightEntry AddSightEntry()
        {
            ctrlPreSchoolSightEntry se = new ctrlPreSchoolSightEntry();
            // Row edits go to the same handler as the rest of the form.
            se.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            // The row last entered is the one the delete button removes.
            se.Enter += delegate
            {
                this.ActiveSightEntryControl = se;
                this.buttonDeleteSightEntry.Enabled = true;
            };
            this.controlHolderSightEntries.AddControl(se);
            return se;
        }

        private ctrlPreSchoolHearingEntry AddHearingEntry()
        {
            ctrlPreSchoolHearingEntry he = new ctrlPreSchoolHearingEntry();
            he.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            // Works like the sight rows: the hearing row entered last is the one its delete button
            // removes.
            he.Enter += delegate
            {
                this.ActiveHearingEntryControl = he;
                this.buttonDeleteHearingEntry.Enabled = true;
            };
            this.controlHolderHearingEntries.AddControl(he);
            return he;
        }

        private void buttonCreateSightEntry_Click(object sender, EventArgs e)
        {
            ctrlPreSchoolSightEntry se = AddSightEntry();
            // A new row starts dated today with focus on its class name, and the form is told once
            // that the rows changed.
            se.simpleDateTimePickerSightEntryDate.Value = DateTime.Today;
            se.textBoxClassName.Focus();
            OnEntriesChanged();
        }

        private void buttonDeleteSightEntry_Click(object sender, EventArgs e)
        {
            // If no row has been entered since the last load or delete, the click does nothing.
            if (this.ActiveSightEntryControl == null)
                return;
            // The row is taken out of the holder before it is disposed. Clearing the reference
            // then makes a second click a no-op until another row is entered.
            this.controlHolderSightEntries.RemoveControl(this.ActiveSightEntryControl);
            this.ActiveSightEntryControl.Dispose();
            this.ActiveSightEntryControl = null;
            this.buttonDeleteSightEntry.Enabled = false;
            OnEntriesChanged();
        }

        private void buttonCreateHearingEntry_Click(object sender, EventArgs e)
        {
            ctrlPreSchoolHearingEntry he = AddHearingEntry();
            he.simpleDateTimePickerHearingEntryDate.Value = DateTime.Today;
            he.textBoxClassName.Focus();
            OnEntriesChanged();
        }

        private void buttonDeleteHearingEntry_Click(object sender, EventArgs e)
        {
            if (this.ActiveHearingEntryControl == null)
                return;
            this.controlHolderHearingEntries.RemoveControl(this.ActiveHearingEntryControl);
            this.ActiveHearingEntryControl.Dispose();
            this.ActiveHearingEntryControl = null;
            this.buttonDeleteHearingEntry.Enabled = false;
            OnEntriesChanged();
        }

        private void OnEntriesChanged()
        {
            // The event is raised only when it has a subscriber, and it always passes
            // EventArgs.Empty.
            if (this.ContentChanged != null)
                this.ContentChanged(this, EventArgs.Empty);
        }

        #endregion

        #region Check box rules

        /// <summary>
        /// The anamnesis comment box is open while any of the sight anamnesis boxes is ticked, as
        /// for hearing; closing it clears it.
        /// </summary>
        private void checkBoxSightOther_CheckedChanged(object sender, EventArgs e)
        {
            // All three sight anamnesis handlers defer to UpdateSightAnamnesisComments, so the
            // rule is kept in one place.
            UpdateSightAnamnesisComments();
        }

        private void checkBoxUsesGlasses_CheckedChanged(object sender, EventArgs e)
        {
            UpdateSightAnamnesisComments();
        }

        private void checkBoxSquinting_CheckedChanged(object sender, EventArgs e)
        {
            UpdateSightAnamnesisComments();
        }

        private void UpdateSightAnamnesisComments()
        {
            // For example, unticking Uses glasses while the other three are empty disables and
            // clears the text. If Squinting when tired is still ticked, the box stays open and
            // keeps its text.
            if (!checkBoxSquintingConstantly.Checked && !checkBoxSquintingWhenTired.Checked && !checkBoxUsesGlasses.Checked && !checkBoxSightOther.Checked)
            {
                textBoxSightAnamnesisComments.Enabled = false;
                textBoxSightAnamnesisComments.Text = null;
            }
            else
            {
                textBoxSightAnamnesisComments.Enabled = true;
            }
        }

        private void checkBoxSightProblems_CheckedChanged(object sender, EventArgs e)
        {
            // The same rule for the family sight boxes: the comment box is open while the mother,
            // father or siblings box is ticked, and it is disabled and emptied once all three are
            // unticked.
            if (!checkBoxSightProblemsMother.Checked && !checkBoxSightProblemsFather.Checked && !checkBoxSightProblemsSiblings.Checked)
            {
                textBoxSightProblemsComments.Enabled = false;
                textBoxSightProblemsComments.Text = null;
            }
            else
            {
                textBoxSightProblemsComments.Enabled = true;
            }
        }

        private void checkBoxHearingAnamnesis_CheckedChanged(object sender, EventArgs e)
        {
            // The hearing anamnesis comment box follows the same rule over its four boxes. Any
            // tick opens it, and unticking the last one clears the text.
            if (!checkBoxMiddleEarInflamation.Checked && !checkBoxEarDrain.Checked && !checkBoxHearingAid.Checked && !checkBoxHearingOther.Checked)
            {
                textBoxHearingAnamnesisComments.Enabled = false;
                textBoxHearingAnamnesisComments.Text = null;
            }
            else
            {
                textBoxHearingAnamnesisComments.Enabled = true;
            }
        }

        /// <summary>
        /// A colour vision result is either normal or uncertain: ticking one clears the other.
        /// </summary>
        private void checkBoxCV1ExaminationResult_CheckedChanged(object sender, EventArgs e)
        {
            // The sender is checked so that unticking the other box, which raises this handler
            // again with an unticked sender, changes nothing more. Both results may therefore end
            // up unticked.
            if (sender == checkBoxCV1ExaminationResultNormal && checkBoxCV1ExaminationResultNormal.Checked)
                checkBoxCV1ExaminationResultUncertain.Checked = false;
            if (sender == checkBoxCV1ExaminationResultUncertain && checkBoxCV1ExaminationResultUncertain.Checked)
                checkBoxCV1ExaminationResultNormal.Checked = false;
        }

        private void checkBoxCV2ExaminationResult_CheckedChanged(object sender, EventArgs e)
        {
            // The same exclusive pair rule for the second colour vision test, kept separate from
            // the first test's boxes.
            if (sender == checkBoxCV2ExaminationResultNormal && checkBoxCV2ExaminationResultNormal.Checked)
                checkBoxCV2ExaminationResultUncertain.Checked = false;
            if (sender == checkBoxCV2ExaminationResultUncertain && checkBoxCV2ExaminationResultUncertain.Checked)
                checkBoxCV2ExaminationResultNormal.Checked = false;
        }

        #endregion
    }
}
