/*
 * Validates and coordinates the check boxes of the introductory schooling form, which has a
 * tactile section, a language section and two motor function sections. IsValid walks the sections
 * in a fixed order and stops at the first gap it finds, setting a single error through the shared
 * error provider on a text-less label beside that gap. Tactile and language must always be filled,
 * while each motor function section is checked only once any of its boxes is ticked. The
 * CheckedChanged handlers keep the boxes consistent while the user edits: a no-fill choice such as
 * no comments clears and disables the section's findings and referral boxes, individual and group
 * exclude each other and gate the group count text box, and the two tactile grade boxes exclude
 * each other. IsReferred reports separately whether any section's referral box is ticked.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    public partial class IntroductorySchoolingControl : UserControl
    {
        /// <summary>
        /// Returns true only when every rule below holds. The first failing rule sets one error and
        /// returns false, so at most one error icon shows at a time and later sections are not
        /// examined until the earlier gap is filled. Every failure uses the same message text; only
        /// the label the error is anchored to differs.
        /// </summary>
        internal bool IsValid()
        {
            // Clearing first removes any error left from an earlier call, so a section that is now
            // filled shows no stale icon and a true result leaves the provider empty.
            introductorySchoolingErrorProvider.Clear();

            // Check tactile
            if (!checkBoxTactileZeroGrade.Checked && !checkBoxTactileFirstGrade.Checked)
            {
                // Tactile always needs a class level, zero grade or first grade. Those two boxes
                // are kept mutually exclusive by
                // checkBoxIntroductorySchoolingTactileSensingGrade_CheckedChanged.
                introductorySchoolingErrorProvider.SetError(labelValidatingTactileClassLevel, "Mangler at udfylde");
                return false;
            }
            // An Individual tick alone satisfies the group rule, and the count box is then never
            // read.
            if (!checkBoxTactileIndividual.Checked)
            {
                // Without Individual, Group must be ticked and its count must parse as an int. For
                // example, Group ticked with count "4" passes, while Group ticked with an empty or
                // "four" count fails, and neither box ticked fails.
                if (!checkBoxTactileGroup.Checked || (checkBoxTactileGroup.Checked && !isInteger(textBoxTactileGroupCount.Text)))
                {
                    introductorySchoolingErrorProvider.SetError(labelValidatingTactileIndividualGroup, "Mangler at udfylde");
                    return false;
                }
            }
            // At least one tactile sensing outcome must be ticked. No comments and Not completed
            // count as answers here, so a section marked as not filled still passes this rule.
            if (!checkBoxIntroductorySchoolingTactileSensingNoComments.Checked &&
                !checkBoxIntroductorySchoolingTactileSensingNotCompleted.Checked &&
                !checkBoxIntroductorySchoolingTactileSensing1PointContact.Checked &&
                !checkBoxIntroductorySchoolingTactileSensing2PointContact.Checked &&
                !checkBoxIntroductorySchoolingTactileSensingShapeContact.Checked)
            {
                introductorySchoolingErrorProvider.SetError(labelValidatingTactile, "Mangler at udfylde");
                return false;
            }

            // Check language
            if (!checkBoxIntroductorySchoolingLanguageNoComments.Checked &&
                !checkBoxIntroductorySchoolingLanguageNotObserved.Checked &&
                !checkBoxIntroductorySchoolingLanguagePronunciation.Checked &&
                !checkBoxIntroductorySchoolingLanguageStammer.Checked &&
                !checkBoxIntroductorySchoolingLanguageVocabulary.Checked &&
                !checkBoxIntroductorySchoolingLanguageAsksQuestions.Checked)
            {
                // Language has no class level or group rule; it only requires that some outcome is
                // ticked, including No comments or Not observed.
                introductorySchoolingErrorProvider.SetError(labelValidatingLanguage, "Mangler at udfylde");
                return false;
            }

            // Check motor function 1
            if (checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Individual.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Group.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Walking.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Jumping.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Balance.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Running.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1CatchBall.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1HandChosen.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1HandGrip.Checked)
            {
                // Motor function 1 is optional as a whole: the enclosing test looks for any ticked
                // box in the section, and only then must its class level, group and skill rules
                // all hold. A section with nothing ticked is skipped and does not block a true
                // result.
                if (!checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked)
                {
                    // Without zero or first grade, the Other grade box must be ticked and its text
                    // must parse as an int. Other ticked with "2" passes, Other ticked with blank
                    // text fails, and no grade box ticked at all fails.
                    if (!checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked ||
                        (checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked &&
                        !isInteger(textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text)))
                    {
                        introductorySchoolingErrorProvider.SetError(validatingM1ClassLevelLabel, "Mangler at udfylde");
                        return false;
                    }
                }
                if (!checkBoxIntroductorySchoolingMotorFunction1Individual.Checked)
                {
                    // Same individual-or-counted-group rule as tactile, using this section's own
                    // Individual, Group and count boxes.
                    if (!checkBoxIntroductorySchoolingMotorFunction1Group.Checked ||
                        (checkBoxIntroductorySchoolingMotorFunction1Group.Checked &&
                        !isInteger(textBoxIntroductorySchoolingMotorFunction1GroupCount.Text)))
                    {
                        introductorySchoolingErrorProvider.SetError(labelValidatingM1IndividualGroup, "Mangler at udfylde");
                        return false;
                    }
                }
                // Needs one outcome or skill box. The class level and group boxes do not count
                // here, so a section with only First grade and Individual ticked passes the first
                // two rules and fails on this one.
                if (!checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1Walking.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1Jumping.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1Balance.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1Running.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1CatchBall.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1HandChosen.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1HandGrip.Checked)
                {
                    introductorySchoolingErrorProvider.SetError(validatingM1MotorskillsLabel, "Mangler at udfylde");
                    return false;
                }
            }

            // Check motor function 2
            if (checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Individual.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Group.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Walking.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Jumping.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Balance.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2Running.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2CatchBall.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2HandChosen.Checked ||
                checkBoxIntroductorySchoolingMotorFunction2HandGrip.Checked)
            {
                // Motor function 2 follows the same three rules as motor function 1, with its own
                // boxes and labels. Its skill list has no Not completed box, so only No comments
                // or a named skill satisfies the last rule.
                if (!checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked)
                {
                    if (!checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked ||
                        (checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked &&
                        !isInteger(textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text)))
                    {
                        introductorySchoolingErrorProvider.SetError(validatingM2ClassLevelLabel, "Mangler at udfylde");
                        return false;
                    }
                }
                if (!checkBoxIntroductorySchoolingMotorFunction2Individual.Checked)
                {
                    if (!checkBoxIntroductorySchoolingMotorFunction2Group.Checked ||
                        (checkBoxIntroductorySchoolingMotorFunction2Group.Checked &&
                        !isInteger(textBoxIntroductorySchoolingMotorFunction2GroupCount.Text)))
                    {
                        introductorySchoolingErrorProvider.SetError(validatingM2IndividualGroupLabel, "Mangler at udfylde");
                        return false;
                    }
                }
                if (!checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2Walking.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2Jumping.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2Balance.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2Running.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2CatchBall.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2HandChosen.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction2HandGrip.Checked)
                {
                    introductorySchoolingErrorProvider.SetError(validatingM2MotorskillsLabel, "Mangler at udfylde");
                    return false;
                }
            }

            // Reached only when tactile and language passed and each motor function section that
            // had any box ticked passed all three of its rules.
            return true;
        }

        /// <summary>
        /// Blanks the text of all ten labels that IsValid uses as error anchors, so they show no
        /// text of their own and serve only as places for the error provider's icon.
        /// </summary>
        private void setValidatingLabels()
        {
            labelValidatingM1IndividualGroup.Text = "";
            labelValidatingTactileIndividualGroup.Text = "";
            labelValidatingTactileClassLevel.Text = "";
            labelValidatingTactile.Text = "";
            labelValidatingLanguage.Text = "";
            validatingM1ClassLevelLabel.Text = "";
            validatingM1MotorskillsLabel.Text = "";
            validatingM2ClassLevelLabel.Text = "";
            validatingM2IndividualGroupLabel.Text = "";
            validatingM2MotorskillsLabel.Text = "";
        }

        /// <summary>
        /// Reruns the whole check to refresh the error icon when validation fires. The result is
        /// discarded and e.Cancel is left unchanged, so focus is never held on the control being
        /// left.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            IsValid();
        }

        /// <summary>
        /// int.Parse throws on null, empty or non-numeric text and on values outside the int range,
        /// for example "3000000000", and the catch turns each of these into false. With default
        /// parsing, surrounding whitespace and a leading sign are accepted, so " 7 ", "0" and "-3"
        /// all return true.
        /// </summary>
        private bool isInteger(string s)
        {
            try
            {
                int.Parse(s);
            }
            catch
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// True when the referral box of any of the four sections is ticked. It reads the boxes
        /// directly and does not depend on IsValid. The no-fill handlers untick a section's
        /// referral box when a no-fill choice is ticked.
        /// </summary>
        internal bool IsReferred()
        {
            if (checkBoxIntroductorySchoolingTactileSensingReferral.Checked || checkBoxIntroductorySchoolingLanguageReferral.Checked ||
                checkBoxIntroductorySchoolingMotorFunction1Referral.Checked || checkBoxIntroductorySchoolingMotorFunction2Referral.Checked)
            {
                return true;
            }
            return false;
        }

        #region NoFill toggle events
        /// <summary>
        /// Handles the tactile No comments and Not completed boxes, with sender telling which one
        /// fired. The cast throws if sender is not this project's CheckBox type. The two no-fill
        /// boxes exclude each other, and while one is ticked the findings and referral boxes are
        /// cleared and disabled.
        /// </summary>
        private void checkBoxIntroductorySchoolingTactileSensingNoFill_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                // The sender is skipped so the box just ticked is not unticked. If this handler is
                // also attached to the other no-fill box, unticking that box re-enters it in the
                // else branch, which leaves the findings disabled because the sender is still
                // ticked.
                if (chk != checkBoxIntroductorySchoolingTactileSensingNoComments)
                {
                    checkBoxIntroductorySchoolingTactileSensingNoComments.Checked = false;
                }
                if (chk != checkBoxIntroductorySchoolingTactileSensingNotCompleted)
                {
                    checkBoxIntroductorySchoolingTactileSensingNotCompleted.Checked = false;
                }
                // Findings are unticked before they are disabled, so no ticked value left in a
                // disabled box reaches IsValid or IsReferred.
                checkBoxIntroductorySchoolingTactileSensing1PointContact.Checked = false;
                checkBoxIntroductorySchoolingTactileSensing2PointContact.Checked = false;
                checkBoxIntroductorySchoolingTactileSensingShapeContact.Checked = false;
                checkBoxIntroductorySchoolingTactileSensingReferral.Checked = false;

                checkBoxIntroductorySchoolingTactileSensing1PointContact.Enabled = false;
                checkBoxIntroductorySchoolingTactileSensing2PointContact.Enabled = false;
                checkBoxIntroductorySchoolingTactileSensingShapeContact.Enabled = false;
                checkBoxIntroductorySchoolingTactileSensingReferral.Enabled = false;
            }
            else
            {
                // Findings come back only when both no-fill boxes are off; unticking one while the
                // other is still ticked keeps them disabled.
                if (!checkBoxIntroductorySchoolingTactileSensingNoComments.Checked &&
                    !checkBoxIntroductorySchoolingTactileSensingNotCompleted.Checked)
                {
                    checkBoxIntroductorySchoolingTactileSensing1PointContact.Enabled = true;
                    checkBoxIntroductorySchoolingTactileSensing2PointContact.Enabled = true;
                    checkBoxIntroductorySchoolingTactileSensingShapeContact.Enabled = true;
                }
            }
        }

        /// <summary>
        /// Same pattern for language, with No comments and Not observed as the mutually exclusive
        /// no-fill pair, four findings boxes and the referral box.
        /// </summary>
        private void checkBoxIntroductorySchoolingLanguageNoFill_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxIntroductorySchoolingLanguageNoComments)
                {
                    checkBoxIntroductorySchoolingLanguageNoComments.Checked = false;
                }
                if (chk != checkBoxIntroductorySchoolingLanguageNotObserved)
                {
                    checkBoxIntroductorySchoolingLanguageNotObserved.Checked = false;
                }
                checkBoxIntroductorySchoolingLanguagePronunciation.Checked = false;
                checkBoxIntroductorySchoolingLanguageStammer.Checked = false;
                checkBoxIntroductorySchoolingLanguageVocabulary.Checked = false;
                checkBoxIntroductorySchoolingLanguageAsksQuestions.Checked = false;
                checkBoxIntroductorySchoolingLanguageReferral.Checked = false;

                checkBoxIntroductorySchoolingLanguagePronunciation.Enabled = false;
                checkBoxIntroductorySchoolingLanguageStammer.Enabled = false;
                checkBoxIntroductorySchoolingLanguageVocabulary.Enabled = false;
                checkBoxIntroductorySchoolingLanguageAsksQuestions.Enabled = false;
                checkBoxIntroductorySchoolingLanguageReferral.Enabled = false;
            }
            else
            {
                if (!checkBoxIntroductorySchoolingLanguageNoComments.Checked &&
                    !checkBoxIntroductorySchoolingLanguageNotObserved.Checked)
                {
                    checkBoxIntroductorySchoolingLanguagePronunciation.Enabled = true;
                    checkBoxIntroductorySchoolingLanguageStammer.Enabled = true;
                    checkBoxIntroductorySchoolingLanguageVocabulary.Enabled = true;
                    checkBoxIntroductorySchoolingLanguageAsksQuestions.Enabled = true;
                }
            }
        }

        /// <summary>
        /// Same pattern for motor function 1. Its eleven skill boxes are toggled through
        /// setCheckBoxes1, and the referral box is handled on its own line.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction1NoFill_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxIntroductorySchoolingMotorFunction1NoComments)
                {
                    checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked = false;
                }
                if (chk != checkBoxIntroductorySchoolingMotorFunction1NotCompleted)
                {
                    checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked = false;
                }
                checkBoxIntroductorySchoolingMotorFunction1Walking.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1Jumping.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1Balance.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1Running.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1CatchBall.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1HandChosen.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1HandGrip.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction1Referral.Checked = false;

                setCheckBoxes1(false);
                checkBoxIntroductorySchoolingMotorFunction1Referral.Enabled = false;
            }
            else
            {
                if (!checkBoxIntroductorySchoolingMotorFunction1NoComments.Checked &&
                    !checkBoxIntroductorySchoolingMotorFunction1NotCompleted.Checked)
                {
                    setCheckBoxes1(true);
                }
            }
        }

        /// <summary>
        /// Sets Enabled on the eleven motor function 1 skill boxes only; the class level, group and
        /// referral boxes keep their own state.
        /// </summary>
        private void setCheckBoxes1(bool enabled)
        {
            checkBoxIntroductorySchoolingMotorFunction1Walking.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1Jumping.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1Balance.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1Running.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1RightLegStanding.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1LeftLegStanding.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1RightHandThrowing.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1LeftHandThrowing.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1CatchBall.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1HandChosen.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction1HandGrip.Enabled = enabled;
        }

        /// <summary>
        /// Motor function 2 has a single no-fill box, No comments, so there is no partner to
        /// untick, and the else branch tests only that box before re-enabling the skills.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction2NoFill_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxIntroductorySchoolingMotorFunction2NoComments)
                {
                    checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked = false;
                }
                checkBoxIntroductorySchoolingMotorFunction2Walking.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2Jumping.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2Balance.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2Running.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2CatchBall.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2HandChosen.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2HandGrip.Checked = false;
                checkBoxIntroductorySchoolingMotorFunction2Referral.Checked = false;

                setCheckBoxes2(false);
                checkBoxIntroductorySchoolingMotorFunction2Referral.Enabled = false;
            }
            else
            {
                if (!checkBoxIntroductorySchoolingMotorFunction2NoComments.Checked)
                {
                    setCheckBoxes2(true);
                }
            }
        }

        /// <summary>
        /// Motor function 2 counterpart of setCheckBoxes1, covering the same eleven skills and
        /// leaving all other boxes alone.
        /// </summary>
        private void setCheckBoxes2(bool enabled)
        {
            checkBoxIntroductorySchoolingMotorFunction2Walking.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2Jumping.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2Balance.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2Running.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2CatchBall.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2HandChosen.Enabled = enabled;
            checkBoxIntroductorySchoolingMotorFunction2HandGrip.Enabled = enabled;
        }
        #endregion
        #region Group toggle events
        /// <summary>
        /// Handles the motor function 1 Individual and Group boxes, which exclude each other, with
        /// the group count box enabled only while Group is ticked. Ticking Individual unticks Group
        /// and disables the count, ticking Group unticks Individual and enables it, and unticking
        /// either one disables the count and clears its text.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction1Group_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxIntroductorySchoolingMotorFunction1Individual)
                {
                    checkBoxIntroductorySchoolingMotorFunction1Individual.Checked = false;
                    // Unticking Individual on the line above can re-enter this handler for
                    // Individual, whose else branch disables and clears the count. Enabling the
                    // count only after that untick is what leaves it usable, so these two lines
                    // must stay in this order.
                    textBoxIntroductorySchoolingMotorFunction1GroupCount.Enabled = true;
                }
                if (chk != checkBoxIntroductorySchoolingMotorFunction1Group)
                {
                    checkBoxIntroductorySchoolingMotorFunction1Group.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction1GroupCount.Enabled = false;
                }
            }
            else
            {
                textBoxIntroductorySchoolingMotorFunction1GroupCount.Enabled = false;
                // Clearing the count means a later re-tick of Group starts with empty text, which
                // IsValid rejects until a number is entered.
                textBoxIntroductorySchoolingMotorFunction1GroupCount.Text = null;
            }
        }

        /// <summary>
        /// Motor function 2 copy of the group handler, with the same order of untick first and
        /// enable after, for the same re-entry reason.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction2Group_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxIntroductorySchoolingMotorFunction2Individual)
                {
                    checkBoxIntroductorySchoolingMotorFunction2Individual.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction2GroupCount.Enabled = true;
                }
                if (chk != checkBoxIntroductorySchoolingMotorFunction2Group)
                {
                    checkBoxIntroductorySchoolingMotorFunction2Group.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction2GroupCount.Enabled = false;
                }
            }
            else
            {
                textBoxIntroductorySchoolingMotorFunction2GroupCount.Enabled = false;
                textBoxIntroductorySchoolingMotorFunction2GroupCount.Text = null;
            }
        }
        #endregion
        #region Class level toggle events
        /// <summary>
        /// Keeps the tactile zero grade and first grade boxes mutually exclusive for whichever one
        /// is ticked. Unticking either changes nothing, so both can end up off, which IsValid then
        /// reports on the tactile class level label.
        /// </summary>
        private void checkBoxIntroductorySchoolingTactileSensingGrade_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox chk = (PrireRel.ObdeRa.Controls.CheckBox)sender;
            if (chk.Checked)
            {
                if (chk != checkBoxTactileZeroGrade)
                {
                    checkBoxTactileZeroGrade.Checked = false;
                }
                if (chk != checkBoxTactileFirstGrade)
                {
                    checkBoxTactileFirstGrade.Checked = false;
                }
            }
        }
        #endregion
    }
}
