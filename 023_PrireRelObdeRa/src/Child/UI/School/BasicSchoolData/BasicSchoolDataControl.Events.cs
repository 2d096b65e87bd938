/*
 * Event handlers for the school data form, all casting sender to the project's CheckBox type, so
 * they must only be wired to such controls. Four "changed status" checkboxes each enable or
 * disable a trio of date pickers, and reset them to DateTime.MinValue when unchecked. The other
 * handlers make groups of checkboxes behave like one-of-many choices: checking a box unchecks its
 * siblings, found by comparing the sender's Name with fixed control names. Some groups also enable
 * a companion text box only while their "Yes" box is checked. Unchecking a sibling raises that
 * sibling's CheckedChanged, which returns at once because the sibling is now unchecked.
 */
#region

using System;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Controls;

#endregion

namespace PrireRel.ObdeRa.Child.UI.School.BasicSchoolData
{
    public partial class BasicSchoolDataControl : UserControl
    {
        /// <summary>
        /// Logger named after the declaring type, found through reflection when the class is first
        /// initialized.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Unchecking first resets the three pickers to DateTime.MinValue and then disables them,
        /// so no earlier dates are left behind. Checking only enables them and keeps whatever
        /// values they hold.
        /// </summary>
        private void checkBoxCustodyChangedStatus_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;

            if (!checkBox.Checked)
            {
                this.simpleDateTimePickerCustodyChangedStatus1.Value = DateTime.MinValue;
                this.simpleDateTimePickerCustodyChangedStatus2.Value = DateTime.MinValue;
                this.simpleDateTimePickerCustodyChangedStatus3.Value = DateTime.MinValue;
            }

            this.simpleDateTimePickerCustodyChangedStatus1.Enabled = checkBox.Checked;
            this.simpleDateTimePickerCustodyChangedStatus2.Enabled = checkBox.Checked;
            this.simpleDateTimePickerCustodyChangedStatus3.Enabled = checkBox.Checked;
        }

        /// <summary>
        /// Same enable-and-reset pattern as the custody pickers, applied to the three allergy
        /// status pickers.
        /// </summary>
        private void checkBoxChildAllergyChangedStatus_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;

            if (!checkBox.Checked)
            {
                this.simpleDateTimePickerChildAllergyChangedStatus1.Value = DateTime.MinValue;
                this.simpleDateTimePickerChildAllergyChangedStatus2.Value = DateTime.MinValue;
                this.simpleDateTimePickerChildAllergyChangedStatus3.Value = DateTime.MinValue;
            }

            this.simpleDateTimePickerChildAllergyChangedStatus1.Enabled = checkBox.Checked;
            this.simpleDateTimePickerChildAllergyChangedStatus2.Enabled = checkBox.Checked;
            this.simpleDateTimePickerChildAllergyChangedStatus3.Enabled = checkBox.Checked;
        }

        /// <summary>
        /// Same enable-and-reset pattern, applied to the three handicap or disease status pickers.
        /// </summary>
        private void checkBoxHandicapDiseasesChangedStatus_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;

            if (!checkBox.Checked)
            {
                this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Value = DateTime.MinValue;
                this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Value = DateTime.MinValue;
                this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Value = DateTime.MinValue;
            }

            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Enabled = checkBox.Checked;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Enabled = checkBox.Checked;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Enabled = checkBox.Checked;
        }

        /// <summary>
        /// Same enable-and-reset pattern, applied to the three regular medicine status pickers.
        /// </summary>
        private void checkBoxChildGetsMedicineRegularlyChangedStatus_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;

            if (!checkBox.Checked)
            {
                this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Value = DateTime.MinValue;
                this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Value = DateTime.MinValue;
                this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Value = DateTime.MinValue;
            }

            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Enabled = checkBox.Checked;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Enabled = checkBox.Checked;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Enabled = checkBox.Checked;
        }


        /// <summary>
        /// Keeps at most one of Joint, Mother and Father checked; for example, checking Mother
        /// unchecks Joint and Father. Unchecking a box does nothing, so all three may end up clear.
        /// The Name strings must match the designer names, or the sender would uncheck itself.
        /// </summary>
        private void checkBoxCustody_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxCustodyJoint")
                    this.checkBoxCustodyJoint.Checked = false;

                if (checkBox.Name != "checkBoxCustodyMother")
                    this.checkBoxCustodyMother.Checked = false;
                if (checkBox.Name != "checkBoxCustodyFather")
                    this.checkBoxCustodyFather.Checked = false;
            }
        }

        /// <summary>
        /// Yes and No exclusion for the smoking parents question, acting only when a box becomes
        /// checked.
        /// </summary>
        private void checkBoxLivesWithSmokingParents_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxLivesWithSmokingParentsYes")
                    this.checkBoxLivesWithSmokingParentsYes.Checked = false;

                if (checkBox.Name != "checkBoxLivesWithSmokingParentsNo")
                    this.checkBoxLivesWithSmokingParentsNo.Checked = false;
            }
        }

        /// <summary>
        /// Three-way group of Yes, No and DoNotKnow. If the sender is Yes, the detail text box is
        /// enabled and the checks below uncheck No and DoNotKnow. If the sender is No, Yes is
        /// unchecked, the text is cleared and disabled, and DoNotKnow is unchecked.
        /// </summary>
        private void checkBoxChildAllergyYes_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxChildAllergyYes")
                {
                    this.checkBoxChildAllergyYes.Checked = false;
                    // Clearing the detail text means no allergy description stays on the form once
                    // the answer is no longer Yes.
                    this.textBoxChildAllergyWhich.Text = null;
                    this.textBoxChildAllergyWhich.Enabled = false;
                    // This runs only when the sender is not Yes, so with No as the sender it
                    // unchecks DoNotKnow, and with DoNotKnow as the sender it unchecks No.
                    if (checkBox.Name != "checkBoxChildAllergyNo") this.checkBoxChildAllergyNo.Checked = false;
                    if (checkBox.Name != "checkBoxChildAllergyDoNotKnow")
                        this.checkBoxChildAllergyDoNotKnow.Checked = false;
                }
                else
                {
                    // Only the Yes box enables the detail text box; the existing text is kept.
                    this.textBoxChildAllergyWhich.Enabled = true;
                }

                // Reached for every checked sender, so with Yes checked this is what unchecks No
                // and DoNotKnow.
                if (checkBox.Name != "checkBoxChildAllergyNo" && checkBox.Name != "checkBoxChildAllergyNo")
                    this.checkBoxChildAllergyNo.Checked = false;
                if (checkBox.Name != "checkBoxChildAllergyDoNotKnow" &&
                    checkBox.Name != "checkBoxChildAllergyDoNotKnow")
                    this.checkBoxChildAllergyDoNotKnow.Checked = false;
            }
        }

        /// <summary>
        /// Plain Yes and No exclusion for eczema, with no companion text box.
        /// </summary>
        private void checkBoxChildEczema_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxChildEczemaYes")
                    this.checkBoxChildEczemaYes.Checked = false;
                if (checkBox.Name != "checkBoxChildEczemaNo")
                    this.checkBoxChildEczemaNo.Checked = false;
            }
        }

        /// <summary>
        /// Checking No unchecks Yes and clears and disables the detail text. Checking Yes enables
        /// the text box and then unchecks No.
        /// </summary>
        private void checkBoxChildHandicapDiseases_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxChildHandicapDiseasesYes")
                {
                    this.checkBoxChildHandicapDiseasesYes.Checked = false;
                    this.textBoxChildHandicapDiseasesWhich.Text = null;
                    this.textBoxChildHandicapDiseasesWhich.Enabled = false;
                }
                else
                {
                    this.textBoxChildHandicapDiseasesWhich.Enabled = true;
                }

                if (checkBox.Name != "checkBoxChildHandicapDiseasesNo")
                    this.checkBoxChildHandicapDiseasesNo.Checked = false;
            }
        }


        /// <summary>
        /// Same Yes and No logic as the handicap group: the medicine detail text box is usable only
        /// while Yes is checked, and is cleared when No is checked.
        /// </summary>
        private void checkBoxChildGetsMedicineRegularly_CheckedChanged(object sender, EventArgs e)
        {
            var checkBox = (PrireRel.ObdeRa.Controls.CheckBox) sender;
            if (checkBox.Checked)
            {
                if (checkBox.Name != "checkBoxChildGetsMedicineRegularlyYes")
                {
                    this.checkBoxChildGetsMedicineRegularlyYes.Checked = false;
                    this.textBoxChildGetsMedicineRegularlyWhich.Text = null;
                    this.textBoxChildGetsMedicineRegularlyWhich.Enabled = false;
                }
                else
                {
                    this.textBoxChildGetsMedicineRegularlyWhich.Enabled = true;
                }

                if (checkBox.Name != "checkBoxChildGetsMedicineRegularlyNo")
                    this.checkBoxChildGetsMedicineRegularlyNo.Checked = false;
            }
        }
    }
}
