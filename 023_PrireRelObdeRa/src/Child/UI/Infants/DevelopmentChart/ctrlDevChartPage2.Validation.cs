/*
 * Loads and checks one visit column of the page's checkbox arrays for five observation groups:
 * eye-hand coordination, vision, communication, tactile sense and malformations. fillGUI copies a
 * data object's nullable flags into the checkbox at the column given by the visit type. IsValid
 * later reads that same column index and, for each group, uses the matching Show?Dash flag of each
 * array to decide what is examined. IsValid stops at the first group that fails, marks that
 * group's validating label through devChartErrorProvider and returns false. The error provider is
 * cleared at the start of each call, so at most one group's error is shown at a time.
 */
using System.Windows.Forms;
using DevelopmentSchema = PrireRel.ObdeRa.Child.BM.DevelopmentSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage2 : DevChartPageBase
    {
        /// <summary>
        /// Validation logic
        /// </summary>
        public bool IsValid(DevelopmentSchema.enumVisitationType visType)
        {
            // Clearing first removes any mark left by an earlier call. After a true result no
            // label carries an error, and after a false result only the first failing group's
            // label does.
            devChartErrorProvider.Clear();

            // The enum value is used directly as the column index into every checkbox array, so
            // the column that fillGUI filled for this visit type is the one read here.
            int idx = (int)visType;

            // Each case runs the same five group checks in the same order and differs only in
            // which Show?Dash property it reads: A for A1, B for B1, C for C1, D for D1. Any other
            // enum value matches no case and falls through to return true without checking
            // anything.
            switch (visType)
            {
                case DevelopmentSchema.enumVisitationType.A1:
                    // A group is examined only when its Normal array shows the dash for this visit
                    // and its Normal box in this column is unchecked. If Normal is checked, or its
                    // dash is hidden, the whole group is skipped and counts as passed.
                    if (cbaEyeHandCordinationNormal.ShowADash && cbaEyeHandCordinationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        // Each term is true when the detail item is either hidden for this visit
                        // or checked, so the error fires only when all six items are in that
                        // state. Example: Normal is unchecked and all six items show the dash and
                        // are checked, so all six terms are true and the group fails. If
                        // PinserGrasp instead shows the dash and is unchecked, its term is false,
                        // the && chain is false and the group passes.
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowADash && cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowADash && cbaEyeHandConditionSeesHand.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowADash && cbaEyeHandConditionGrasps.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowADash && cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowADash && cbaEyeHandConditionReleases.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowADash && cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx).Checked == false))
                        {
                            // The error is attached to the group's label, not to a checkbox array,
                            // and every group uses the same fixed message.
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            // Returning here skips the remaining groups. When several groups would
                            // fail, only the earliest in the order eye-hand, vision,
                            // communication, touch, malformations is reported.
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowADash && cbaVisionNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        // Vision follows the same rule with five detail items. Example: Normal is
                        // unchecked, and EyeContact, Fixates, both Follows items and Squints are
                        // each checked or hidden. That gives five true terms and an error on the
                        // sight label.
                        if (!(cbaVisionEyeContact.ShowADash && cbaVisionEyeContact.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFixates.ShowADash && cbaVisionFixates.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowADash && cbaVisionFollows90Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowADash && cbaVisionFollows180Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionSquints.ShowADash && cbaVisionSquints.getCheckBoxItem(idx).Checked == false))
                        {
                            // The sight label is marked only after the eye-hand group has passed
                            // or been skipped, because a failing eye-hand group returns earlier.
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowADash && cbaCommunicationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        // Communication has three detail items. The third,
                        // ctrlCheckBoxArrayCommunicationBabblesVaried, gets the same
                        // dash-and-checked test as the cba arrays.
                        if (!(cbaCommunicationSmiles.ShowADash && cbaCommunicationSmiles.getCheckBoxItem(idx).Checked == false)
                            && !(cbaCommunicationBables.ShowADash && cbaCommunicationBables.getCheckBoxItem(idx).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowADash && ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowADash && cbaTaktilSansNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        // Touch has a single detail item. The group fails exactly when
                        // TouchComfort is hidden for this visit or checked, while Normal shows its
                        // dash and is unchecked.
                        if (!(cbaTaktilSansTouchComfort.ShowADash && cbaTaktilSansTouchComfort.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowADash && cbaMalformationsNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        // Malformations checks five detail items with the same pattern and reports
                        // on validatingMalformLabel; it is the last group, so it is reached only
                        // when the four before it passed or were skipped.
                        if (!(cbaMalformationsEars.ShowADash && cbaMalformationsEars.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsEyes.ShowADash && cbaMalformationsEyes.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowADash && cbaMalformationsOralCavity.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsExtremities.ShowADash && cbaMalformationsExtremities.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsGenitals.ShowADash && cbaMalformationsGenitals.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    // Reaching break means all five groups passed or were skipped for A1, and
                    // control goes on to return true.
                    break;
                // B1 repeats the A1 checks with ShowBDash in place of ShowADash; the labels, items
                // and group order are the same.
                case DevelopmentSchema.enumVisitationType.B1:
                    // Here idx is the B1 column, so Checked values come from that column, while
                    // whether an item counts comes from the B dash flags.
                    if (cbaEyeHandCordinationNormal.ShowBDash && cbaEyeHandCordinationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowBDash && cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowBDash && cbaEyeHandConditionSeesHand.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowBDash && cbaEyeHandConditionGrasps.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowBDash && cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowBDash && cbaEyeHandConditionReleases.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowBDash && cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowBDash && cbaVisionNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowBDash && cbaVisionEyeContact.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFixates.ShowBDash && cbaVisionFixates.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowBDash && cbaVisionFollows90Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowBDash && cbaVisionFollows180Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionSquints.ShowBDash && cbaVisionSquints.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowBDash && cbaCommunicationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowBDash && cbaCommunicationSmiles.getCheckBoxItem(idx).Checked == false)
                            && !(cbaCommunicationBables.ShowBDash && cbaCommunicationBables.getCheckBoxItem(idx).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowBDash && ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowBDash && cbaTaktilSansNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowBDash && cbaTaktilSansTouchComfort.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowBDash && cbaMalformationsNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowBDash && cbaMalformationsEars.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsEyes.ShowBDash && cbaMalformationsEyes.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowBDash && cbaMalformationsOralCavity.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsExtremities.ShowBDash && cbaMalformationsExtremities.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsGenitals.ShowBDash && cbaMalformationsGenitals.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
                // C1 repeats the checks with ShowCDash deciding, for each group and each detail
                // item, whether it takes part.
                case DevelopmentSchema.enumVisitationType.C1:
                    if (cbaEyeHandCordinationNormal.ShowCDash && cbaEyeHandCordinationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowCDash && cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowCDash && cbaEyeHandConditionSeesHand.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowCDash && cbaEyeHandConditionGrasps.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowCDash && cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowCDash && cbaEyeHandConditionReleases.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowCDash && cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowCDash && cbaVisionNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowCDash && cbaVisionEyeContact.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFixates.ShowCDash && cbaVisionFixates.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowCDash && cbaVisionFollows90Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowCDash && cbaVisionFollows180Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionSquints.ShowCDash && cbaVisionSquints.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowCDash && cbaCommunicationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowCDash && cbaCommunicationSmiles.getCheckBoxItem(idx).Checked == false)
                            && !(cbaCommunicationBables.ShowCDash && cbaCommunicationBables.getCheckBoxItem(idx).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowCDash && ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowCDash && cbaTaktilSansNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowCDash && cbaTaktilSansTouchComfort.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowCDash && cbaMalformationsNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowCDash && cbaMalformationsEars.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsEyes.ShowCDash && cbaMalformationsEyes.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowCDash && cbaMalformationsOralCavity.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsExtremities.ShowCDash && cbaMalformationsExtremities.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsGenitals.ShowCDash && cbaMalformationsGenitals.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
                // D1 repeats the checks with ShowDDash. It is the last case, so visit types other
                // than the four listed are never validated.
                case DevelopmentSchema.enumVisitationType.D1:
                    if (cbaEyeHandCordinationNormal.ShowDDash && cbaEyeHandCordinationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowDDash && cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowDDash && cbaEyeHandConditionSeesHand.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowDDash && cbaEyeHandConditionGrasps.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowDDash && cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowDDash && cbaEyeHandConditionReleases.getCheckBoxItem(idx).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowDDash && cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowDDash && cbaVisionNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowDDash && cbaVisionEyeContact.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFixates.ShowDDash && cbaVisionFixates.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowDDash && cbaVisionFollows90Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowDDash && cbaVisionFollows180Deg.getCheckBoxItem(idx).Checked == false)
                            && !(cbaVisionSquints.ShowDDash && cbaVisionSquints.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowDDash && cbaCommunicationNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowDDash && cbaCommunicationSmiles.getCheckBoxItem(idx).Checked == false)
                            && !(cbaCommunicationBables.ShowDDash && cbaCommunicationBables.getCheckBoxItem(idx).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowDDash && ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowDDash && cbaTaktilSansNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowDDash && cbaTaktilSansTouchComfort.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowDDash && cbaMalformationsNormal.getCheckBoxItem(idx).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowDDash && cbaMalformationsEars.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsEyes.ShowDDash && cbaMalformationsEyes.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowDDash && cbaMalformationsOralCavity.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsExtremities.ShowDDash && cbaMalformationsExtremities.getCheckBoxItem(idx).Checked == false)
                            && !(cbaMalformationsGenitals.ShowDDash && cbaMalformationsGenitals.getCheckBoxItem(idx).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
            }


            // Reached after a case ends with break or when no case matched. No error is set on
            // this path because the provider was cleared at the start.
            return true;
        }

        /// <summary>
        /// Blanks the Text of the five labels that IsValid uses as error anchors, one per group.
        /// Error marks are held by devChartErrorProvider and are not cleared here.
        /// </summary>
        internal void setValidatingLabels()
        {
            this.validatingCommunicationLabel.Text = "";
            this.validatingHandEyeCoordinationLabel.Text = "";
            this.validatingMalformLabel.Text = "";
            this.validatingSightLabel.Text = "";
            this.validatingTactileSenseLabel.Text = "";
        }

        /// <summary>
        /// Validating handler that runs the A1 checks whatever visit column is being edited.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The boolean result is discarded and e.Cancel is left unchanged, so validation does
            // not block the focus change. The only effect is the error mark IsValid may set on a
            // label.
            this.IsValid(DevelopmentSchema.enumVisitationType.A1);
        }

        /// <summary>
        /// Releases the components container only on explicit disposal, then lets the base class
        /// release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // When disposing is false, components is not touched. The null check skips disposal
            // when the container was never created.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // base.Dispose runs on both paths, so the base class cleanup happens whether or not
            // components was disposed.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Copies one visit's flags from the data object into the checkbox at that visit's column
        /// of every array on this page. Other columns keep whatever state they had.
        /// </summary>
        internal void fillGUI(DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, DevelopmentSchema.enumVisitationType idx)
        {
            // Same enum-to-index conversion as IsValid, so the column written here is the one
            // IsValid reads for the same visit type.
            int idxINT = (int)idx;

            // Each line maps a null stored value to unchecked. The && short-circuits, so the bool
            // cast runs only when the value is not null. Example: a null
            // NormalConditionsEyeHandCoordination gives false, and a stored true gives true.
            cbaEyeHandCordinationNormal.getCheckBoxItem(idxINT).Checked = !obj.NormalConditionsEyeHandCoordination.IsNull && (bool)obj.NormalConditionsEyeHandCoordination;
            cbaEyeHandConditionSeesHand.getCheckBoxItem(idxINT).Checked = !obj.SeesHand.IsNull && (bool)obj.SeesHand;
            cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idxINT).Checked = !obj.PutsHandInMouth.IsNull && (bool)obj.PutsHandInMouth;
            cbaEyeHandConditionGrasps.getCheckBoxItem(idxINT).Checked = !obj.Grasps.IsNull && (bool)obj.Grasps;
            cbaEyeHandConditionHoldsOn.getCheckBoxItem(idxINT).Checked = !obj.HoldsOn.IsNull && (bool)obj.HoldsOn;
            cbaEyeHandConditionReleases.getCheckBoxItem(idxINT).Checked = !obj.Releases.IsNull && (bool)obj.Releases;
            cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idxINT).Checked = !obj.PincerGrip.IsNull && (bool)obj.PincerGrip;

            // Vision flags fill the Normal box, which decides whether the vision group is
            // examined, and the five items IsValid checks under the sight label.
            cbaVisionNormal.getCheckBoxItem(idxINT).Checked = !obj.NormalConditionsVision.IsNull && (bool)obj.NormalConditionsVision;
            cbaVisionEyeContact.getCheckBoxItem(idxINT).Checked = !obj.EyeContact.IsNull && (bool)obj.EyeContact;
            cbaVisionFixates.getCheckBoxItem(idxINT).Checked = !obj.Fixates.IsNull && (bool)obj.Fixates;
            cbaVisionFollows90Deg.getCheckBoxItem(idxINT).Checked = !obj.Follows90Degree.IsNull && (bool)obj.Follows90Degree;
            cbaVisionFollows180Deg.getCheckBoxItem(idxINT).Checked = !obj.Follows180Degree.IsNull && (bool)obj.Follows180Degree;
            cbaVisionSquints.getCheckBoxItem(idxINT).Checked = !obj.Squints.IsNull && (bool)obj.Squints;

            // Communication flags fill the Normal box and the three detail items of that group.
            cbaCommunicationNormal.getCheckBoxItem(idxINT).Checked = !obj.NormalConditionsCommunication.IsNull && (bool)obj.NormalConditionsCommunication;
            cbaCommunicationSmiles.getCheckBoxItem(idxINT).Checked = !obj.Smiles.IsNull && (bool)obj.Smiles;
            cbaCommunicationBables.getCheckBoxItem(idxINT).Checked = !obj.Babbles.IsNull && (bool)obj.Babbles;
            // BabblesVaried is tested with HasValue instead of IsNull, with the same result: no
            // value leaves the box unchecked, otherwise its bool decides.
            ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idxINT).Checked = obj.BabblesVaried.HasValue && (bool)obj.BabblesVaried;

            // Tactile sense has only the Normal box and one detail item, matching the single-item
            // check in IsValid.
            cbaTaktilSansNormal.getCheckBoxItem(idxINT).Checked = !obj.NormalConditionsTactileSense.IsNull && (bool)obj.NormalConditionsTactileSense;
            cbaTaktilSansTouchComfort.getCheckBoxItem(idxINT).Checked = !obj.TouchIsComfort.IsNull && (bool)obj.TouchIsComfort;

            // Malformation flags come last. As in IsValid, the Normal box decides whether the five
            // detail boxes are examined at all.
            cbaMalformationsNormal.getCheckBoxItem(idxINT).Checked = !obj.NormalConditionsMalformations.IsNull && (bool)obj.NormalConditionsMalformations;
            cbaMalformationsEars.getCheckBoxItem(idxINT).Checked = !obj.Ears.IsNull && (bool)obj.Ears;
            cbaMalformationsEyes.getCheckBoxItem(idxINT).Checked = !obj.Eyes.IsNull && (bool)obj.Eyes;
            cbaMalformationsOralCavity.getCheckBoxItem(idxINT).Checked = !obj.OralCavity.IsNull && (bool)obj.OralCavity;
            cbaMalformationsExtremities.getCheckBoxItem(idxINT).Checked = !obj.Extremities.IsNull && (bool)obj.Extremities;
            cbaMalformationsGenitals.getCheckBoxItem(idxINT).Checked = !obj.Genitals.IsNull && (bool)obj.Genitals;
        }
    }
}
