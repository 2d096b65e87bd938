/*
 * Event handlers for the form's checkboxes. In each of the three sections, the NoComments box
 * excludes the others. Checking it clears and disables that section's item boxes, comments text
 * and referral box, and unchecking it only re-enables them. checkBoxGrade_CheckedChanged stops the
 * zero-grade and first-grade boxes being checked together. Each handler casts sender to
 * PrireRel.ObdeRa.Controls.CheckBox, so it must be wired only to that type.
 */
using System;
using System.Windows.Forms;
using System.Reflection;
using log4net;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;
using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolHealth
{
    public partial class ctrlPreSchoolHealth : UserControl
    {
        /// <summary>
        /// log4net logger named after the declaring type, found by reflection so the line needs no
        /// type name.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Meal section: the no-comments box stands against the nine meal items, the comments text
        /// and the referral box.
        /// </summary>
        private void checkBoxMealNoComments_CheckedChanged(object sender, EventArgs e)
        {
            // The cast throws InvalidCastException if this handler is wired to another control
            // type.
            if (((CheckBox)sender).Checked)
            {
                checkBoxMealBreakfast.Checked = false;
                checkBoxMealLunch.Checked = false;
                checkBoxMealInBetweenMeal.Checked = false;
                checkBoxMealSweets.Checked = false;
                checkBoxMealSoftDrinks.Checked = false;
                checkBoxMealFruitVegetables.Checked = false;
                checkBoxMealMilk.Checked = false;
                checkBoxMealEatAtSchool.Checked = false;
                checkBoxMealOther.Checked = false;
                // Emptying the text means no comment remains once the section is marked as having
                // none.
                textBoxMealComments.Text = null;
                // Referral is cleared as well, so a section marked without comments carries no
                // referral.
                checkBoxMealReferral.Checked = false;

                // Values are cleared before the controls are locked, and the section stays locked
                // until the no-comments box is unchecked.
                checkBoxMealBreakfast.Enabled = false;
                checkBoxMealLunch.Enabled = false;
                checkBoxMealInBetweenMeal.Enabled = false;
                checkBoxMealSweets.Enabled = false;
                checkBoxMealSoftDrinks.Enabled = false;
                checkBoxMealFruitVegetables.Enabled = false;
                checkBoxMealMilk.Enabled = false;
                checkBoxMealEatAtSchool.Enabled = false;
                checkBoxMealOther.Enabled = false;
                textBoxMealComments.Enabled = false;
                checkBoxMealReferral.Enabled = false;
            }
            else
            {
                // Unchecking only re-enables the controls; the values cleared above are not
                // restored, so the section restarts empty.
                checkBoxMealBreakfast.Enabled = true;
                checkBoxMealLunch.Enabled = true;
                checkBoxMealInBetweenMeal.Enabled = true;
                checkBoxMealSweets.Enabled = true;
                checkBoxMealSoftDrinks.Enabled = true;
                checkBoxMealFruitVegetables.Enabled = true;
                checkBoxMealMilk.Enabled = true;
                checkBoxMealEatAtSchool.Enabled = true;
                checkBoxMealOther.Enabled = true;
                textBoxMealComments.Enabled = true;
                checkBoxMealReferral.Enabled = true;
            }
        }

        /// <summary>
        /// Parent-child relation section follows the same pattern with four items, the comments
        /// text and the referral box.
        /// </summary>
        private void checkBoxParentChildRelationNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                checkBoxParentChildRelationContact.Checked = false;
                checkBoxParentChildRelationPhysicalCare.Checked = false;
                checkBoxParentChildRelationMentalCare.Checked = false;
                checkBoxParentChildRelationOther.Checked = false;
                textBoxParentChildRelationComments.Text = null;
                checkBoxParentChildRelationReferral.Checked = false;

                checkBoxParentChildRelationContact.Enabled = false;
                checkBoxParentChildRelationPhysicalCare.Enabled = false;
                checkBoxParentChildRelationMentalCare.Enabled = false;
                checkBoxParentChildRelationOther.Enabled = false;
                textBoxParentChildRelationComments.Enabled = false;
                checkBoxParentChildRelationReferral.Enabled = false;
            }
            else
            {
                // As in the meal section, nothing cleared earlier comes back here.
                checkBoxParentChildRelationContact.Enabled = true;
                checkBoxParentChildRelationPhysicalCare.Enabled = true;
                checkBoxParentChildRelationMentalCare.Enabled = true;
                checkBoxParentChildRelationOther.Enabled = true;
                textBoxParentChildRelationComments.Enabled = true;
                checkBoxParentChildRelationReferral.Enabled = true;
            }
        }

        /// <summary>
        /// Child observation section: seven items, comments text and referral, handled the same
        /// way.
        /// </summary>
        private void checkBoxChildObservationNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (((CheckBox)sender).Checked)
            {
                checkBoxChildObservationSad.Checked = false;
                checkBoxChildObservationDisruptive.Checked = false;
                checkBoxChildObservationLackingEyeContact.Checked = false;
                checkBoxChildObservationSeekingContact.Checked = false;
                checkBoxChildObservationIntroverted.Checked = false;
                checkBoxChildObservationHygiene.Checked = false;
                checkBoxChildObservationOther.Checked = false;
                textBoxChildObservationComments.Text = null;
                checkBoxChildObservationReferral.Checked = false;

                checkBoxChildObservationSad.Enabled = false;
                checkBoxChildObservationDisruptive.Enabled = false;
                checkBoxChildObservationLackingEyeContact.Enabled = false;
                checkBoxChildObservationSeekingContact.Enabled = false;
                checkBoxChildObservationIntroverted.Enabled = false;
                checkBoxChildObservationHygiene.Enabled = false;
                checkBoxChildObservationOther.Enabled = false;
                textBoxChildObservationComments.Enabled = false;
                checkBoxChildObservationReferral.Enabled = false;
            }
            else
            {
                // Re-enabling leaves every box unchecked and the comments empty.
                checkBoxChildObservationSad.Enabled = true;
                checkBoxChildObservationDisruptive.Enabled = true;
                checkBoxChildObservationLackingEyeContact.Enabled = true;
                checkBoxChildObservationSeekingContact.Enabled = true;
                checkBoxChildObservationIntroverted.Enabled = true;
                checkBoxChildObservationHygiene.Enabled = true;
                checkBoxChildObservationOther.Enabled = true;
                textBoxChildObservationComments.Enabled = true;
                checkBoxChildObservationReferral.Enabled = true;
            }
        }

        /// <summary>
        /// Written for checkBoxZeroGrade and checkBoxFirstGrade, it keeps at most one of the two
        /// checked without requiring either.
        /// </summary>
        private void checkBoxGrade_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox tmpSender = (CheckBox)sender;
            // Unchecking does nothing, so the user may leave both boxes unchecked.
            if (tmpSender.Checked)
            {
                // With zero grade checked, checking first grade makes tmpSender
                // checkBoxFirstGrade, so zero grade is cleared and first grade left alone. If
                // clearing raises the other box's handler, that call sees Checked false and
                // changes nothing.
                if (tmpSender != checkBoxZeroGrade)
                    checkBoxZeroGrade.Checked = false;
                if (tmpSender != checkBoxFirstGrade)
                    checkBoxFirstGrade.Checked = false;
            }
        }
    }
}
