/*
 * Handles the BOEL part of a development chart page. A button click starts editing, and two
 * columns of entry text boxes, each with a date picker, can be switched on or off as a whole.
 * AllowBOELEditing controls whether the edit button is usable. BOEL entry boxes accept only the
 * digits 0 and 1 and move focus on after each one. Several parent-observation checkbox arrays send
 * their changes to one shared handler, each together with its own panel.
 */
using System;
using System.Windows.Forms;
using PrireRel.Data;
using BOELBM = PrireRel.ObdeRa.Child.BM.BOEL;
using ChildBM = PrireRel.ObdeRa.Child.BM;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    /// <summary>
    /// Summary description for ctrlDevChartPage3.
    /// </summary>
    public partial class ctrlDevChartPage3 : PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart.DevChartPageBase
    {
        #region BOEL Editing

        /// <summary>
        /// Parameterless signature for BOEL editing notifications.
        /// </summary>
        public delegate void BOELEditingEventHandler();

        private void buttonEditBOEL_Click(object sender, System.EventArgs e)
        {
            // Only forwards to OnBOELEditStarted; the click carries no state of its own.
            OnBOELEditStarted();
        }

        public void enableBOELTextBoxColumn(BOELBM.enumBOELType type, bool enabled)
        {
            // BOEL_1 and BOEL_2 each map to one column of fourteen text boxes plus that column's
            // date picker. Any other value throws IndexOutOfRangeException and changes nothing.
            switch (type)
            {
                case ChildBM.BOEL.enumBOELType.BOEL_1:
                    this.textBoxConstantBabbling_1.Enabled = enabled;
                    this.textBoxContactSmile_1.Enabled = enabled;
                    this.textBoxEyeAxesParallel_1.Enabled = enabled;
                    this.textBoxEyeContact_1.Enabled = enabled;
                    this.textBoxFollowsTheMobileWithEyes_1.Enabled = enabled;
                    this.textBoxFollowsTheStickWithEyes_1.Enabled = enabled;
                    this.textBoxGraspsForTheStick_1.Enabled = enabled;
                    this.textBoxHoldsOn_1.Enabled = enabled;
                    this.textBoxPutTheStickInMouth_1.Enabled = enabled;
                    this.textBoxSteadyMovementOfTheHead_1.Enabled = enabled;
                    this.textBoxTurnLeftToBell1_1.Enabled = enabled;
                    this.textBoxTurnLeftToBell2_1.Enabled = enabled;
                    this.textBoxTurnRightToBell1_1.Enabled = enabled;
                    this.textBoxTurnRightToBell2_1.Enabled = enabled;

                    this.simpleDateTimePickerBOELDate_1.Enabled = enabled;
                    return;

                case ChildBM.BOEL.enumBOELType.BOEL_2:
                    this.textBoxConstantBabbling_2.Enabled = enabled;
                    this.textBoxContactSmile_2.Enabled = enabled;
                    this.textBoxEyeAxesParallel_2.Enabled = enabled;
                    this.textBoxEyeContact_2.Enabled = enabled;
                    this.textBoxFollowsTheMobileWithEyes_2.Enabled = enabled;
                    this.textBoxFollowsTheStickWithEyes_2.Enabled = enabled;
                    this.textBoxGraspsForTheStick_2.Enabled = enabled;
                    this.textBoxHoldsOn_2.Enabled = enabled;
                    this.textBoxPutTheStickInMouth_2.Enabled = enabled;
                    this.textBoxSteadyMovementOfTheHead_2.Enabled = enabled;
                    this.textBoxTurnLeftToBell1_2.Enabled = enabled;
                    this.textBoxTurnLeftToBell2_2.Enabled = enabled;
                    this.textBoxTurnRightToBell1_2.Enabled = enabled;
                    this.textBoxTurnRightToBell2_2.Enabled = enabled;

                    this.simpleDateTimePickerBOELDate_2.Enabled = enabled;


                    return;


                default:
                    throw new IndexOutOfRangeException("Indeks-værdi ligger udenfor tilladte grænser.");
            }

        }

        public bool AllowBOELEditing
        {
            get { return _boolAllowBOELEditing; }
            // Setting the flag also enables or disables the edit button, so the two agree whenever
            // the value is set through this property.
            set
            {
                _boolAllowBOELEditing = value;
                buttonEditBOEL.Enabled = value;
            }
        }


        #endregion


        #region Generated

        private void textBox_BOEL_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
        {
            TextBox myTB = (TextBox) sender;
            char chPressed = e.KeyChar;

            // Only 0 and 1 are accepted. Each accepted key moves focus forward in tab order to the
            // next tab stop, including nested controls, without wrapping past the last one. Every
            // other character, Backspace included, is marked handled and so discarded.
            if (chPressed == '0' || chPressed == '1')
            {
                myTB.SelectNextControl(myTB, true, true, false, false);

            }
            else
            {
                e.Handled = true;
            }
        }


        private void cbaParentsObsMainChildReactToSound_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            // Each checked-change handler passes its event to StandardCheckedChangeHandling
            // together with the panel belonging to that observation.
            StandardCheckedChangeHandling(sender, e, this.panelChildReactToSound);
        }

        private void cbaParentsObsMainChildCanSee_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, this.panelChildCanSee);
        }

        private void cbaParentsObsMainChildCanSquint_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, this.panelSquint);
        }

        private void cbaParentsObsMainDischarge_ArrayCheckedChange(object sender, ArrayEventArgs e)
        {
            StandardCheckedChangeHandling(sender, e, this.panelDischarge);
        }

        #endregion
    }

}
