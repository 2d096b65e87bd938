/*
 * Event handlers for the pre-school questionnaire control make its checkboxes act as exclusive
 * choices and switch dependent inputs on and off. Each Yes/No or Yes/Partly/No group shares one
 * handler, which reads the sender's Name to uncheck the other members. The presence boxes and the
 * child-alone box clear each other. Two no-comments boxes clear and lock their whole category
 * group and its comment text box, and unlock it when unchecked. Apart from those two, the handlers
 * react only to a box becoming checked, so unchecking a box never selects another and a group may
 * end with nothing selected.
 */
#region

using System;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using static PrireRel.ObdeRa.Framework.Statics;

#endregion

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolQuestion
{
    public partial class PreSchoolQuestionControl : UserControl
    {
        #region Fields

        /// <summary>
        /// Logger named after the declaring type, resolved once through reflection in the static
        /// initializer.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #endregion Fields

        #region Methods

        private void setValidatingLabels()
        {
            // Resets all four validation message labels to empty text; no input control is
            // touched.
            validatingPresentLabel.Text = "";
            validatingPartnerBeforeLabel.Text = "";
            validatingPartnerAfterLabel.Text = "";
            labelValidateClass.Text = "";
        }

        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            // Reruns the whole-form check, but the result is discarded and e.Cancel is never set,
            // so this validation never keeps focus from leaving the control.
            IsValid();
        }

        internal bool IsReferred()
        {
            // Reports the referral checkbox; the controller's Save uses it to decide whether to
            // launch a standard activity after a successful save.
            return checkBoxReferral.Checked ? true : false;
        }

        private void toggleSurveyControl(bool enableControls)
        {
            // Chained assignment gives all seventeen survey category checkboxes and the survey
            // comment box the same Enabled value; their checked state and text are left as they
            // are.
            checkBoxSurveyControlFamily.Enabled =
                checkBoxSurveyControlHearing.Enabled =
                    checkBoxSurveyControlMedicine.Enabled =
                        checkBoxSurveyControlVaccination.Enabled =
                            checkBoxSurveyControlRecreationScheme.Enabled =
                                checkBoxSurveyControlIncontinence.Enabled =
                                    checkBoxSurveyControlContactProfessionalGroup.Enabled =
                                        checkBoxSurveyControlChildDevelopmentObservation.Enabled =
                                            checkBoxSurveyControlGrowth.Enabled =
                                                checkBoxSurveyControlAdmissions.Enabled =
                                                    checkBoxSurveyControlChildHandicaps.Enabled =
                                                        checkBoxSurveyControlSight.Enabled =
                                                            checkBoxSurveyControlFamilyDiseases.Enabled =
                                                                checkBoxSurveyControlSmokingInHome.Enabled =
                                                                    checkBoxSurveyControlOther.Enabled =
                                                                        checkBoxSurveyControlAllergies.Enabled =
                                                                            checkBoxSurveyControlFamilyAllergies.Enabled =
                                                                                textBoxSurveyControlComments.Enabled =
                                                                                    enableControls;
        }

        private void checkBoxChildAlone_CheckedChanged(object sender, EventArgs e)
        {
            // Checking child-alone unchecks the three presence boxes. A box raises CheckedChanged
            // only if its value actually changes, and the presence handler ignores unchecked
            // boxes, so the change does not bounce back to child-alone.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                checkBoxMotherPresent.Checked = false;
                checkBoxFatherPresent.Checked = false;
                checkBoxOthersPresent.Checked = false;
            }
        }

        private void checkBoxPresent_CheckedChanged(object sender, EventArgs e)
        {
            // Checking any presence box clears child-alone; unchecking every presence box does not
            // re-check it, so the form can end with neither chosen.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                checkBoxChildAlone.Checked = false;
            }
        }

        private void checkBoxPartnerContactPrior_CheckedChanged(object sender, EventArgs e)
        {
            // One handler serves the Yes and No boxes of the prior-contact question, and the
            // string literals must match the controls' Name values. Checking No skips the second
            // block, unchecks Yes, and clears and disables the who box. Checking Yes skips the
            // first block, unchecks No and enables the who box. Unchecking either box does
            // nothing, so the who box keeps its last state.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxYesPartnerContactPrior")
                {
                    checkBoxYesPartnerContactPrior.Checked = false;
                    // Clearing the text means a name typed under Yes is lost as soon as No is
                    // picked, even if Yes is chosen again.
                    textBoxWhoPartnerContactPrior.Text = null;
                    textBoxWhoPartnerContactPrior.Enabled = false;
                }
                if (cb.Name != "checkBoxNoPartnerContactPrior")
                {
                    checkBoxNoPartnerContactPrior.Checked = false;
                    textBoxWhoPartnerContactPrior.Enabled = true;
                }
            }
        }

        private void checkBoxPartnerContactAfter_CheckedChanged(object sender, EventArgs e)
        {
            // Same Yes/No pairing as the prior-contact handler, applied to the after-contact boxes
            // and their who text box.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxYesPartnerContactAfter")
                {
                    checkBoxYesPartnerContactAfter.Checked = false;
                    textBoxWhoPartnerContactAfter.Text = null;
                    textBoxWhoPartnerContactAfter.Enabled = false;
                }
                if (cb.Name != "checkBoxNoPartnerContactAfter")
                {
                    checkBoxNoPartnerContactAfter.Checked = false;
                    textBoxWhoPartnerContactAfter.Enabled = true;
                }
            }
        }

        private void checkBoxPartnerInformationNoComments_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox cb = (CheckBox)sender;
            // The five categories are unchecked and the comments cleared before they are disabled,
            // so no earlier answer stays behind a disabled control.
            if (cb.Checked)
            {
                checkBoxPartnerInformationInteraction.Checked = false;
                checkBoxPartnerInformationSchoolReadiness.Checked = false;
                checkBoxPartnerInformationMotorFunction.Checked = false;
                checkBoxPartnerInformationLanguage.Checked = false;
                checkBoxPartnerInformationOther.Checked = false;

                textBoxPartnerInformationComments.Text = null;
                textBoxPartnerInformationComments.Enabled = false;

                checkBoxPartnerInformationInteraction.Enabled = false;
                checkBoxPartnerInformationSchoolReadiness.Enabled = false;
                checkBoxPartnerInformationMotorFunction.Enabled = false;
                checkBoxPartnerInformationLanguage.Enabled = false;
                checkBoxPartnerInformationOther.Enabled = false;
            }
            else
            {
                // Unchecking re-enables the inputs but cannot restore the values cleared when the
                // box was checked.
                checkBoxPartnerInformationInteraction.Enabled = true;
                checkBoxPartnerInformationSchoolReadiness.Enabled = true;
                checkBoxPartnerInformationMotorFunction.Enabled = true;
                checkBoxPartnerInformationLanguage.Enabled = true;
                checkBoxPartnerInformationOther.Enabled = true;
                textBoxPartnerInformationComments.Enabled = true;
            }
        }

        private void checkBoxSurveyControlNoComments_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                // The survey group follows the same order: clear all seventeen category boxes and
                // the comment text first, then disable them through toggleSurveyControl.
                checkBoxSurveyControlFamily.Checked =
                    checkBoxSurveyControlHearing.Checked =
                        checkBoxSurveyControlMedicine.Checked =
                            checkBoxSurveyControlVaccination.Checked =
                                checkBoxSurveyControlRecreationScheme.Checked =
                                    checkBoxSurveyControlIncontinence.Checked =
                                        checkBoxSurveyControlContactProfessionalGroup.Checked =
                                            checkBoxSurveyControlChildDevelopmentObservation.Checked =
                                                checkBoxSurveyControlGrowth.Checked =
                                                    checkBoxSurveyControlAdmissions.Checked =
                                                        checkBoxSurveyControlChildHandicaps.Checked =
                                                            checkBoxSurveyControlSight.Checked =
                                                                checkBoxSurveyControlFamilyDiseases.Checked =
                                                                    checkBoxSurveyControlSmokingInHome.Checked =
                                                                        checkBoxSurveyControlOther.Checked =
                                                                            checkBoxSurveyControlAllergies.Checked =
                                                                                checkBoxSurveyControlFamilyAllergies.Checked =
                                                                                    false;

                textBoxSurveyControlComments.Text = null;
                toggleSurveyControl(false);
            }
            else
            {
                toggleSurveyControl(true);
            }
        }

        private void checkBoxLoner_CheckedChanged(object sender, EventArgs e)
        {
            // Three-way Yes/Partly/No group: the checked sender keeps its tick and the other two
            // are unchecked by comparing Name strings. For example, checking checkBoxLonerPartly
            // runs the first and third blocks, unchecking True and False. Unchecking the ticked
            // box leaves none selected.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxLonerTrue")
                {
                    checkBoxLonerTrue.Checked = false;
                }
                if (cb.Name != "checkBoxLonerPartly")
                {
                    checkBoxLonerPartly.Checked = false;
                }
                if (cb.Name != "checkBoxLonerFalse")
                {
                    checkBoxLonerFalse.Checked = false;
                }
            }
        }

        private void checkBoxAtLeastOneFriend_CheckedChanged(object sender, EventArgs e)
        {
            // Same three-way exclusive pattern for the at-least-one-friend boxes.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxAtLeastOneFriendTrue")
                {
                    checkBoxAtLeastOneFriendTrue.Checked = false;
                }
                if (cb.Name != "checkBoxAtLeastOneFriendPartly")
                {
                    checkBoxAtLeastOneFriendPartly.Checked = false;
                }
                if (cb.Name != "checkBoxAtLeastOneFriendFalse")
                {
                    checkBoxAtLeastOneFriendFalse.Checked = false;
                }
            }
        }

        private void checkBoxPopular_CheckedChanged(object sender, EventArgs e)
        {
            // Same three-way exclusive pattern for the popular boxes.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxPopularTrue")
                {
                    checkBoxPopularTrue.Checked = false;
                }
                if (cb.Name != "checkBoxPopularPartly")
                {
                    checkBoxPopularPartly.Checked = false;
                }
                if (cb.Name != "checkBoxPopularFalse")
                {
                    checkBoxPopularFalse.Checked = false;
                }
            }
        }

        private void checkBoxBullied_CheckedChanged(object sender, EventArgs e)
        {
            // Same three-way exclusive pattern for the bullied boxes.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxBulliedTrue")
                {
                    checkBoxBulliedTrue.Checked = false;
                }
                if (cb.Name != "checkBoxBulliedPartly")
                {
                    checkBoxBulliedPartly.Checked = false;
                }
                if (cb.Name != "checkBoxBulliedFalse")
                {
                    checkBoxBulliedFalse.Checked = false;
                }
            }
        }

        private void checkBoxTurnToGrownUps_CheckedChanged(object sender, EventArgs e)
        {
            // Same three-way exclusive pattern for the turn-to-grown-ups boxes.
            CheckBox cb = (CheckBox)sender;
            if (cb.Checked)
            {
                if (cb.Name != "checkBoxTurnToGrownUpsTrue")
                {
                    checkBoxTurnToGrownUpsTrue.Checked = false;
                }
                if (cb.Name != "checkBoxTurnToGrownUpsPartly")
                {
                    checkBoxTurnToGrownUpsPartly.Checked = false;
                }
                if (cb.Name != "checkBoxTurnToGrownUpsFalse")
                {
                    checkBoxTurnToGrownUpsFalse.Checked = false;
                }
            }
        }

        #endregion Methods
    }
}
