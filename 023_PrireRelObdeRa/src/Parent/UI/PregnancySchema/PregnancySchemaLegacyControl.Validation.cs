/*
 * Checks a pregnancy questionnaire section on a WinForms user control for completeness and keeps
 * its check boxes consistent with each other. IsValid walks the sections in a fixed order and
 * stops at the first incomplete one, optionally marking that section's validating label through
 * pregnancyErrorProvider. The remaining handlers change other boxes when a box is ticked: some
 * uncheck and disable detail inputs, some make a group behave like radio buttons, and one enables
 * detail inputs only for a yes answer. All handlers share the skipCheckBoxHandlers flag, which
 * makes them return at once while another handler is changing boxes.
 */
using System;
using System.Security.Cryptography;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Parent.UI;
using PrireRel.ObdeRa;
using NullableTypes;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaLegacyControl : UserControl
    {
        /// <summary>
        /// Returns true only when every section has at least one answer. Returns false at the first
        /// failing section, so at most one error marker appears per call. With showErrors false it
        /// reports the result without marking anything. Example: if no presence box is checked, the
        /// presence label gets the marker and the later sections are never inspected, even if they
        /// are also empty.
        /// </summary>
        internal bool IsValid(bool showErrors)
        {
            // Runs whether or not showErrors is set, so a silent check still removes markers left
            // by an earlier visible check.
            pregnancyErrorProvider.Clear();

            // At least one of the three presence boxes must be ticked. Any combination passes,
            // because presence is not a single choice.
            if (!checkBoxPersonalRelationPregnancyMotherPresent.Checked && !checkBoxPersonalRelationPregnancyFatherPresent.Checked &&
               !checkBoxPersonalRelationPregnancyOthersPresent.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
                }
                return false;
            }

            // One of Yes, No or NA must be ticked. HandleForceSingleChoice keeps at most one
            // ticked, but unticking the only ticked box leaves none, which fails here.
            if (!checkBoxPersonalRelationPregnancyPrePregYes.Checked && !checkBoxPersonalRelationPregnancyPrePregNo.Checked &&
                !checkBoxPersonalRelationPregnancyPrePregNA.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPrePregLabel, "Mangler at udfylde");
                }
                return false;
            }

            // Only a Yes answer requires detail. With Yes ticked, the section passes if any of the
            // four detail boxes is ticked or the comment has text. Example: Yes ticked, no detail
            // boxes ticked and comment "abc" passes; the same with an empty comment fails.
            if (checkBoxPersonalRelationPregnancyPrePregYes.Checked &&
                !(checkBoxPersonalRelationPragnancyPrePregNoCom.Checked || checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked ||
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked || checkBoxPersonalRelationPregnancyPrePregOther.Checked) &&
                textBoxPersonalRelationPregnancyPrePregComments.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPrePreg2Label, "Mangler at udfylde");
                }
                return false;
            }

            // Same single-choice presence rule as the earlier Yes/No/NA group, applied to the
            // pre-birth group.
            if (!CheckBoxPersonalRelationPregnancyPreBirYes.Checked && !CheckBoxPersonalRelationPregnancyPreBirNo.Checked &&
               !CheckBoxPersonalRelationPregnancyPreBirNA.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregPreBirthLabel, "Mangler at udfylde");
                }
                return false;
            }

            // Mirrors the earlier Yes-detail rule. With Yes ticked, one of the four pre-birth
            // detail boxes or a non-empty comment is needed. With No or NA ticked, the details are
            // ignored.
            if (CheckBoxPersonalRelationPregnancyPreBirYes.Checked && !(CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked ||
                checkBoxPersonalRelationPregnancyPreBirComplications.Checked || checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked ||
                checkBoxPersonalRelationPregnancyPreBirOther.Checked) && textBoxPersonalRelationPregnancyPreBirComments.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregPreBirth2Label, "Mangler at udfylde");
                }
                return false;
            }
            // Contacts has no Yes/No gate. The section passes if any of the six boxes is ticked or
            // the "others" text box has text, even when the matching "others" box is left
            // unticked.
            if (!checkBoxPersonalRelationPregnancyContactsMidwife.Checked && !checkBoxPersonalRelationPregnancyContactDoctor.Checked &&
                !checkBoxPersonalRelationPregnancyContactSpecialist.Checked && !CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked &&
                !checkBoxPersonalRelationPregnancyContactsClass.Checked && !checkBoxPersonalRelationPregnancyContactsOthers.Checked &&
                textBoxPersonalRelationPregnancyContactsOthers.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregContactsLabel, "Mangler at udfylde");
                }
                return false;
            }

            // The section passes if any of its boxes is ticked, including the referred box, or if
            // the comment has text. The no-comments box on its own is enough.
            if (!checkBoxPersonalRelationPregnancyCurPregNoComments.Checked && !CheckBoxPersonalRelationPregnancyCurPregComplication.Checked &&
                !CheckBoxPersonalRelationPregnancyCurPregExperience.Checked && !checkBoxPersonalRelationPregnancyCurPregOther.Checked &&
                textBoxPersonalRelationPregnancyCurPregComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyCurPregReferred.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregCurPregLabel, "Mangler at udfylde");
                }
                return false;
            }

            // Same pattern for the mother section, with eight inputs counted. Any single one of
            // them satisfies the check.
            if (!checkBoxPersonalRelationPregnancyMotherNoComments.Checked && !checkBoxPersonalRelationPregnancyMotherSad.Checked &&
                !checkBoxPersonalRelationPregnancyMotherlAnxious.Checked && !checkBoxPersonalRelationPregnancyMotherSleep.Checked &&
                !checkBoxPersonalRelationPregnancyMotherFear.Checked && !checkBoxPersonalRelationPregnancyMotherOther.Checked &&
                TextBoxPersonalRelationPregnancyMotherComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyMotherRefeered.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregMotherLabel, "Mangler at udfylde");
                }
                return false;
            }

            // The expectations section counts six boxes, the comment and the referred box. The
            // first box is the one whose handler disables all the others.
            if (!checkBoxPersonalRelationPregnancyExpectations.Checked && !checkBoxPersonalRelationExpectationsParentRole.Checked &&
               !checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked && !checkBoxPersonalRelationPregnancyExpectationsForChild.Checked &&
               !checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked && !checkBoxPersonalRelationExpectationsOther.Checked &&
               textBoxPersonalRelationPregnancyExpectationsComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyExperienceRefeered.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregExpecLabel, "Mangler at udfylde");
                }
                return false;
            }

            // The family section has the most inputs. It counts seven boxes and the comment, and
            // the network and special-circumstances boxes count as answers too.
            if (!checkBoxPersonalRelationPregnancyfamilyNoComments.Checked && !checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked &&
                !checkBoxPersonalRelationPregnancyFamilyChildCare.Checked && !checkBoxPersonalRelationPregnancyFamilyOther.Checked &&
                textBoxPersonalRelationPregnancyFamilyComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyFamilyRefeered.Checked &&
                !checkBoxPersonalRelationPregnancyFamilyNetwork.Checked && !checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregFamilyLabel, "Mangler at udfylde");
                }
                return false;
            }

            // Reached only when all ten sections have passed.
            return true;
        }

        /// <summary>
        /// Blanks the text of the ten labels that IsValid attaches errors to, so they show only the
        /// error provider's icon and never any text of their own.
        /// </summary>
        private void setValidatingLabels()
        {
            validatingPresentLabel.Text = "";
            validatingPregContactsLabel.Text = "";
            validatingPregFamilyLabel.Text = "";
            validatingPregExpecLabel.Text = "";
            validatingPregMotherLabel.Text = "";
            validatingPregCurPregLabel.Text = "";
            validatingPregPreBirth2Label.Text = "";
            validatingPregPreBirthLabel.Text = "";
            validatingPrePreg2Label.Text = "";
            validatingPrePregLabel.Text = "";
        }

        /// <summary>
        /// Ignores the result of IsValid and leaves e.Cancel untouched, so focus can still move on.
        /// The only effect is refreshing the error marker.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            IsValid(true);
        }

        /// <summary>
        /// Ticking this box unchecks, clears and disables the three sibling boxes and the comment.
        /// Unticking it only re-enables them and does not bring back earlier values.
        /// </summary>
        private void checkBoxpersoanlRelationPragnancyPrePregNoCom_CheckedChanged(object sender, EventArgs e)
        {
            // Returns early when another handler is in the middle of changing boxes, so that
            // programmatic changes don't trigger this cascade.
            if (skipCheckBoxHandlers)
            {
                return;
            }

            if (checkBoxPersonalRelationPragnancyPrePregNoCom.Checked == true)
            {
                // These assignments do not set skipCheckBoxHandlers, so any CheckedChanged
                // handlers on the siblings run as normal.
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = false;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = false;
                checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregOther.Enabled = false;
                // The comment is cleared along with the boxes, so the pre-pregnancy detail rule in
                // IsValid sees only the no-comments box as the answer.
                textBoxPersonalRelationPregnancyPrePregComments.Text = null;
                textBoxPersonalRelationPregnancyPrePregComments.Enabled = false;
            }
            else
            {
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = true;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = true;
                checkBoxPersonalRelationPregnancyPrePregOther.Enabled = true;
                textBoxPersonalRelationPregnancyPrePregComments.Enabled = true;
            }
        }

        /// <summary>
        /// Same tick-to-disable pattern for the pre-birth detail group.
        /// CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged also enables and disables this
        /// group, so the most recent event decides the final state.
        /// </summary>
        private void CheckBoxPersonalRelationPregnancyPreBirNoComments_CheckedChanged(object sender, EventArgs e)
        {
            // Must return while the flag is set. Otherwise the pre-birth handler's unticking of
            // this box would reach the else branch and re-enable the details it has just disabled.
            if (skipCheckBoxHandlers)
            {
                return;
            }

            if (CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked == true)
            {
                checkBoxPersonalRelationPregnancyPreBirComplications.Checked = false;
                checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = false;
                checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = false;
                checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = false;
                checkBoxPersonalRelationPregnancyPreBirOther.Checked = false;
                checkBoxPersonalRelationPregnancyPreBirOther.Enabled = false;
                textBoxPersonalRelationPregnancyPreBirComments.Text = null;
                textBoxPersonalRelationPregnancyPreBirComments.Enabled = false;
            }
            else
            {
                checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = true;
                checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = true;
                checkBoxPersonalRelationPregnancyPreBirOther.Enabled = true;
                textBoxPersonalRelationPregnancyPreBirComments.Enabled = true;
            }
        }

        /// <summary>
        /// Ticking the current-pregnancy no-comments box also clears and disables the referred box,
        /// which leaves no-comments as the only answer IsValid can find in this section.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyCurPregNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers)
            {
                return;
            }

            // Unticking restores only Enabled on the five inputs. Their values stay cleared from
            // the earlier tick.
            if (checkBoxPersonalRelationPregnancyCurPregNoComments.Checked == true)
            {
                CheckBoxPersonalRelationPregnancyCurPregComplication.Checked = false;
                CheckBoxPersonalRelationPregnancyCurPregComplication.Enabled = false;
                CheckBoxPersonalRelationPregnancyCurPregExperience.Checked = false;
                CheckBoxPersonalRelationPregnancyCurPregExperience.Enabled = false;
                checkBoxPersonalRelationPregnancyCurPregOther.Checked = false;
                checkBoxPersonalRelationPregnancyCurPregOther.Enabled = false;
                textBoxPersonalRelationPregnancyCurPregComments.Text = null;
                textBoxPersonalRelationPregnancyCurPregComments.Enabled = false;
                checkBoxPersonalRelationPregnancyCurPregReferred.Checked = false;
                checkBoxPersonalRelationPregnancyCurPregReferred.Enabled = false;
            }
            else
            {
                CheckBoxPersonalRelationPregnancyCurPregComplication.Enabled = true;
                CheckBoxPersonalRelationPregnancyCurPregExperience.Enabled = true;
                checkBoxPersonalRelationPregnancyCurPregOther.Enabled = true;
                textBoxPersonalRelationPregnancyCurPregComments.Enabled = true;
                checkBoxPersonalRelationPregnancyCurPregReferred.Enabled = true;
            }
        }

        /// <summary>
        /// Same pattern for the mother section: five symptom boxes, the comment and the referred
        /// box are cleared and locked together.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyMotherNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers)
            {
                return;
            }


            // The Checked state read here is already the new value, because CheckedChanged fires
            // after the change.
            if (checkBoxPersonalRelationPregnancyMotherNoComments.Checked == true)
            {
                checkBoxPersonalRelationPregnancyMotherSad.Checked = false;
                checkBoxPersonalRelationPregnancyMotherSad.Enabled = false;
                checkBoxPersonalRelationPregnancyMotherlAnxious.Checked = false;
                checkBoxPersonalRelationPregnancyMotherlAnxious.Enabled = false;
                checkBoxPersonalRelationPregnancyMotherSleep.Checked = false;
                checkBoxPersonalRelationPregnancyMotherSleep.Enabled = false;
                checkBoxPersonalRelationPregnancyMotherFear.Checked = false;
                checkBoxPersonalRelationPregnancyMotherFear.Enabled = false;
                checkBoxPersonalRelationPregnancyMotherOther.Checked = false;
                checkBoxPersonalRelationPregnancyMotherOther.Enabled = false;
                TextBoxPersonalRelationPregnancyMotherComments.Text = null;
                TextBoxPersonalRelationPregnancyMotherComments.Enabled = false;
                checkBoxPersonalRelationPregnancyMotherRefeered.Checked = false;
                checkBoxPersonalRelationPregnancyMotherRefeered.Enabled = false;
            }
            else
            {
                checkBoxPersonalRelationPregnancyMotherSad.Enabled = true;
                checkBoxPersonalRelationPregnancyMotherlAnxious.Enabled = true;
                checkBoxPersonalRelationPregnancyMotherSleep.Enabled = true;
                checkBoxPersonalRelationPregnancyMotherFear.Enabled = true;
                checkBoxPersonalRelationPregnancyMotherOther.Enabled = true;
                TextBoxPersonalRelationPregnancyMotherComments.Enabled = true;
                checkBoxPersonalRelationPregnancyMotherRefeered.Enabled = true;
            }
        }

        /// <summary>
        /// Same pattern for expectations. Here the box that locks the group is
        /// checkBoxPersonalRelationPregnancyExpectations itself, not a separately named no-comments
        /// box.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyExpectations_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers)
            {
                return;
            }

            if (checkBoxPersonalRelationPregnancyExpectations.Checked == true)
            {
                checkBoxPersonalRelationExpectationsParentRole.Checked = false;
                checkBoxPersonalRelationExpectationsParentRole.Enabled = false;
                checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked = false;
                checkBoxPersonalRelationPregnancyExpectationsChildhood.Enabled = false;
                checkBoxPersonalRelationPregnancyExpectationsForChild.Checked = false;
                checkBoxPersonalRelationPregnancyExpectationsForChild.Enabled = false;
                checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked = false;
                checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Enabled = false;
                checkBoxPersonalRelationExpectationsOther.Checked = false;
                checkBoxPersonalRelationExpectationsOther.Enabled = false;
                textBoxPersonalRelationPregnancyExpectationsComments.Text = null;
                textBoxPersonalRelationPregnancyExpectationsComments.Enabled = false;
                checkBoxPersonalRelationPregnancyExperienceRefeered.Checked = false;
                checkBoxPersonalRelationPregnancyExperienceRefeered.Enabled = false;
            }
            else
            {
                checkBoxPersonalRelationExpectationsParentRole.Enabled = true;
                checkBoxPersonalRelationPregnancyExpectationsChildhood.Enabled = true;
                checkBoxPersonalRelationPregnancyExpectationsForChild.Enabled = true;
                checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Enabled = true;
                checkBoxPersonalRelationExpectationsOther.Enabled = true;
                textBoxPersonalRelationPregnancyExpectationsComments.Enabled = true;
                checkBoxPersonalRelationPregnancyExperienceRefeered.Enabled = true;
            }
        }

        /// <summary>
        /// Same pattern for the family section, which locks the largest group: six boxes and the
        /// comment.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyfamilyNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers)
            {
                return;
            }

            if (checkBoxPersonalRelationPregnancyfamilyNoComments.Checked == true)
            {
                checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked = false;
                checkBoxPersonalRelationPregnancyFamilyLostRelative.Enabled = false;
                checkBoxPersonalRelationPregnancyFamilyChildCare.Checked = false;
                checkBoxPersonalRelationPregnancyFamilyChildCare.Enabled = false;
                checkBoxPersonalRelationPregnancyFamilyOther.Checked = false;
                checkBoxPersonalRelationPregnancyFamilyOther.Enabled = false;
                textBoxPersonalRelationPregnancyFamilyComments.Text = null;
                textBoxPersonalRelationPregnancyFamilyComments.Enabled = false;
                checkBoxPersonalRelationPregnancyFamilyRefeered.Checked = false;
                checkBoxPersonalRelationPregnancyFamilyRefeered.Enabled = false;
                checkBoxPersonalRelationPregnancyFamilyNetwork.Checked = false;
                checkBoxPersonalRelationPregnancyFamilyNetwork.Enabled = false;
                checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked = false;
                checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Enabled = false;
            }
            else
            {
                checkBoxPersonalRelationPregnancyFamilyLostRelative.Enabled = true;
                checkBoxPersonalRelationPregnancyFamilyChildCare.Enabled = true;
                checkBoxPersonalRelationPregnancyFamilyOther.Enabled = true;
                textBoxPersonalRelationPregnancyFamilyComments.Enabled = true;
                checkBoxPersonalRelationPregnancyFamilyRefeered.Enabled = true;
                checkBoxPersonalRelationPregnancyFamilyNetwork.Enabled = true;
                checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Enabled = true;
            }
        }

        /// <summary>
        /// Makes the Yes/No/NA groups and the clinic/home pair behave like radio buttons. Only a
        /// box that has just become ticked clears its partners. Example: with Yes ticked, ticking
        /// No sets Yes and NA to false. The resulting CheckedChanged events on those boxes reach
        /// this and the other handlers while the flag is set, so they return at once. Unticking any
        /// box matches no branch, so a group can end up with nothing ticked.
        /// </summary>
        private void HandleForceSingleChoice(object sender, EventArgs e)
        {
            // A change made below re-enters here through the partners' events. This check ends
            // that nested call before it can touch the boxes again.
            if (skipCheckBoxHandlers) return;

            // Prevent infinite recursion
            skipCheckBoxHandlers = true;
            // The finally block resets the flag even if an assignment throws. Otherwise every
            // handler sharing the flag would stay silenced from then on.
            try {
                // Each test compares the sender with one specific box, so a sender matches at most
                // one branch and the blocks never work against each other.
                if (sender.Equals(checkBoxPersonalRelationPregnancyPrePregYes) && checkBoxPersonalRelationPregnancyPrePregYes.Checked)
                {
                    checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
                }
                if (sender.Equals(checkBoxPersonalRelationPregnancyPrePregNo) && checkBoxPersonalRelationPregnancyPrePregNo.Checked)
                {
                    checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
                }
                if (sender.Equals(checkBoxPersonalRelationPregnancyPrePregNA) && checkBoxPersonalRelationPregnancyPrePregNA.Checked)
                {
                    checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
                }

                if (sender.Equals(CheckBoxPersonalRelationPregnancyPreBirYes) && CheckBoxPersonalRelationPregnancyPreBirYes.Checked)
                {
                    CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
                    CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
                }
                if (sender.Equals(CheckBoxPersonalRelationPregnancyPreBirNo) && CheckBoxPersonalRelationPregnancyPreBirNo.Checked)
                {
                    CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
                    CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
                }
                if (sender.Equals(CheckBoxPersonalRelationPregnancyPreBirNA) && CheckBoxPersonalRelationPregnancyPreBirNA.Checked)
                {
                    CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
                    CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
                }
                // The birth-place pair has no third option, and both boxes may be unticked
                // together. IsValid does not check this pair.
                if (sender.Equals(checkBoxPersonalRelationPregnancyBirthPlaceClinic) && (sender as PrireRel.ObdeRa.Controls.CheckBox).Checked)
                {
                    checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked = false;
                }
                if (sender.Equals(checkBoxPersonalRelationPregnancyBirthPlaceHome) && (sender as PrireRel.ObdeRa.Controls.CheckBox).Checked)
                {
                    checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked = false;
                }
            } finally {
                skipCheckBoxHandlers = false;
            }
        }


        /// <summary>
        /// Enables the pre-birth details only while Yes is the box that has just become ticked. Any
        /// other event, such as unticking Yes or ticking No or NA, disables and clears them. The
        /// flag silences the NoComments handler while this one unticks that box, because its else
        /// branch would otherwise re-enable the group.
        /// </summary>
        private void CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged(object sender, EventArgs e)
        {
            if (skipCheckBoxHandlers)
            {
                return;
            }

            skipCheckBoxHandlers = true;
            try {
                // This cast throws if the sender is not that CheckBox type, so the null test that
                // follows can only catch a null sender.
                PrireRel.ObdeRa.Controls.CheckBox checkedButton = (PrireRel.ObdeRa.Controls.CheckBox)sender;
                if (checkedButton != null && checkedButton.Checked && checkedButton == CheckBoxPersonalRelationPregnancyPreBirYes)
                {
                    // Unlike the NoComments handler, this branch also enables
                    // CheckBoxPersonalRelationPregnancyPreBirNoComments itself. The other detail
                    // boxes are enabled even if NoComments was left ticked earlier.
                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirOther.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = true;
                    textBoxPersonalRelationPregnancyPreBirComments.Enabled = true;
                }
                else
                {
                    // Disabling comes before clearing. Both steps run under the flag, so the order
                    // affects no handler here.
                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirOther.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = false;
                    textBoxPersonalRelationPregnancyPreBirComments.Enabled = false;

                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirOther.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = false;
                    // Sets the comment to an empty string, where the NoComments handlers assign
                    // null. Either way, the pre-birth detail rule in IsValid is no longer reached
                    // once Yes is unticked.
                    textBoxPersonalRelationPregnancyPreBirComments.Text = "";
                }
            } finally {
                skipCheckBoxHandlers = false;
            }
        }
    }
}
