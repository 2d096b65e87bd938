/*
 * Event logic for the introductory schooling form that keeps related choices consistent. In each
 * motor function section the zero, first and other grade checkboxes act as a one-of group. The
 * other-grade text box is cleared and disabled when another grade is picked, and enabled when
 * Other gets checked. The tactile individual and group pair works the same way for the group count
 * box. The referral checkboxes of four sections are enabled only while some checkbox in that
 * section's middle panel is checked, and ToggleMotorFunction2Schema switches a block of motor
 * function 2 inputs on or off together.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    public partial class IntroductorySchoolingControl : UserControl
    {
        /// <summary>
        /// Logger shared by all instances of the control.
        /// </summary>
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private void checkBoxIntroductorySchoolingMotorFunction1Grade_CheckedChanged(object sender, EventArgs e)
        {
            // sender must be a Controls.CheckBox; any other sender throws InvalidCastException.
            var cb = (Controls.CheckBox)sender;

            // Only a newly checked box acts; unchecking leaves the others alone, so all three may
            // end up unchecked.
            if (cb.Checked)
            {
                // If a sibling shares this handler, setting its Checked to false raises this
                // handler again with an unchecked box, which does nothing.
                if (cb != checkBoxIntroductorySchoolingMotorFunction1ZeroGrade)
                    checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked = false;

                if (cb != checkBoxIntroductorySchoolingMotorFunction1FirstGrade)
                    checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked = false;

                // Leaving Other clears and disables its text box so no stale free-text grade
                // remains; when Other itself is the sender, only Zero and First are unchecked and
                // enabling the box is left to the OtherGrade handler.
                if (cb != checkBoxIntroductorySchoolingMotorFunction1OtherGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text = "";
                    textBoxIntroductorySchoolingMotorFunction1OtherGrade.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Same one-of rule as the motor function 1 handler, applied to the motor function 2 grade
        /// boxes.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction2Grade_CheckedChanged(object sender, EventArgs e)
        {
            var cb = (Controls.CheckBox)sender;

            if (cb.Checked)
            {
                if (cb != checkBoxIntroductorySchoolingMotorFunction2ZeroGrade)
                    checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked = false;

                if (cb != checkBoxIntroductorySchoolingMotorFunction2FirstGrade)
                    checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked = false;

                if (cb != checkBoxIntroductorySchoolingMotorFunction2OtherGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text = "";
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Sets Enabled on the examination date, the zero and first grade boxes, the individual and
        /// group fields, the walking through hand grip checkboxes and the referral box of motor
        /// function 2; checked state and text are left as they are.
        /// </summary>
        private void ToggleMotorFunction2Schema(bool EnableSchema)
        {
            simpleDateTimePickerIntroductorySchoolingMotorFunction2ExaminationDate.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Enabled = EnableSchema;

            checkBoxIntroductorySchoolingMotorFunction2Individual.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2Group.Enabled = EnableSchema;
            textBoxIntroductorySchoolingMotorFunction2GroupCount.Enabled = EnableSchema;

            checkBoxIntroductorySchoolingMotorFunction2NoComments.Enabled = EnableSchema;

            checkBoxIntroductorySchoolingMotorFunction2Walking.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2Jumping.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2Balance.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2Running.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2RightLegStanding.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2LeftLegStanding.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2RightHandThrowing.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2LeftHandThrowing.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2CatchBall.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2HandChosen.Enabled = EnableSchema;
            checkBoxIntroductorySchoolingMotorFunction2HandGrip.Enabled = EnableSchema;


            checkBoxIntroductorySchoolingMotorFunction2Referral.Enabled = EnableSchema;
        }

        private void checkBoxIntroductorySchoolingMotorFunction1OtherGrade_CheckedChanged(object sender, EventArgs e)
        {
            var cb = (Controls.CheckBox)sender;

            if (cb.Checked)
            {
                // Counts how many of Zero and First are not the sender: 2 when Other was checked
                // and 1 when Zero or First was, so the enable below is reached only when Other is
                // the sender.
                var seenOtherCheckbox = 0;
                if (cb != checkBoxIntroductorySchoolingMotorFunction1ZeroGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction1ZeroGrade.Checked = false;
                    seenOtherCheckbox += 1;
                }

                if (cb != checkBoxIntroductorySchoolingMotorFunction1FirstGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction1FirstGrade.Checked = false;
                    seenOtherCheckbox += 1;
                }

                // Any sender other than Other unchecks it, clears and disables its text box, and
                // stops here.
                if (cb != checkBoxIntroductorySchoolingMotorFunction1OtherGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction1OtherGrade.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction1OtherGrade.Text = "";
                    textBoxIntroductorySchoolingMotorFunction1OtherGrade.Enabled = false;
                    return;
                }

                // Only the Other sender reaches this point, with the count at 2, and it opens its
                // text box; unchecking Other is not handled in this method.
                if (seenOtherCheckbox > 0)
                {
                    textBoxIntroductorySchoolingMotorFunction1OtherGrade.Enabled = true;
                }

            }
        }

        /// <summary>
        /// Behaves like the motor function 1 handler when a box is checked, and also reacts when
        /// Other is unchecked.
        /// </summary>
        private void checkBoxIntroductorySchoolingMotorFunction2OtherGrade_CheckedChanged(object sender, EventArgs e)
        {
            var cb = (Controls.CheckBox)sender;

            if (cb.Checked)
            {
                var seenOtherCheckbox = 0;
                if (cb != checkBoxIntroductorySchoolingMotorFunction2ZeroGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction2ZeroGrade.Checked = false;
                    seenOtherCheckbox += 1;
                }

                if (cb != checkBoxIntroductorySchoolingMotorFunction2FirstGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction2FirstGrade.Checked = false;
                    seenOtherCheckbox += 1;
                }

                if (cb != checkBoxIntroductorySchoolingMotorFunction2OtherGrade)
                {
                    checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked = false;
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text = "";
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = false;
                }
                else if (seenOtherCheckbox > 0)
                {
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = true;
                }

            }

            // Independent of the branch above: whenever Other is the sender, its text box follows
            // its state, enabled when checked and disabled and emptied when unchecked.
            if(cb == checkBoxIntroductorySchoolingMotorFunction2OtherGrade)
            {
                if(checkBoxIntroductorySchoolingMotorFunction2OtherGrade.Checked)
                {
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = true;
                }
                else
                {
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Enabled = false;
                    textBoxIntroductorySchoolingMotorFunction2OtherGrade.Text = "";
                }
            }
        }

        /// <summary>
        /// Individual and Group in the tactile section exclude each other, and the group count box
        /// is open only while Group is the checked one.
        /// </summary>
        private void checkBoxTactileGroup_CheckedChanged(object sender, EventArgs e)
        {
            var cb = (Controls.CheckBox)sender;

            if (cb.Checked)
            {
                // Group was checked, so Individual is unchecked and then the count box is enabled;
                // because of this order, if unchecking Individual raises this handler and disables
                // the box, the enable here still comes last.
                if (cb != checkBoxTactileIndividual)
                {
                    checkBoxTactileIndividual.Checked = false;
                    textBoxTactileGroupCount.Enabled = true;
                }

                // Individual was checked, so Group is unchecked and the count box is closed.
                if (cb != checkBoxTactileGroup)
                {
                    checkBoxTactileGroup.Checked = false;
                    textBoxTactileGroupCount.Enabled = false;
                }

            }
            else
            {
                // Unchecking either box closes the count box and drops its text, so no count
                // remains without a checked group box.
                textBoxTactileGroupCount.Enabled = false;
                textBoxTactileGroupCount.Text = null;
            }
        }


        /// <summary>
        /// Applies the referral rule to the language, motor function 1, motor function 2 and
        /// tactile sensing sections, pairing each section's middle panel with its referral
        /// checkbox.
        /// </summary>
        private void RecalcAllowReferralChange()
        {
            RecalcAllowReferralChangeSpecific(panelIntroductorySchoolingLanguageMid, checkBoxIntroductorySchoolingLanguageReferral);
            RecalcAllowReferralChangeSpecific(panelIntroductorySchoolingMotorFunction1Mid, checkBoxIntroductorySchoolingMotorFunction1Referral);
            RecalcAllowReferralChangeSpecific(panelIntroductorySchoolingMotorFunction2Mid, checkBoxIntroductorySchoolingMotorFunction2Referral);
            RecalcAllowReferralChangeSpecific(panelIntroductorySchoolingTactileSensingMid, checkBoxIntroductorySchoolingTactileSensingReferral);
        }

        private void RecalcAllowReferralChangeSpecific(Controls.Panel p, Controls.CheckBox cb)
        {
            // With nothing checked in the panel, the referral box is disabled and unchecked, so a
            // referral cannot stay set without some box checked in that panel.
            if (AnyCheckboxCheckedInPanel(p))
            {
                cb.Enabled = true;
            }
            else
            {
                cb.Enabled = false;
                if(cb.Checked)
                {
                    cb.Checked = false;
                }
            }
        }

        private bool AnyCheckboxCheckedInPanel(Controls.Panel p)
        {
            // Every child control of the panel is cast to Controls.CheckBox, so a panel holding
            // any other control throws InvalidCastException; an empty panel returns false, and the
            // loop stops at the first checked box.
            foreach(var ctrl in p.Controls)
            {
                var cb = (Controls.CheckBox)ctrl;
                if (cb.Checked)
                    return true;
            }
            return false;
        }
    }
}
