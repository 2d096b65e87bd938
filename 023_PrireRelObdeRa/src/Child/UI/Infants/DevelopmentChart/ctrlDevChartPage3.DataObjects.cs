/*
 * Copies data between the controls of development chart page 3 and two kinds of data objects, and
 * checks that the inputs are complete. BOEL test results use two parallel groups of fourteen text
 * boxes (suffix _1 and _2), each group with an OK/not-OK checkbox pair and a date picker.
 * Per-visit parent observations use eight checkbox arrays indexed by visit, plus one text box per
 * visit. fillGUI writes an object into the controls and fillDataObj reads the controls back into
 * the caller's object. Because fillDataObj parses the BOEL boxes with int.Parse, which throws on
 * empty text, IsBOELValid for the same BOEL type is the step that catches empty boxes before
 * saving.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

using NullableTypes;

using PrireRel.ObdeRa.Child.BM.BOEL;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage3 : DevChartPageBase
    {
        #region Eksponering af metoder
        /// <summary>
        /// Verify if the BOEL test is valid. Meaning, a result is enter in all the wizard pages in that group.
        /// </summary>
        /// <param name="BOELType">BOEL_1 or BOEL_2</param>
        /// <returns>True if no missing input fields, false if missing input fields.</returns>
        public bool IsBOELValid(enumBOELType BOELType )
        {
            // The error provider is cleared before any check runs. The SetError calls below then
            // mark the row labels on the same instance.
            devChart3ErrorProvider.Clear();

            // Only BOEL_1 and BOEL_2 have cases. Any other enum value matches nothing, skips every
            // check and reaches return true.
            switch (BOELType)
            {
                // A single empty box out of the fourteen in group 1 fails the whole group. Only
                // Length is tested, so a box holding a space or a non-digit counts as filled here.
                case enumBOELType.BOEL_1:
                    // Hvis et af felterne er tomt, så brug setError til at markere de forkerte felter.
                    if( textBoxSteadyMovementOfTheHead_1.Text.Length == 0 || 
                        textBoxEyeContact_1.Text.Length == 0 || 
                        textBoxGraspsForTheStick_1.Text.Length == 0 || 
                        textBoxHoldsOn_1.Text.Length == 0 || 
                        textBoxContactSmile_1.Text.Length == 0 || 
                        textBoxFollowsTheStickWithEyes_1.Text.Length == 0 || 
                        textBoxEyeAxesParallel_1.Text.Length == 0 || 
                        textBoxConstantBabbling_1.Text.Length == 0 || 
                        textBoxPutTheStickInMouth_1.Text.Length == 0 || 
                        textBoxFollowsTheMobileWithEyes_1.Text.Length == 0 || 
                        textBoxTurnLeftToBell1_1.Text.Length == 0 || 
                        textBoxTurnRightToBell1_1.Text.Length == 0 || 
                        textBoxTurnLeftToBell2_1.Text.Length == 0 || 
                        textBoxTurnRightToBell2_1.Text.Length == 0 )
                    {
                        // The error is attached to the two row labels rather than to the
                        // individual boxes. The user sees the whole group flagged, not which box
                        // is empty.
                        devChart3ErrorProvider.SetError(boel1Row1Label, "Alle felterne udfyldes med enten 0 eller 1"); // 0 = nej, 1 = ja
                        devChart3ErrorProvider.SetError(boel1Row2Label, "Alle felterne udfyldes med enten 0 eller 1"); // 0 = nej, 1 = ja
                        // Returns straight away, so the labels of the other group are never marked
                        // in the same call. They were already cleared at the top.
                        return false;
                    }
                    break;
                // Same check as group 1, but on the _2 boxes, and the error marks the boel2 row
                // labels.
                case enumBOELType.BOEL_2:
                    // Hvis et af felterne er tomt, så brug setError til at markere de forkerte felter.
                    if( textBoxSteadyMovementOfTheHead_2.Text.Length == 0 ||
                        textBoxEyeContact_2.Text.Length == 0 ||
                        textBoxGraspsForTheStick_2.Text.Length == 0 ||
                        textBoxHoldsOn_2.Text.Length == 0 ||
                        textBoxContactSmile_2.Text.Length == 0 ||
                        textBoxFollowsTheStickWithEyes_2.Text.Length == 0 ||
                        textBoxEyeAxesParallel_2.Text.Length == 0 ||
                        textBoxConstantBabbling_2.Text.Length == 0 ||
                        textBoxPutTheStickInMouth_2.Text.Length == 0 ||
                        textBoxFollowsTheMobileWithEyes_2.Text.Length == 0 ||
                        textBoxTurnLeftToBell1_2.Text.Length == 0 ||
                        textBoxTurnRightToBell1_2.Text.Length == 0 ||
                        textBoxTurnLeftToBell2_2.Text.Length == 0 ||
                        textBoxTurnRightToBell2_2.Text.Length == 0 )
                    {
                        devChart3ErrorProvider.SetError(boel2Row1Label, "Alle felterne udfyldes med enten 0 eller 1"); // 0 = nej, 1 = ja
                        devChart3ErrorProvider.SetError(boel2Row2Label, "Alle felterne udfyldes med enten 0 eller 1"); // 0 = nej, 1 = ja
                        return false;
                    }
                    break;
            }

            // Reached when every box in the chosen group has text, or when the type matched no
            // case.
            return true;
        }
        #endregion // Eksponering af metoder

        #region Privat
        #region GUI metoder

        /// <summary>
        /// The enum value cast to int selects the same column in all eight checkbox arrays and one
        /// of four personality text boxes. For example, a value whose int is 2 toggles column 2 of
        /// each array and textBoxCPersonality.
        /// </summary>
        private void enableCheckBoxColumn(enumVisitationType visType, bool enabled)
        {
            int index = (int)visType;

            // These three arrays and the discharge array below hold the "child" observations. The
            // Main arrays that follow hold the normal-condition counterparts, and both sets are
            // toggled together.
            cbaParentsObsChildCanSee.getCheckBoxItem(index).Enabled = enabled;
            cbaParentsObsChildCanSquint.getCheckBoxItem(index).Enabled = enabled;
            cbaParentsObsChildReactToSound.getCheckBoxItem(index).Enabled = enabled;

            cbaParentsObsDischarge.getCheckBoxItem(index).Enabled = enabled;

            // Hovedchecks for normal condition det vil sige i parentheses.
            cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Enabled = enabled;
            cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Enabled = enabled;
            cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Enabled = enabled;
            cbaParentsObsMainDischarge.getCheckBoxItem(index).Enabled = enabled;

            // The range check happens only here, after all eight arrays have already been changed.
            // An index outside 0..3 first calls getCheckBoxItem with that index and then throws.
            switch (index)
            {
                case 0:
                    textBoxAPersonality.Enabled = enabled;
                    break;
                case 1:
                    textBoxBPersonality.Enabled = enabled;
                    break;
                case 2:
                    textBoxCPersonality.Enabled = enabled;

                    break;
                case 3:
                    textBoxDPersonality.Enabled = enabled;
                    break;
                default:
                    // Throws IndexOutOfRangeException for any index beyond 3 (or negative) that
                    // survived the array calls above.
                    throw new IndexOutOfRangeException("Indeks-værdi ligger udenfor tilladte grænser.");
            }
        }
        #endregion // GUI metoder

        #region Oversæt events til delegates

        /// <summary>
        /// The null check means raising the event with no subscribers does nothing instead of
        /// throwing NullReferenceException.
        /// </summary>
        protected void OnBOELEditStarted()
        {
            if (BOELEditingStarted != null) BOELEditingStarted();
        }

        #endregion // Oversæt events til delegates
        #endregion // Privat
        /// <summary>
        /// components is disposed only when disposing is true, that is, on an explicit Dispose
        /// rather than from a finalizer. The base call runs in both cases.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Oversæt BOEL-klasse til GUI / vice versa

        /// <summary>
        /// Fyld data fra team øvelserne ind på GUI.
        /// </summary>
        /// <param name="obj">BOEL rådata for et BOEL testresultat</param>
        /// <param name="idx">BOEL_1 eller BOEL_2</param>
        internal void fillGUI(JournalSchemaBOELDataObject obj, enumBOELType idx)
        {
            // No default case, so a type other than BOEL_1 or BOEL_2 leaves every control
            // unchanged.
            switch(idx)
            {
                case enumBOELType.BOEL_1:
                    // Each score is shown through ToString, so a stored 0 or 1 appears as "0" or
                    // "1". fillDataObj parses that same text back with int.Parse.
                    textBoxConstantBabbling_1.Text = obj.ConstantBabbling.ToString();
                    textBoxContactSmile_1.Text = obj.ContactSmile.ToString();
                    textBoxEyeAxesParallel_1.Text = obj.EyeAxisParallel.ToString();
                    textBoxEyeContact_1.Text = obj.EyeContact.ToString();
                    textBoxFollowsTheMobileWithEyes_1.Text = obj.FollowsMobileWithEyes.ToString();
                    textBoxFollowsTheStickWithEyes_1.Text = obj.FollowsStickWithEyes.ToString();
                    textBoxGraspsForTheStick_1.Text = obj.GraspsForStick.ToString();
                    textBoxHoldsOn_1.Text = obj.HoldsOn.ToString();
                    textBoxPutTheStickInMouth_1.Text = obj.PutsStickInMouth.ToString();
                    textBoxSteadyMovementOfTheHead_1.Text = obj.SteadyMovementOfHead.ToString();
                    textBoxTurnLeftToBell1_1.Text = obj.TurnsLeftForBellNo1.ToString();
                    textBoxTurnRightToBell1_1.Text = obj.TurnsRightForBellNo1.ToString();
                    textBoxTurnLeftToBell2_1.Text = obj.TurnsLeftForBellNo2.ToString();
                    textBoxTurnRightToBell2_1.Text = obj.TurnsRightForBellNo2.ToString();

                    // The two checkboxes are always set as an opposite pair from IsBOELOk. Exactly
                    // one of them ends up checked.
                    if (obj.IsBOELOk)
                    {
                        checkBoxBOEL_OK_1.Checked = true;
                        checkBoxBOEL_NOT_OK_1.Checked = false;
                    }
                    else
                    {
                        checkBoxBOEL_OK_1.Checked = false;
                        checkBoxBOEL_NOT_OK_1.Checked = true;
                    }

                    // The picker takes TestDate directly. fillDataObj reads this picker back into
                    // TestDate.
                    simpleDateTimePickerBOELDate_1.Value = obj.TestDate;

                    break;
                // Mirrors the BOEL_1 branch field for field, but targets the _2 controls.
                case enumBOELType.BOEL_2:
                    textBoxConstantBabbling_2.Text = obj.ConstantBabbling.ToString();
                    textBoxContactSmile_2.Text = obj.ContactSmile.ToString();
                    textBoxEyeAxesParallel_2.Text = obj.EyeAxisParallel.ToString();
                    textBoxEyeContact_2.Text = obj.EyeContact.ToString();
                    textBoxFollowsTheMobileWithEyes_2.Text = obj.FollowsMobileWithEyes.ToString();
                    textBoxFollowsTheStickWithEyes_2.Text = obj.FollowsStickWithEyes.ToString();
                    textBoxGraspsForTheStick_2.Text = obj.GraspsForStick.ToString();
                    textBoxHoldsOn_2.Text = obj.HoldsOn.ToString();
                    textBoxPutTheStickInMouth_2.Text = obj.PutsStickInMouth.ToString();
                    textBoxSteadyMovementOfTheHead_2.Text = obj.SteadyMovementOfHead.ToString();
                    textBoxTurnLeftToBell1_2.Text = obj.TurnsLeftForBellNo1.ToString();
                    textBoxTurnRightToBell1_2.Text = obj.TurnsRightForBellNo1.ToString();
                    textBoxTurnLeftToBell2_2.Text = obj.TurnsLeftForBellNo2.ToString();
                    textBoxTurnRightToBell2_2.Text = obj.TurnsRightForBellNo2.ToString();

                    if (obj.IsBOELOk)
                    {
                        checkBoxBOEL_OK_2.Checked = true;
                        checkBoxBOEL_NOT_OK_2.Checked = false;
                    }
                    else
                    {
                        checkBoxBOEL_OK_2.Checked = false;
                        checkBoxBOEL_NOT_OK_2.Checked = true;
                    }

                    simpleDateTimePickerBOELDate_2.Value = obj.TestDate;

                    break;
            }
        }

        /// <summary>
        /// Fyld data fra UI ud til en BOELDataObject
        /// </summary>
        /// <param name="obj">BOEL rådata for et testresultat</param>
        /// <param name="idx">BOEL_1 eller BOEL_2</param>
        /// <returns>BOELDataObject</returns>
        internal JournalSchemaBOELDataObject fillDataObj(JournalSchemaBOELDataObject obj, enumBOELType idx)
        {
            // Writes into the object the caller passed and returns that same instance. Only the
            // fourteen scores, the date and the type are written, so IsBOELOk keeps whatever value
            // obj already had.
            switch(idx)
            {
                case enumBOELType.BOEL_1:
                    // Trim lets surrounding spaces through, so " 1 " becomes 1. Empty or
                    // non-numeric text makes int.Parse throw FormatException, and the fields
                    // assigned before that point stay changed on obj.
                    obj.ConstantBabbling = int.Parse(textBoxConstantBabbling_1.Text.Trim());
                    obj.ContactSmile = int.Parse(textBoxContactSmile_1.Text.Trim());
                    obj.EyeAxisParallel = int.Parse(textBoxEyeAxesParallel_1.Text.Trim());
                    obj.EyeContact = int.Parse(textBoxEyeContact_1.Text.Trim());
                    obj.FollowsMobileWithEyes = int.Parse(textBoxFollowsTheMobileWithEyes_1.Text.Trim());
                    obj.FollowsStickWithEyes  = int.Parse(textBoxFollowsTheStickWithEyes_1.Text.Trim());
                    obj.GraspsForStick = int.Parse(textBoxGraspsForTheStick_1.Text.Trim());
                    obj.HoldsOn = int.Parse(textBoxHoldsOn_1.Text.Trim());
                    obj.PutsStickInMouth = int.Parse(textBoxPutTheStickInMouth_1.Text.Trim());
                    obj.SteadyMovementOfHead = int.Parse(textBoxSteadyMovementOfTheHead_1.Text.Trim());
                    obj.TurnsLeftForBellNo1 = int.Parse(textBoxTurnLeftToBell1_1.Text.Trim());
                    obj.TurnsRightForBellNo1 = int.Parse(textBoxTurnRightToBell1_1.Text.Trim());
                    obj.TurnsLeftForBellNo2 = int.Parse(textBoxTurnLeftToBell2_1.Text.Trim());
                    obj.TurnsRightForBellNo2 = int.Parse(textBoxTurnRightToBell2_1.Text.Trim());
                    obj.TestDate = simpleDateTimePickerBOELDate_1.Value;
                    // Stamps the object with the group it was read from, so a BOEL_2 read cannot
                    // be mistaken for BOEL_1.
                    obj.BOELTypeAsEnum = idx;
                    break;
                // Same mapping as BOEL_1, reading the _2 controls.
                case enumBOELType.BOEL_2:
                    obj.ConstantBabbling = int.Parse(textBoxConstantBabbling_2.Text.Trim());
                    obj.ContactSmile = int.Parse(textBoxContactSmile_2.Text.Trim());
                    obj.EyeAxisParallel = int.Parse(textBoxEyeAxesParallel_2.Text.Trim());
                    obj.EyeContact = int.Parse(textBoxEyeContact_2.Text.Trim());
                    obj.FollowsMobileWithEyes = int.Parse(textBoxFollowsTheMobileWithEyes_2.Text.Trim());
                    obj.FollowsStickWithEyes = int.Parse(textBoxFollowsTheStickWithEyes_2.Text.Trim());
                    obj.GraspsForStick = int.Parse(textBoxGraspsForTheStick_2.Text.Trim());
                    obj.HoldsOn = int.Parse(textBoxHoldsOn_2.Text.Trim());
                    obj.PutsStickInMouth = int.Parse(textBoxPutTheStickInMouth_2.Text.Trim());
                    obj.SteadyMovementOfHead = int.Parse(textBoxSteadyMovementOfTheHead_2.Text.Trim());
                    obj.TurnsLeftForBellNo1 = int.Parse(textBoxTurnLeftToBell1_2.Text.Trim());
                    obj.TurnsRightForBellNo1 = int.Parse(textBoxTurnRightToBell1_2.Text.Trim());
                    obj.TurnsLeftForBellNo2 = int.Parse(textBoxTurnLeftToBell2_2.Text.Trim());
                    obj.TurnsRightForBellNo2 = int.Parse(textBoxTurnRightToBell2_2.Text.Trim());
                    obj.TestDate = simpleDateTimePickerBOELDate_2.Value;
                    obj.BOELTypeAsEnum = idx;
                    break;
            }
            // An unmatched type returns obj untouched.
            return obj;
        }

        /// <summary>
        /// Fill GUI for one visit from datasource
        /// </summary>
        /// <param name="obj">Data from a particular visit page</param>
        internal void fillGUI(JournalSchemaDevelopmentSchemaDataObject obj, enumVisitationType idx)
        {
            // The enum's int value selects the column in each checkbox array, as in
            // enableCheckBoxColumn.
            int index = (int)idx;

            // Hoved / normale observationer for forældrene
            cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked = !obj.NormalConditionsParentObservationsSound.IsNull && obj.NormalConditionsParentObservationsSound.Value;
            cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked = !obj.AbnormalConditionsParentObservationsSound.IsNull && obj.AbnormalConditionsParentObservationsSound.Value;
            cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked = !obj.NormalConditionsParentObservationsVision.IsNull && obj.NormalConditionsParentObservationsVision.Value;
            cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked = !obj.AbnormalConditionsParentObservationsVision.IsNull && obj.AbnormalConditionsParentObservationsVision.Value;
            cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked = !obj.NormalConditionsParentObservationsSquinting.IsNull && obj.NormalConditionsParentObservationsSquinting.Value;
            cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked = !obj.AbnormalConditionsParentObservationsSquinting.IsNull && obj.AbnormalConditionsParentObservationsSquinting.Value;
            cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked = !obj.NormalConditionsParentObservationsSeparations.IsNull && obj.NormalConditionsParentObservationsSeparations.Value;
            cbaParentsObsDischarge.getCheckBoxItem(index).Checked = !obj.AbnormalConditionsParentObservationsSeparations.IsNull && obj.AbnormalConditionsParentObservationsSeparations.Value;

            // Unlike the checkbox step, which uses the int index, this switch matches the named
            // values A1..D1.
            switch( idx )
            {
                case enumVisitationType.A1:
                    textBoxAPersonality.Text = obj.VisitType;
                    break;
                case enumVisitationType.B1:
                    textBoxBPersonality.Text = obj.VisitType;
                    break;
                case enumVisitationType.C1:
                    textBoxCPersonality.Text = obj.VisitType;
                    break;
                case enumVisitationType.D1:
                    textBoxDPersonality.Text = obj.VisitType;
                    break;
                default:
                    // Any other visit type throws InvalidEnumArgumentException, but only after the
                    // eight checkboxes have already been set for that index.
                    throw new InvalidEnumArgumentException("VisitationType", (int)idx, typeof(enumVisitationType));
            }
        }

        /// <summary>
        /// Put the data from the form into the JournalSchemaDevelopmentSchemaDataObject object
        /// </summary>
        internal JournalSchemaDevelopmentSchemaDataObject fillDataObj(JournalSchemaDevelopmentSchemaDataObject obj, enumVisitationType idx)
        {
            // Uses the same int-to-column mapping as fillGUI, so reading and writing touch the
            // same checkbox column for a visit.
            int index = (int)idx;

            // Casting a plain bool gives a non-null NullableBoolean, so after this method all
            // eight observation fields hold true or false and never null.
            obj.NormalConditionsParentObservationsSound = (NullableBoolean)cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked;
            obj.AbnormalConditionsParentObservationsSound = (NullableBoolean)cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked;

            obj.NormalConditionsParentObservationsVision = (NullableBoolean)cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked;
            obj.AbnormalConditionsParentObservationsVision = (NullableBoolean)cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked;

            obj.NormalConditionsParentObservationsSquinting = (NullableBoolean)cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked;
            obj.AbnormalConditionsParentObservationsSquinting = (NullableBoolean)cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked;

            obj.NormalConditionsParentObservationsSeparations = (NullableBoolean)cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked;
            obj.AbnormalConditionsParentObservationsSeparations = (NullableBoolean)cbaParentsObsDischarge.getCheckBoxItem(index).Checked;

            // The text box is chosen by the named visit values, matching the switch in fillGUI.
            switch (idx)
            {
                case enumVisitationType.A1:
                    // VisitType is taken from the personality box as typed, with no trimming,
                    // unlike the BOEL scores.
                    obj.VisitType = textBoxAPersonality.Text;
                    break;
                case enumVisitationType.B1:
                    obj.VisitType = textBoxBPersonality.Text;
                    break;
                case enumVisitationType.C1:
                    obj.VisitType = textBoxCPersonality.Text;
                    break;
                case enumVisitationType.D1:
                    obj.VisitType = textBoxDPersonality.Text;
                    break;
                default:
                    // The eight observation fields on obj have already been overwritten when this
                    // throws. The caller's object is then left partly updated.
                    throw new InvalidEnumArgumentException("VisitationType", (int)idx, typeof(enumVisitationType));
            }

            // Returns the same instance that was passed in, so callers may ignore the return value
            // or chain on it.
            return obj;
        }

        #endregion // Oversæt BOEL-klasse til GUI / vice versa
    }
}
