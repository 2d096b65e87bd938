/*
 * Validates and coordinates the answers on a questionnaire user control made of checkboxes and
 * comment boxes. IsValid walks ten question groups in a fixed order, stops at the first group with
 * nothing answered and, when asked, pins a message to that group's marker label through the error
 * provider. The CheckedChanged handlers keep answers consistent before validation sees them:
 * Yes/No/NA triples behave like radio buttons, a "no comments"-style box clears and locks its
 * group, and choosing anything but Yes locks the follow-up inputs. FillSaveInfo shows who
 * documented the record and when, and any content change re-enables the save button.
 */
using System;
using System.ComponentModel;
using System.Resources;
using System.Data.SqlClient;
using System.Windows.Forms;
using PrireRel.ObdeRa;
using PrireRel.ObdeRa.MedCom;
using SolteqCare.Api.Client;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Returns true only when every group has at least one answer. It exits at the first
        /// failing group, so at most one error marker is ever shown. The order of the checks is the
        /// order in which the user is pointed at gaps. With showErrors false it still gives the
        /// verdict, for example to decide whether saving may go ahead, without setting any marker.
        /// </summary>
        internal bool IsValid(bool showErrors)
        {
            // Clearing first removes markers left by an earlier call, so only the current first
            // gap is marked. This also runs when showErrors is false, so a silent check still
            // wipes markers already on screen.
            pregnancyErrorProvider.Clear();

            // At least one of the three presence boxes must be ticked. Any combination of them
            // passes, because nothing here makes them exclusive.
            if (!checkBoxPersonalRelationPregnancyMotherPresent.Checked && !checkBoxPersonalRelationPregnancyFatherPresent.Checked && !checkBoxPersonalRelationPregnancyOthersPresent.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
                }
                return false;
            }


            // Yes, No and NA are kept mutually exclusive by HandleForceSingleChoice. However, all
            // three can be unticked, because unticking raises no clearing, so "none ticked" has to
            // be rejected here.
            if (!checkBoxPersonalRelationPregnancyPrePregYes.Checked && !checkBoxPersonalRelationPregnancyPrePregNo.Checked && !checkBoxPersonalRelationPregnancyPrePregNA.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPrePregLabel, "Mangler at udfylde");
                }
                return false;
            }
            // The follow-up is required only after Yes. Either a ticked sub-option or any
            // non-empty comment text satisfies it. For example, Yes with no boxes ticked but the
            // comment "x" passes, while Yes alone fails and marks validatingPrePreg2Label.
            if (checkBoxPersonalRelationPregnancyPrePregYes.Checked && !checkBoxPersonalRelationPragnancyPrePregNoCom.Checked && !checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked && !checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked && !checkBoxPersonalRelationPregnancyPrePregOther.Checked && textBoxPersonalRelationPregnancyPrePregComments.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPrePreg2Label, "Mangler at udfylde");
                }
                return false;
            }

            // This is the same rule as the pre-pregnancy triple, applied to the PreBir Yes/No/NA
            // boxes.
            if (!CheckBoxPersonalRelationPregnancyPreBirYes.Checked && !CheckBoxPersonalRelationPregnancyPreBirNo.Checked && !CheckBoxPersonalRelationPregnancyPreBirNA.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregPreBirthLabel, "Mangler at udfylde");
                }
                return false;
            }
            // This follow-up works like the pre-pregnancy one. After Yes, one of the four PreBir
            // sub-boxes or some comment text is needed. After No or NA it is skipped, and
            // CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged has already cleared those
            // inputs anyway.
            if (CheckBoxPersonalRelationPregnancyPreBirYes.Checked && !CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked && !checkBoxPersonalRelationPregnancyPreBirComplications.Checked && !checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked && !checkBoxPersonalRelationPregnancyPreBirOther.Checked && textBoxPersonalRelationPregnancyPreBirComments.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregPreBirth2Label, "Mangler at udfylde");
                }
                return false;
            }
            // The contacts group passes if any of its six boxes is ticked or the "others" text box
            // holds text. Text alone, with the Others box unticked, is enough.
            if (!checkBoxPersonalRelationPregnancyContactsMidwife.Checked && !checkBoxPersonalRelationPregnancyContactDoctor.Checked && !checkBoxPersonalRelationPregnancyContactSpecialist.Checked && !CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked && !checkBoxPersonalRelationPregnancyContactsClass.Checked && !checkBoxPersonalRelationPregnancyContactsOthers.Checked && textBoxPersonalRelationPregnancyContactsOthers.Text.Length == 0)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregContactsLabel, "Mangler at udfylde");
                }
                return false;
            }

            // Six inputs count here, including the Referred box and the comment text. Ticking the
            // NoComments box alone satisfies the group, even though its handler clears the other
            // five.
            if (!checkBoxPersonalRelationPregnancyCurPregNoComments.Checked && !CheckBoxPersonalRelationPregnancyCurPregComplication.Checked && !CheckBoxPersonalRelationPregnancyCurPregExperience.Checked && !checkBoxPersonalRelationPregnancyCurPregOther.Checked && textBoxPersonalRelationPregnancyCurPregComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyCurPregReferred.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregCurPregLabel, "Mangler at udfylde");
                }
                return false;
            }
            // Eight inputs count for this group. Like the other "no comments" groups, a lone tick
            // on checkBoxPersonalRelationPregnancyMotherNoComments is a valid answer.
            if (!checkBoxPersonalRelationPregnancyMotherNoComments.Checked && !checkBoxPersonalRelationPregnancyMotherSad.Checked && !checkBoxPersonalRelationPregnancyMotherlAnxious.Checked && !checkBoxPersonalRelationPregnancyMotherSleep.Checked && !checkBoxPersonalRelationPregnancyMotherFear.Checked && !checkBoxPersonalRelationPregnancyMotherOther.Checked && TextBoxPersonalRelationPregnancyMotherComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyMotherRefeered.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregMotherLabel, "Mangler at udfylde");
                }
                return false;
            }

            // checkBoxPersonalRelationPregnancyExpectations plays the "no comments" role here: its
            // handler clears and disables the other seven inputs of this group. Ticking it alone
            // passes.
            if (!checkBoxPersonalRelationPregnancyExpectations.Checked && !checkBoxPersonalRelationExpectationsParentRole.Checked && !checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked && !checkBoxPersonalRelationPregnancyExpectationsForChild.Checked && !checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked && !checkBoxPersonalRelationExpectationsOther.Checked && textBoxPersonalRelationPregnancyExpectationsComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyExperienceRefeered.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregExpecLabel, "Mangler at udfylde");
                }
                return false;
            }

            // This is the largest group, with eight inputs: the NoComments box, five topic boxes,
            // Refeered and the comment text. Any one of them answers the group. The BirthPlace
            // pair handled in HandleForceSingleChoice has no rule in this method.
            if (!checkBoxPersonalRelationPregnancyfamilyNoComments.Checked && !checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked && !checkBoxPersonalRelationPregnancyFamilyChildCare.Checked && !checkBoxPersonalRelationPregnancyFamilyOther.Checked && textBoxPersonalRelationPregnancyFamilyComments.Text.Length == 0 && !checkBoxPersonalRelationPregnancyFamilyRefeered.Checked && !checkBoxPersonalRelationPregnancyFamilyNetwork.Checked && !checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked)
            {
                if (showErrors)
                {
                    pregnancyErrorProvider.SetError(validatingPregFamilyLabel, "Mangler at udfylde");
                }
                return false;
            }


            // This line is reached only when all ten groups have an answer.
            return true;
        }

        /// <summary>
        /// Empties the ten marker labels that IsValid passes to the error provider. The labels stay
        /// in place as anchors for the error icon but show no text of their own. The set of labels
        /// matches the set used in IsValid.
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
        /// A Validating handler that only displays the current first gap. It ignores the result and
        /// never sets e.Cancel, so focus is never held on the control because of a missing answer.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            IsValid(true);
        }
        
        /// <summary>
        /// Implements the "no comments" choice for the pre-pregnancy follow-up. Ticking it clears
        /// and disables the other answers, so the two kinds of answer cannot be saved together.
        /// </summary>
        private void checkBoxpersoanlRelationPragnancyPrePregNoCom_CheckedChanged(object sender, System.EventArgs e)
        {
            // Each box is unticked before it is disabled, because a disabled but still ticked box
            // would be stored and counted by IsValid as an answer the user can no longer change.
            if (checkBoxPersonalRelationPragnancyPrePregNoCom.Checked)
            {
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = false;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = false;
                checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
                checkBoxPersonalRelationPregnancyPrePregOther.Enabled = false;
                textBoxPersonalRelationPregnancyPrePregComments.Text = null;
                textBoxPersonalRelationPregnancyPrePregComments.Enabled = false;
            }
            else
            {
                // Unticking only re-enables the inputs. It restores nothing that was cleared, so
                // earlier ticks and comment text are lost once "no comments" has been chosen.
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = true;
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = true;
                checkBoxPersonalRelationPregnancyPrePregOther.Enabled = true;
                textBoxPersonalRelationPregnancyPrePregComments.Enabled = true;
            }
        }
        /// <summary>
        /// This is the same lock-and-clear pattern for the PreBir follow-up, covering three
        /// sub-boxes and the comment box. The follow-up as a whole is also switched by
        /// CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged.
        /// </summary>
        private void CheckBoxPersonalRelationPregnancyPreBirNoComments_CheckedChanged(object sender, System.EventArgs e)
        {
            if (CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked)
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
        /// This is the lock-and-clear pattern for the current-pregnancy group. Unlike the two
        /// follow-ups above, it also clears and locks the Referred box.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyCurPregNoComments_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBoxPersonalRelationPregnancyCurPregNoComments.Checked)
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
        /// This is the lock-and-clear pattern for the mother group, covering seven inputs. Ticking
        /// the NoComments box leaves it as the group's only answer, which IsValid accepts.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyMotherNoComments_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBoxPersonalRelationPregnancyMotherNoComments.Checked)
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
        /// checkBoxPersonalRelationPregnancyExpectations acts as this group's "no comments" box.
        /// When ticked, it clears and disables the six other expectation inputs and the Refeered
        /// box.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyExpectations_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBoxPersonalRelationPregnancyExpectations.Checked)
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
        /// This is the lock-and-clear pattern for the family group, covering all seven of its other
        /// inputs, including Network and SpecialCircumstances.
        /// </summary>
        private void checkBoxPersonalRelationPregnancyfamilyNoComments_CheckedChanged(object sender, System.EventArgs e)
        {
            if (checkBoxPersonalRelationPregnancyfamilyNoComments.Checked)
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
        /// One shared handler gives radio-button behaviour to three sets of checkboxes: the PrePreg
        /// triple, the PreBir triple and the BirthPlace pair. It acts only when the sender has just
        /// become ticked. When the siblings are unticked, that may raise this handler again for
        /// them, but they are now unticked, so nothing cascades.
        /// </summary>
        private void HandleForceSingleChoice(object sender, EventArgs e)
        {
            // Each test pairs an identity check on the sender with its Checked state. When a box
            // is unticked, no branch matches, so a set can end up with nothing ticked.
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
            // The BirthPlace pair casts the sender instead of reading the named field; both read
            // the same box once the Equals test holds. Only two boxes take part, so ticking one
            // clears just the other.
            if (sender.Equals(checkBoxPersonalRelationPregnancyBirthPlaceClinic) && (sender as PrireRel.ObdeRa.Controls.CheckBox).Checked)
            {
                checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked = false;
            }
            if (sender.Equals(checkBoxPersonalRelationPregnancyBirthPlaceHome) && (sender as PrireRel.ObdeRa.Controls.CheckBox).Checked)
            {
                checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked = false;
            }
        }
        /// <summary>
        /// Runs when one of the PreBir Yes/No/NA boxes changes and switches the follow-up inputs on
        /// or off. Unticking does nothing, so after Yes is unticked its follow-up stays enabled
        /// until No or NA is ticked.
        /// </summary>
        private void CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkbox = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (checkbox.Checked)
            {

                // The boxes are matched by their Name property rather than by reference. Any
                // ticked sender other than Yes, meaning No or NA, takes the else branch.
                if (checkbox.Name == CheckBoxPersonalRelationPregnancyPreBirYes.Name)
                {
                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirOther.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = true;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = true;
                    textBoxPersonalRelationPregnancyPreBirComments.Enabled = true;
                }
                else
                {
                    // Disabling and clearing together keeps IsValid consistent. After No or NA, no
                    // stale follow-up answer remains, and IsValid's PreBir follow-up rule is
                    // skipped. The comment is cleared with "" here, whereas the "no comments"
                    // handlers assign null.
                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirOther.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Enabled = false;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Enabled = false;
                    textBoxPersonalRelationPregnancyPreBirComments.Enabled = false;
                    CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirOther.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirComplications.Checked = false;
                    checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = false;
                    textBoxPersonalRelationPregnancyPreBirComments.Text = "";
                }
            }
        }
        /// <summary>
        /// This is the same Yes-enables, No/NA-disables switch for the pre-pregnancy follow-up,
        /// including its "no comments" box checkBoxPersonalRelationPragnancyPrePregNoCom.
        /// </summary>
        private void CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkbox = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (checkbox.Checked)
            {

                // Ticking Yes re-enables every follow-up input, among them
                // checkBoxPersonalRelationPragnancyPrePregNoCom, whose own handler then governs
                // the other four.
                if (checkbox.Name == checkBoxPersonalRelationPregnancyPrePregYes.Name)
                {
                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = true;
                    checkBoxPersonalRelationPregnancyPrePregOther.Enabled = true;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = true;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Enabled = true;
                    textBoxPersonalRelationPregnancyPrePregComments.Enabled = true;
                }
                else
                {
                    // No or NA both disable the follow-up and wipe its ticks and text, so IsValid
                    // sees an empty follow-up. IsValid's PrePreg follow-up rule applies only after
                    // Yes.
                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Enabled = false;
                    checkBoxPersonalRelationPregnancyPrePregOther.Enabled = false;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Enabled = false;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Enabled = false;
                    textBoxPersonalRelationPregnancyPrePregComments.Enabled = false;
                    checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
                    checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
                    checkBoxPersonalRelationPragnancyPrePregNoCom.Checked = false;
                    textBoxPersonalRelationPregnancyPrePregComments.Text = "";
                }
            }
        }

        /// <summary>
        /// Shows who saved the form and when.
        /// </summary>
        internal void FillSaveInfo(PrireRel.ObdeRa.Parent.BM.PregnancySchema.PregnancyJournalSchemaDataObject obj)
        {
            // The object stored under DocumentedBy is fetched from the person data manager and
            // cast to DentistObject for its initials.
            PrireRel.General.DentistObject createdBy = (PrireRel.General.DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            // A failed lookup shows "?" instead of leaving the label empty or failing on the null.
            labelCreator.Text = createdBy == null ? "?" : createdBy.Initials;
            // The documented date is shown as day, month and four-digit year, each zero-padded and
            // separated by hyphens. The time of day is dropped.
            labelPersonalRelationPregnancyCreationDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
        }

        /// <summary>
        /// Any content change reported by the watcher enables the save button. This handler never
        /// disables it again.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            buttonPersonalRelationPregnancySave.Enabled = true;
        }
    }
}
