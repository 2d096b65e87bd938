/*
 * Keeps the visit form's checkbox groups consistent. In the parent-child and signal groups, an
 * "IA" checkbox clears and locks that group's detail boxes, its comment box and its referral box.
 * The per-group Changed handlers enable the referral checkbox only while at least one detail box
 * is checked or the comment has text; otherwise they uncheck and disable it. The remaining methods
 * are a paint handler and a presence check that the UIP class calls before saving and when either
 * presence box changes.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Journal;

using log4net;
using PrireRel.ObdeRa.Controls;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
    public partial class EstablishingVisitControl : System.Windows.Forms.UserControl
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Checking the parent-child IA box empties and disables every detail in the group.
        /// Unchecking it only re-enables the details; values cleared earlier are not restored, so
        /// the group comes back empty.
        /// </summary>
        private void checkBoxParentChildIA_CheckedChanged(object sender, EventArgs e)
        {
            // The cast assumes the handler is attached only to checkboxes; any other sender throws
            // InvalidCastException.
            if (((System.Windows.Forms.CheckBox)sender).Checked == true)
            {
                checkBoxParentChildCare.Checked = false;
                checkBoxParentChildCare.Enabled = false;
                checkBoxParentChildActivities.Checked = false;
                checkBoxParentChildActivities.Enabled = false;
                checkBoxParentChildSignals.Checked = false;
                checkBoxParentChildSignals.Enabled = false;
                checkBoxParentChildOther.Checked = false;
                checkBoxParentChildOther.Enabled = false;
                textBoxParentChildComments.Text = null;
                textBoxParentChildComments.Enabled = false;
                // The referral box is unchecked here but its Enabled state is not changed by this
                // handler.
                checkBoxParentChildReferred.Checked = false;
            }
            else
            {
                // The referral box is not re-enabled here; that is left to the group's Changed
                // logic once a detail is marked.
                checkBoxParentChildCare.Enabled = true;
                checkBoxParentChildActivities.Enabled = true;
                checkBoxParentChildSignals.Enabled = true;
                checkBoxParentChildOther.Enabled = true;
                textBoxParentChildComments.Enabled = true;
            }
        }

        /// <summary>
        /// Same rule as the parent-child IA handler, applied to the signal group's five detail
        /// boxes and its comment box.
        /// </summary>
        private void checkBoxSignalIA_CheckedChanged(object sender, EventArgs e)
        {
            if (((System.Windows.Forms.CheckBox)sender).Checked == true)
            {
                checkBoxSignalDayRythm.Checked = false;
                checkBoxSignalDayRythm.Enabled = false;
                checkBoxSignalSleep.Checked = false;
                checkBoxSignalSleep.Enabled = false;
                checkBoxSignalCrying.Checked = false;
                checkBoxSignalCrying.Enabled = false;
                checkBoxSignalIrritable.Checked = false;
                checkBoxSignalIrritable.Enabled = false;
                checkBoxSignalOther.Checked = false;
                checkBoxSignalOther.Enabled = false;
                textBoxSignalComments.Text = null;
                textBoxSignalComments.Enabled = false;
                // As in the parent-child group, the referral box is only unchecked, not disabled.
                checkBoxSignalReferred.Checked = false;
            }
            else
            {
                checkBoxSignalDayRythm.Enabled = true;
                checkBoxSignalSleep.Enabled = true;
                checkBoxSignalCrying.Enabled = true;
                checkBoxSignalIrritable.Enabled = true;
                checkBoxSignalOther.Enabled = true;
                textBoxSignalComments.Enabled = true;
            }
        }

        /// <summary>
        /// Examination referral depends only on the comment text. For example, "" unchecks and
        /// disables the referral box, while " " counts as content because Length is tested without
        /// Trim.
        /// </summary>
        private void Examination_Changed(object sender, EventArgs e)
        {
            if (textBoxExaminationComments.Text.Length > 0)
            {
                checkBoxExaminationReferred.Enabled = true;
            }
            else
            {
                checkBoxExaminationReferred.Checked = false;
                checkBoxExaminationReferred.Enabled = false;
            }

        }

        private void Nutrition_Changed(object sender, EventArgs e)
        {
            // Any one of the four boxes or non-empty comment text enables referral. When all five
            // are empty, the referral is unchecked as well as disabled, so no referral stays
            // checked while the user cannot change it.
            if ((checkBoxNutritionSupplementMME.Checked == true) || (checkBoxNutritionOnlyMME.Checked == true) || (checkBoxNutritionEatingDisorder.Checked == true) || (checkBoxNutritionOther.Checked == true) || (textBoxNutritionComments.Text.Length > 0))
            {
                checkBoxNutritionReferred.Enabled = true;
            }
            else
            {
                checkBoxNutritionReferred.Checked = false;
                checkBoxNutritionReferred.Enabled = false;
            }
        }

        private void ParentChild_Changed(object sender, EventArgs e)
        {
            // Same rule for the parent-child group, with four detail boxes plus the comment text.
            if ((checkBoxParentChildCare.Checked == true) || (checkBoxParentChildActivities.Checked == true) || (checkBoxParentChildSignals.Checked == true) || (checkBoxParentChildOther.Checked == true) || (textBoxParentChildComments.Text.Length > 0))
            {
                checkBoxParentChildReferred.Enabled = true;
            }
            else
            {
                checkBoxParentChildReferred.Checked = false;
                checkBoxParentChildReferred.Enabled = false;
            }
        }

        private void Signal_Changed(object sender, EventArgs e)
        {
            // Same rule for the signal group, with five detail boxes plus the comment text.
            if ((checkBoxSignalDayRythm.Checked == true) || (checkBoxSignalSleep.Checked == true) || (checkBoxSignalCrying.Checked == true) || (checkBoxSignalIrritable.Checked == true) || (checkBoxSignalOther.Checked == true) || (textBoxSignalComments.Text.Length > 0))
            {
                checkBoxSignalReferred.Enabled = true;
            }
            else
            {
                checkBoxSignalReferred.Checked = false;
                checkBoxSignalReferred.Enabled = false;
            }
        }

        private void simpleDateTimePickerVisitationDate_Paint(object sender, PaintEventArgs e)
        {

        }

        /// <summary>
        /// Reads both presence checkboxes into locals. EstablishingVisitUIP calls it before
        /// validation in Save and whenever either presence box changes.
        /// </summary>
        internal void ensureMotherFatherInformationClearedIfNotPresent() {
            bool motherPresent = checkBoxMotherPresent.Checked;
            bool fatherPresent = checkBoxFatherPresent.Checked;
        }
    }
}
