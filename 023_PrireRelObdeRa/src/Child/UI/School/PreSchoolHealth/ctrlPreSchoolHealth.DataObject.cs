/*
 * Moves a pre-school health record between a data object and the check boxes, text boxes and date
 * picker of this user control. fillGUI copies the object onto the controls, and fillDataObj copies
 * the controls back onto the object. IsValid checks that the class-level, presence and two
 * happiness groups each have at least one box ticked. ConfigureSchemaSaveOption decides whether
 * the save button is enabled. The check-box handlers keep the presence choices and the
 * physical-activity section consistent while the user edits, and the Save and ContentChanged
 * events pass user actions on to the host.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Controls;
using NullableTypes;
using PreSchoolHealthSchema = PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolHealth
{
    public partial class ctrlPreSchoolHealth : UserControl
    {
        /// <summary>
        /// Raised from buttonSave_Click, so a host that wants to persist the record subscribes here
        /// and usually calls IsValid and fillDataObj in its handler.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised whenever guiWatcher1 reports an edit; a host can react by calling
        /// ConfigureSchemaSaveOption with hasContentChanged set to true.
        /// </summary>
        internal event EventHandler ContentChanged;

        #region sAPI
        /// <summary>
        /// Passes the click straight to Save subscribers; the sender they receive is the button,
        /// not this control.
        /// </summary>
        private void buttonSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        /// <summary>
        /// Forwards the watcher's notification unchanged, so subscribers see guiWatcher1 as the
        /// sender.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender,e);
        }

        /// <summary>
        /// Enables the save button only when the record's Documented date still allows journal
        /// edits and the form has unsaved changes. Every other case disables it.
        /// </summary>
        internal void ConfigureSchemaSaveOption(PreSchoolHealthSchema.PreSchoolHealthDataObject obj, bool hasContentChanged)
        {
            // With no record loaded, the button keeps whatever enabled state it already had.
            if (obj == null) return;
            // The edit window is judged from the record's Documented date alone. The visitation
            // date the user picks plays no part.
            bool validDate = PrireRel.ObdeRa.Framework.UIHelper.AllowJournalEdit(obj.Documented);

            // Example: an editable date with hasContentChanged false still disables the button, so
            // an unchanged form cannot be saved.
            if (validDate)
            {
                if (hasContentChanged)
                    buttonSave.Enabled = true;
                else
                    buttonSave.Enabled = false;
            }
            else
            {
                buttonSave.Enabled = false;
            }
        }

        /// <summary>
        /// Prepares the form for a new record by setting the visitation date to today. No other
        /// control is reset here.
        /// </summary>
        internal void initializeGUI(string classLevel)
        {
            simpleDateTimePickerPreSchoolHealthVisitationDate.Value = DateTime.Today;
        }

        /// <summary>
        /// Copies a stored record onto the controls. Nullable boolean fields are written only when
        /// they hold a value, so a null field leaves its check box in whatever state it had before
        /// the call. Comment fields are always overwritten.
        /// </summary>
        internal void fillGUI(PreSchoolHealthSchema.PreSchoolHealthDataObject obj)
        {
            // Looks up the person who created the record by the string form of SchemaCreatedBy and
            // casts the result to DentistObject. The label shows that person's initials.
            PrireRel.General.DentistObject doc = (PrireRel.General.DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.SchemaCreatedBy.ToString());

            if (doc != null)
            {
                this.labelPreSchoolHealthCreatedByValue.Text = doc.Initials;
            }
            else
            {
                // A failed lookup is logged, and "?" is shown so the label is never left with
                // stale text.
                log.Warn("No dentist found for id " + obj.SchemaCreatedBy);
                this.labelPreSchoolHealthCreatedByValue.Text = "?";
            }
            // The created date is shown as two-digit day, two-digit month and four-digit year,
            // separated by dashes.
            this.labelPreSchoolHealthCreatedDateDate.Text = obj.Documented.ToString("dd-MM-yyyy");

            // The visitation date is copied unconditionally, unlike the check boxes below.
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Value = obj.PreSchoolHealthVisitationDate;

            // Each IsNull guard keeps an unanswered question from being shown as unticked. Setting
            // Checked can raise the CheckedChanged handlers further down if they are wired to
            // these boxes.
            if (!obj.MotherPresent.IsNull)
                this.checkBoxMotherPresent.Checked = (bool) obj.MotherPresent;

            if (!obj.FatherPresent.IsNull)
                this.checkBoxFatherPresent.Checked = (bool)obj.FatherPresent;

            if (!obj.OthersPresent.IsNull)
                this.checkBoxOthersPresent.Checked = (bool)obj.OthersPresent;

            if (!obj.ChildAlone.IsNull)
                this.checkBoxChildAlone.Checked = (bool)obj.ChildAlone;

            if (obj.ZeroGrade != null)
                this.checkBoxZeroGrade.Checked = (bool)obj.ZeroGrade;

            if (obj.FirstGrade != null)
                this.checkBoxFirstGrade.Checked = (bool)obj.FirstGrade;

            if (!obj.ChildMostlyFeelVeryHappy.IsNull)
                this.checkBoxChildMostlyFeelVeryHappy.Checked = (bool) obj.ChildMostlyFeelVeryHappy;

            if (!obj.ChildMostlyFeelHappy.IsNull)
                this.checkBoxChildMostlyFeelHappy.Checked = (bool) obj.ChildMostlyFeelHappy;

            if (!obj.ChildMostlyFeelNeutral.IsNull)
                this.checkBoxChildMostlyFeelNeutral.Checked = (bool) obj.ChildMostlyFeelNeutral;

            if (!obj.ChildMostlyFeelUnhappy.IsNull)
                this.checkBoxChildMostlyFeelUnhappy.Checked = (bool) obj.ChildMostlyFeelUnhappy;

            if (!obj.ChildInSchoolMostlyFeelVeryHappy.IsNull)
                this.checkBoxChildInSchoolMostlyFeelVeryHappy.Checked = (bool) obj.ChildInSchoolMostlyFeelVeryHappy;

            if (!obj.ChildInSchoolMostlyFeelHappy.IsNull)
                this.checkBoxChildInSchoolMostlyFeelHappy.Checked = (bool) obj.ChildInSchoolMostlyFeelHappy;

            if (!obj.ChildInSchoolMostlyFeelNeutral.IsNull)
                this.checkBoxChildInSchoolMostlyFeelNeutral.Checked = (bool) obj.ChildInSchoolMostlyFeelNeutral;

            if (!obj.ChildInSchoolMostlyFeelUnhappy.IsNull)
                this.checkBoxChildInSchoolMostlyFeelUnhappy.Checked = (bool) obj.ChildInSchoolMostlyFeelUnhappy;

            if (!obj.PhysicalActivityNoComments.IsNull)
                this.checkBoxPhysicalActivityNoComments.Checked = (bool)obj.PhysicalActivityNoComments;

            if (!obj.PhysicalActivityLessThanAnHour.IsNull)
                this.checkBoxPhysicalActivityLessThanAnHour.Checked = (bool) obj.PhysicalActivityLessThanAnHour;

            // Text boxes take the stored comment directly, with no null check.
            this.textBoxPhysicalActivityComments.Text = obj.PhysicalActivityComments;

            if (!obj.PhysicalActivityReferral.IsNull)
                this.checkBoxPhysicalActivityReferral.Checked = (bool) obj.PhysicalActivityReferral;

            if (!obj.MealNoComments.IsNull)
                this.checkBoxMealNoComments.Checked = (bool)obj.MealNoComments;

            if (!obj.MealBreakfast.IsNull)
                this.checkBoxMealBreakfast.Checked = (bool) obj.MealBreakfast;

            if (!obj.MealLunch.IsNull)
                this.checkBoxMealLunch.Checked = (bool) obj.MealLunch;

            if (!obj.MealInBetweenMeal.IsNull)
                this.checkBoxMealInBetweenMeal.Checked = (bool) obj.MealInBetweenMeal;

            if (!obj.MealSweets.IsNull)
                this.checkBoxMealSweets.Checked = (bool) obj.MealSweets;

            if (!obj.MealSoftDrinks.IsNull)
                this.checkBoxMealSoftDrinks.Checked = (bool) obj.MealSoftDrinks;

            if (!obj.MealFruitVegetables.IsNull)
                this.checkBoxMealFruitVegetables.Checked = (bool) obj.MealFruitVegetables;

            if (!obj.MealMilk.IsNull)
                this.checkBoxMealMilk.Checked = (bool) obj.MealMilk;

            if (!obj.MealEatAtSchool.IsNull)
                this.checkBoxMealEatAtSchool.Checked = (bool) obj.MealEatAtSchool;

            if (!obj.MealOther.IsNull)
                this.checkBoxMealOther.Checked = (bool) obj.MealOther;

            this.textBoxMealComments.Text = obj.MealComments;

            if (!obj.MealReferral.IsNull)
                this.checkBoxMealReferral.Checked = (bool) obj.MealReferral;

            if (!obj.ParentChildRelationNoComments.IsNull)
                this.checkBoxParentChildRelationNoComments.Checked = (bool)obj.ParentChildRelationNoComments;

            if (!obj.ParentChildRelationContact.IsNull)
                this.checkBoxParentChildRelationContact.Checked = (bool)obj.ParentChildRelationContact;

            if (!obj.ParentChildRelationPhysicalCare.IsNull)
                this.checkBoxParentChildRelationPhysicalCare.Checked = (bool)obj.ParentChildRelationPhysicalCare;

            if (!obj.ParentChildRelationMentalCare.IsNull)
                this.checkBoxParentChildRelationMentalCare.Checked = (bool)obj.ParentChildRelationMentalCare;

            if (!obj.ParentChildRelationOther.IsNull)
                this.checkBoxParentChildRelationOther.Checked = (bool)obj.ParentChildRelationOther;

            this.textBoxParentChildRelationComments.Text = obj.ParentChildRelationComments;

            if (!obj.ParentChildRelationReferral.IsNull)
                this.checkBoxParentChildRelationReferral.Checked = (bool)obj.ParentChildRelationReferral;

            if (!obj.ChildObservationNoComments.IsNull)
                this.checkBoxChildObservationNoComments.Checked = (bool)obj.ChildObservationNoComments;

            if (!obj.ChildObservationSad.IsNull)
                this.checkBoxChildObservationSad.Checked = (bool)obj.ChildObservationSad;

            if (!obj.ChildObservationDisruptive.IsNull)
                this.checkBoxChildObservationDisruptive.Checked = (bool)obj.ChildObservationDisruptive;

            if (!obj.ChildObservationLackingEyeContact.IsNull)
                this.checkBoxChildObservationLackingEyeContact.Checked = (bool)obj.ChildObservationLackingEyeContact;

            if (!obj.ChildObservationSeekingContact.IsNull)
                this.checkBoxChildObservationSeekingContact.Checked = (bool)obj.ChildObservationSeekingContact;

            if (!obj.ChildObservationIntroverted.IsNull)
                this.checkBoxChildObservationIntroverted.Checked = (bool)obj.ChildObservationIntroverted;

            if (!obj.ChildObservationHygiene.IsNull)
                this.checkBoxChildObservationHygiene.Checked = (bool)obj.ChildObservationHygiene;

            if (!obj.ChildObservationOther.IsNull)
                this.checkBoxChildObservationOther.Checked = (bool)obj.ChildObservationOther;

            this.textBoxChildObservationComments.Text = obj.ChildObservationComments;

            if (!obj.ChildObservationReferral.IsNull)
                this.checkBoxChildObservationReferral.Checked = (bool)obj.ChildObservationReferral;

        }

        /// <summary>
        /// Writes the controls back into the given object and returns that same instance. A check
        /// box left in the Indeterminate state leaves its field untouched, so a value that was null
        /// on load stays null unless the user answers it.
        /// </summary>
        internal PreSchoolHealthSchema.PreSchoolHealthDataObject fillDataObj(PreSchoolHealthSchema.PreSchoolHealthDataObject obj)
        {
            // The visitation date is always taken from the picker, so a new record keeps today's
            // date from initializeGUI unless the user changes it.
            obj.PreSchoolHealthVisitationDate = this.simpleDateTimePickerPreSchoolHealthVisitationDate.Value;

            // Example: an indeterminate MotherPresent box skips this assignment, while a checked
            // or unchecked box stores true or false.
            if (this.checkBoxMotherPresent.CheckState != CheckState.Indeterminate)
                obj.MotherPresent = this.checkBoxMotherPresent.Checked;

            if (this.checkBoxFatherPresent.CheckState != CheckState.Indeterminate)
                obj.FatherPresent = this.checkBoxFatherPresent.Checked;

            if (this.checkBoxOthersPresent.CheckState != CheckState.Indeterminate)
                obj.OthersPresent = this.checkBoxOthersPresent.Checked;

            if (this.checkBoxChildAlone.CheckState != CheckState.Indeterminate)
                obj.ChildAlone = this.checkBoxChildAlone.Checked;

            if (this.checkBoxZeroGrade.CheckState != CheckState.Indeterminate)
                obj.ZeroGrade = this.checkBoxZeroGrade.Checked;

            if (this.checkBoxFirstGrade.CheckState != CheckState.Indeterminate)
                obj.FirstGrade = this.checkBoxFirstGrade.Checked;

            if (this.checkBoxChildMostlyFeelVeryHappy.CheckState != CheckState.Indeterminate)
                obj.ChildMostlyFeelVeryHappy = this.checkBoxChildMostlyFeelVeryHappy.Checked;

            if (this.checkBoxChildMostlyFeelHappy.CheckState != CheckState.Indeterminate)
                obj.ChildMostlyFeelHappy = this.checkBoxChildMostlyFeelHappy.Checked;

            if (this.checkBoxChildMostlyFeelNeutral.CheckState != CheckState.Indeterminate)
                obj.ChildMostlyFeelNeutral = this.checkBoxChildMostlyFeelNeutral.Checked;

            if (this.checkBoxChildMostlyFeelUnhappy.CheckState != CheckState.Indeterminate)
                obj.ChildMostlyFeelUnhappy = this.checkBoxChildMostlyFeelUnhappy.Checked;

            if (this.checkBoxChildInSchoolMostlyFeelVeryHappy.CheckState != CheckState.Indeterminate)
                obj.ChildInSchoolMostlyFeelVeryHappy = this.checkBoxChildInSchoolMostlyFeelVeryHappy.Checked;

            if (this.checkBoxChildInSchoolMostlyFeelHappy.CheckState != CheckState.Indeterminate)
                obj.ChildInSchoolMostlyFeelHappy = this.checkBoxChildInSchoolMostlyFeelHappy.Checked;

            if (this.checkBoxChildInSchoolMostlyFeelNeutral.CheckState != CheckState.Indeterminate)
                obj.ChildInSchoolMostlyFeelNeutral = this.checkBoxChildInSchoolMostlyFeelNeutral.Checked;

            if (this.checkBoxChildInSchoolMostlyFeelUnhappy.CheckState != CheckState.Indeterminate)
                obj.ChildInSchoolMostlyFeelUnhappy = this.checkBoxChildInSchoolMostlyFeelUnhappy.Checked;

            if (this.checkBoxPhysicalActivityNoComments.CheckState != CheckState.Indeterminate)
                obj.PhysicalActivityNoComments = this.checkBoxPhysicalActivityNoComments.Checked;

            if (this.checkBoxPhysicalActivityLessThanAnHour.CheckState != CheckState.Indeterminate)
                obj.PhysicalActivityLessThanAnHour = this.checkBoxPhysicalActivityLessThanAnHour.Checked;

            // Comment text is copied even when empty, so a cleared box stores an empty string
            // rather than keeping the old comment.
            obj.PhysicalActivityComments = this.textBoxPhysicalActivityComments.Text;

            if (this.checkBoxPhysicalActivityReferral.CheckState != CheckState.Indeterminate)
                obj.PhysicalActivityReferral = this.checkBoxPhysicalActivityReferral.Checked;
            
            if (this.checkBoxMealNoComments.CheckState != CheckState.Indeterminate)
                obj.MealNoComments = this.checkBoxMealNoComments.Checked;

            if (this.checkBoxMealBreakfast.CheckState != CheckState.Indeterminate)
                obj.MealBreakfast = this.checkBoxMealBreakfast.Checked;

            if (this.checkBoxMealLunch.CheckState != CheckState.Indeterminate)
                obj.MealLunch = this.checkBoxMealLunch.Checked;

            if (this.checkBoxMealInBetweenMeal.CheckState != CheckState.Indeterminate)
                obj.MealInBetweenMeal = this.checkBoxMealInBetweenMeal.Checked;

            if (this.checkBoxMealSweets.CheckState != CheckState.Indeterminate)
                obj.MealSweets = this.checkBoxMealSweets.Checked;

            if (this.checkBoxMealSoftDrinks.CheckState != CheckState.Indeterminate)
                obj.MealSoftDrinks = this.checkBoxMealSoftDrinks.Checked;

            if (this.checkBoxMealFruitVegetables.CheckState != CheckState.Indeterminate)
                obj.MealFruitVegetables = this.checkBoxMealFruitVegetables.Checked;

            if (this.checkBoxMealMilk.CheckState != CheckState.Indeterminate)
                obj.MealMilk = this.checkBoxMealMilk.Checked;

            if (this.checkBoxMealEatAtSchool.CheckState != CheckState.Indeterminate)
                obj.MealEatAtSchool = this.checkBoxMealEatAtSchool.Checked;

            if (this.checkBoxMealOther.CheckState != CheckState.Indeterminate)
                obj.MealOther = this.checkBoxMealOther.Checked;

            obj.MealComments = this.textBoxMealComments.Text;

            if (this.checkBoxMealReferral.CheckState != CheckState.Indeterminate)
                obj.MealReferral = this.checkBoxMealReferral.Checked;

            if (this.checkBoxParentChildRelationNoComments.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationNoComments = this.checkBoxParentChildRelationNoComments.Checked;

            if (this.checkBoxParentChildRelationContact.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationContact = this.checkBoxParentChildRelationContact.Checked;

            if (this.checkBoxParentChildRelationPhysicalCare.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationPhysicalCare = this.checkBoxParentChildRelationPhysicalCare.Checked;

            if (this.checkBoxParentChildRelationMentalCare.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationMentalCare = this.checkBoxParentChildRelationMentalCare.Checked;

            if (this.checkBoxParentChildRelationOther.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationOther = this.checkBoxParentChildRelationOther.Checked;

            obj.ParentChildRelationComments = this.textBoxParentChildRelationComments.Text;

            if (this.checkBoxParentChildRelationReferral.CheckState != CheckState.Indeterminate)
                obj.ParentChildRelationReferral = this.checkBoxParentChildRelationReferral.Checked;

            if (this.checkBoxChildObservationNoComments.CheckState != CheckState.Indeterminate)
                obj.ChildObservationNoComments = this.checkBoxChildObservationNoComments.Checked;

            if (this.checkBoxChildObservationSad.CheckState != CheckState.Indeterminate)
                obj.ChildObservationSad = this.checkBoxChildObservationSad.Checked;

            if (this.checkBoxChildObservationDisruptive.CheckState != CheckState.Indeterminate)
                obj.ChildObservationDisruptive = this.checkBoxChildObservationDisruptive.Checked;

            if (this.checkBoxChildObservationLackingEyeContact.CheckState != CheckState.Indeterminate)
                obj.ChildObservationLackingEyeContact = this.checkBoxChildObservationLackingEyeContact.Checked;

            if (this.checkBoxChildObservationSeekingContact.CheckState != CheckState.Indeterminate)
                obj.ChildObservationSeekingContact = this.checkBoxChildObservationSeekingContact.Checked;

            if (this.checkBoxChildObservationIntroverted.CheckState != CheckState.Indeterminate)
                obj.ChildObservationIntroverted = this.checkBoxChildObservationIntroverted.Checked;

            if (this.checkBoxChildObservationHygiene.CheckState != CheckState.Indeterminate)
                obj.ChildObservationHygiene = this.checkBoxChildObservationHygiene.Checked;

            if (this.checkBoxChildObservationOther.CheckState != CheckState.Indeterminate)
                obj.ChildObservationOther = this.checkBoxChildObservationOther.Checked;

            obj.ChildObservationComments = this.textBoxChildObservationComments.Text;

            if (this.checkBoxChildObservationReferral.CheckState != CheckState.Indeterminate)
                obj.ChildObservationReferral = this.checkBoxChildObservationReferral.Checked;

            // The same instance is returned, so callers may ignore the return value or chain on
            // it.
            return obj;
        }

        /// <summary>
        /// Checks four required groups in a fixed order and stops at the first one with no box
        /// ticked. It marks that group's label through the error provider and returns false. It
        /// returns true only when every group has at least one ticked box.
        /// </summary>
        internal bool IsValid()
        {
            // Clearing first removes a marker left by an earlier failed check, so only the current
            // first failure is shown.
            preschoolHealthErrorProvider.Clear();
            
            // Class level needs the zero-grade or first-grade box ticked. Example: both unticked
            // marks labelValidatingClassLevel, and the later groups are not checked at all.
            if(!(checkBoxZeroGrade.Checked || checkBoxFirstGrade.Checked))
            {
                preschoolHealthErrorProvider.SetError(labelValidatingClassLevel, "Mangler at udfylde");
                return false;
            }

            // Presence needs at least one of mother, father, others or child alone. The handlers
            // below make child alone exclusive with the other three.
            if (!(checkBoxMotherPresent.Checked || checkBoxFatherPresent.Checked || checkBoxOthersPresent.Checked || checkBoxChildAlone.Checked))
            {
                preschoolHealthErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
                return false;
            }

            // General happiness needs at least one of its four boxes. Ticking several still
            // passes, because only "none ticked" is rejected.
            if (!(checkBoxChildMostlyFeelVeryHappy.Checked || checkBoxChildMostlyFeelHappy.Checked || checkBoxChildMostlyFeelNeutral.Checked || checkBoxChildMostlyFeelUnhappy.Checked))
            {
                preschoolHealthErrorProvider.SetError(validatingChildHappyLabel, "Mangler at udfylde");
                return false;
            }

            // School happiness follows the same rule as general happiness, using its own error
            // label.
            if (!(checkBoxChildInSchoolMostlyFeelVeryHappy.Checked || checkBoxChildInSchoolMostlyFeelHappy.Checked || checkBoxChildInSchoolMostlyFeelNeutral.Checked || checkBoxChildInSchoolMostlyFeelUnhappy.Checked))
            {
                preschoolHealthErrorProvider.SetError(validatingChildHappyInSchoolLabel, "Mangler at udfylde");
                return false;
            }
            // Reached only when all four groups have a ticked box, and in that case the error
            // provider stays clear.
            return true;
        }

        /// <summary>
        /// Blanks the text of the four labels that IsValid uses to show its errors, so only the
        /// provider's icon appears beside them.
        /// </summary>
        private void setValidatingLabels()
        {
            this.validatingChildHappyInSchoolLabel.Text = "";
            this.validatingChildHappyLabel.Text = "";
            this.labelValidatingClassLevel.Text = "";
            this.validatingPresentLabel.Text = "";
        }

        /// <summary>
        /// Re-runs IsValid when the attached control validates. The result is discarded and
        /// e.Cancel is never set, so focus is not held and the only effect is the error marker.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            // Because IsValid stops at the first failing group, only one group is marked at a
            // time.
            IsValid();
        }

        /// <summary>
        /// Reports whether any of the four section referral boxes is ticked: meal, child
        /// observation, parent-child relation or physical activity.
        /// </summary>
        internal bool IsReferred()
        {
            // The non-short-circuit | reads all four boxes, but on bools the result is the same as
            // with ||.
            if(this.checkBoxMealReferral.Checked |
               this.checkBoxChildObservationReferral.Checked |
               this.checkBoxParentChildRelationReferral.Checked |
               this.checkBoxPhysicalActivityReferral.Checked)
            {
                return true;
            }
            return false;
        }
        #endregion

        #region uAPI
        #endregion

        #region Event handlers

        /// <summary>
        /// Makes child alone exclusive: ticking it clears mother, father and others present.
        /// Unticking it changes nothing else.
        /// </summary>
        private void checkBoxChildAlone_CheckedChanged(object sender, EventArgs e)
        {
            // The sender is cast to the project's CheckBox type, so this handler may only be
            // attached to controls of that type.
            if(((PrireRel.ObdeRa.Controls.CheckBox) sender).Checked)
            {
                this.checkBoxMotherPresent.Checked = false;
                this.checkBoxFatherPresent.Checked = false;
                this.checkBoxOthersPresent.Checked = false;
            }
        }

        /// <summary>
        /// Shared handler for the mother, father and others boxes. Ticking any of them clears child
        /// alone, which in turn leaves the ticked box alone because that handler acts only when
        /// child alone becomes checked.
        /// </summary>
        private void checkBoxPresent_CheckedChanged(object sender, EventArgs e)
        {
            if(((PrireRel.ObdeRa.Controls.CheckBox)sender).Checked)
            {
                this.checkBoxChildAlone.Checked = false;
            }
        }

        /// <summary>
        /// Ticking the physical-activity no-comments box clears and locks the other inputs in that
        /// section, and unticking it unlocks them.
        /// </summary>
        private void checkBoxPhysicalActivityNoComments_CheckedChanged(object sender, EventArgs e)
        {
            // The values are cleared before the controls are disabled, so a stale referral cannot
            // stay set and later make IsReferred return true.
            if (((PrireRel.ObdeRa.Controls.CheckBox) sender).Checked)
            {
                checkBoxPhysicalActivityLessThanAnHour.Checked = false;
                // Assigning null to a WinForms text box leaves it empty, so fillDataObj then
                // stores an empty comment.
                textBoxPhysicalActivityComments.Text = null;
                checkBoxPhysicalActivityReferral.Checked = false;

                // The controls are disabled so the section cannot hold both "no comments" and a
                // finding.
                checkBoxPhysicalActivityLessThanAnHour.Enabled = false;
                textBoxPhysicalActivityComments.Enabled = false;
                checkBoxPhysicalActivityReferral.Enabled = false;

            }
            else
            {
                // Unticking only re-enables the inputs; the values cleared earlier are not
                // restored.
                checkBoxPhysicalActivityLessThanAnHour.Enabled = true;
                textBoxPhysicalActivityComments.Enabled = true;
                checkBoxPhysicalActivityReferral.Enabled = true;
            }
        }

        #endregion
    }
}
