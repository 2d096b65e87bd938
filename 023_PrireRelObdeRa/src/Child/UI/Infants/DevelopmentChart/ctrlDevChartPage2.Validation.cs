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
            // Returns false for the first area that fails and puts the error on that area's label.
            // Returns true otherwise. Areas are checked in a fixed order: hand-eye, vision,
            // communication, touch, malformations.
            devChartErrorProvider.Clear();

            // The visit type's integer value is the column index passed to getCheckBoxItem. Each
            // visit therefore reads its own column of every checkbox row. The enum order must
            // match the column order.
            int idx = (int)visType;

            // Only A1 to D1 have a case. Any other value skips all checks and returns true.
            switch ((DevelopmentSchema.enumVisitationType)(idx))
            {
                // A1 reads the ShowADash flags, B1 ShowBDash, C1 ShowCDash and D1 ShowDDash. The
                // four cases are otherwise identical, so a change to one area must be made in all
                // four.
                case DevelopmentSchema.enumVisitationType.A1:
                    // An area is checked only when its normal box is shown for this column and
                    // left unticked. If the normal box is hidden or ticked, the area is skipped.
                    if (cbaEyeHandCordinationNormal.ShowADash && ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        // Each term is true when that finding is hidden or ticked. The error fires
                        // only if all six terms are true, so a single shown, unticked finding lets
                        // the area pass. For example, SeesHand shown and unticked gives no error,
                        // but all six ticked or hidden gives the error.
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowADash && ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowADash && ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowADash && ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowADash && ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowADash && ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowADash && ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx)).Checked == false))
                        {
                            // The method returns here, so the later areas are not checked. Only
                            // this label gets an error in the call.
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowADash && ((CheckBox)cbaVisionNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        // Same rule for vision across five findings. The error fires only if none
                        // of them is both shown and unticked.
                        if (!(cbaVisionEyeContact.ShowADash && ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFixates.ShowADash && ((CheckBox)cbaVisionFixates.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowADash && ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowADash && ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionSquints.ShowADash && ((CheckBox)cbaVisionSquints.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowADash && ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        // Communication has three findings. The third is a differently named
                        // control but follows the same Show flag and column rule.
                        if (!(cbaCommunicationSmiles.ShowADash && ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaCommunicationBables.ShowADash && ((CheckBox)cbaCommunicationBables.getCheckBoxItem(idx)).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowADash && ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowADash && ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        // Touch has one finding. The error fires when TouchComfort is hidden or
                        // ticked for this column.
                        if (!(cbaTaktilSansTouchComfort.ShowADash && ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowADash && ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        // Malformations has five findings with the same rule. This is the last
                        // area checked, so reaching its end means the visit passes.
                        if (!(cbaMalformationsEars.ShowADash && ((CheckBox)cbaMalformationsEars.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsEyes.ShowADash && ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowADash && ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsExtremities.ShowADash && ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsGenitals.ShowADash && ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
                // Same checks as A1, using ShowBDash for the B1 column.
                case DevelopmentSchema.enumVisitationType.B1:
                    if (cbaEyeHandCordinationNormal.ShowBDash && ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowBDash && ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowBDash && ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowBDash && ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowBDash && ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowBDash && ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowBDash && ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowBDash && ((CheckBox)cbaVisionNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowBDash && ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFixates.ShowBDash && ((CheckBox)cbaVisionFixates.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowBDash && ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowBDash && ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionSquints.ShowBDash && ((CheckBox)cbaVisionSquints.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowBDash && ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowBDash && ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaCommunicationBables.ShowBDash && ((CheckBox)cbaCommunicationBables.getCheckBoxItem(idx)).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowBDash && ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowBDash && ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowBDash && ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowBDash && ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowBDash && ((CheckBox)cbaMalformationsEars.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsEyes.ShowBDash && ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowBDash && ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsExtremities.ShowBDash && ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsGenitals.ShowBDash && ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
                // Same checks as A1, using ShowCDash for the C1 column.
                case DevelopmentSchema.enumVisitationType.C1:
                    if (cbaEyeHandCordinationNormal.ShowCDash && ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowCDash && ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowCDash && ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowCDash && ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowCDash && ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowCDash && ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowCDash && ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowCDash && ((CheckBox)cbaVisionNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowCDash && ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFixates.ShowCDash && ((CheckBox)cbaVisionFixates.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowCDash && ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowCDash && ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionSquints.ShowCDash && ((CheckBox)cbaVisionSquints.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowCDash && ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowCDash && ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaCommunicationBables.ShowCDash && ((CheckBox)cbaCommunicationBables.getCheckBoxItem(idx)).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowCDash && ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowCDash && ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowCDash && ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowCDash && ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowCDash && ((CheckBox)cbaMalformationsEars.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsEyes.ShowCDash && ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowCDash && ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsExtremities.ShowCDash && ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsGenitals.ShowCDash && ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
                // Same checks as A1, using ShowDDash for the D1 column.
                case DevelopmentSchema.enumVisitationType.D1:
                    if (cbaEyeHandCordinationNormal.ShowDDash && ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaEyeHandConditionPutHandsInMouth.ShowDDash && ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionSeesHand.ShowDDash && ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionGrasps.ShowDDash && ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionHoldsOn.ShowDDash && ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionReleases.ShowDDash && ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaEyeHandConditionPinserGrasp.ShowDDash && ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingHandEyeCoordinationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //vision
                    if (cbaVisionNormal.ShowDDash && ((CheckBox)cbaVisionNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaVisionEyeContact.ShowDDash && ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFixates.ShowDDash && ((CheckBox)cbaVisionFixates.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows90Deg.ShowDDash && ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionFollows180Deg.ShowDDash && ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaVisionSquints.ShowDDash && ((CheckBox)cbaVisionSquints.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingSightLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //communication
                    if (cbaCommunicationNormal.ShowDDash && ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaCommunicationSmiles.ShowDDash && ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaCommunicationBables.ShowDDash && ((CheckBox)cbaCommunicationBables.getCheckBoxItem(idx)).Checked == false)
                            && !(ctrlCheckBoxArrayCommunicationBabblesVaried.ShowDDash && ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingCommunicationLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //touch
                    if (cbaTaktilSansNormal.ShowDDash && ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaTaktilSansTouchComfort.ShowDDash && ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingTactileSenseLabel, "Mangler at udfylde");
                            return false;
                        }
                    }

                    //malformations
                    if (cbaMalformationsNormal.ShowDDash && ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(idx)).Checked == false)
                    {
                        if (!(cbaMalformationsEars.ShowDDash && ((CheckBox)cbaMalformationsEars.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsEyes.ShowDDash && ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsOralCavity.ShowDDash && ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsExtremities.ShowDDash && ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(idx)).Checked == false)
                            && !(cbaMalformationsGenitals.ShowDDash && ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(idx)).Checked == false))
                        {
                            devChartErrorProvider.SetError(this.validatingMalformLabel, "Mangler at udfylde");
                            return false;
                        }
                    }
                    break;
            }


            // Reached when every shown area passes, or when the visit type has no case.
            return true;
        }

        /// <summary>
        /// Empties the text of the five labels that the error provider attaches to. The error
        /// provider's own error state is not touched here.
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
        /// Always validates the A1 column, whatever visit is being edited. The result is discarded
        /// and e.Cancel is never set, so focus is not held back by this handler.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            this.IsValid(DevelopmentSchema.enumVisitationType.A1);
        }

        protected override void Dispose(bool disposing)
        {
            // components can be null when the designer added no components, so it is disposed only
            // when present and only on an explicit dispose.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Writes one visit column from the record and leaves the other columns unchanged. A null
        /// field leaves its box unticked. The bool cast runs only after the null test, so a null
        /// value never reaches it. BabblesVaried is tested with HasValue instead of IsNull, with
        /// the same effect.
        /// </summary>
        internal void fillGUI(DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, DevelopmentSchema.enumVisitationType idx)
        {
            // The same integer-to-column mapping as in IsValid. The enum value must be a valid
            // column index for every checkbox row.
            int idxINT = (int)idx;

            ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(idxINT)).Checked = !obj.NormalConditionsEyeHandCoordination.IsNull && (bool)obj.NormalConditionsEyeHandCoordination;
            ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(idxINT)).Checked = !obj.SeesHand.IsNull && (bool)obj.SeesHand;
            ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idxINT)).Checked = !obj.PutsHandInMouth.IsNull && (bool)obj.PutsHandInMouth;
            ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(idxINT)).Checked = !obj.Grasps.IsNull && (bool)obj.Grasps;
            ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(idxINT)).Checked = !obj.HoldsOn.IsNull && (bool)obj.HoldsOn;
            ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(idxINT)).Checked = !obj.Releases.IsNull && (bool)obj.Releases;
            ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idxINT)).Checked = !obj.PincerGrip.IsNull && (bool)obj.PincerGrip;

            ((CheckBox)cbaVisionNormal.getCheckBoxItem(idxINT)).Checked = !obj.NormalConditionsVision.IsNull && (bool)obj.NormalConditionsVision;
            ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(idxINT)).Checked = !obj.EyeContact.IsNull && (bool)obj.EyeContact;
            ((CheckBox)cbaVisionFixates.getCheckBoxItem(idxINT)).Checked = !obj.Fixates.IsNull && (bool)obj.Fixates;
            ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(idxINT)).Checked = !obj.Follows90Degree.IsNull && (bool)obj.Follows90Degree;
            ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(idxINT)).Checked = !obj.Follows180Degree.IsNull && (bool)obj.Follows180Degree;
            ((CheckBox)cbaVisionSquints.getCheckBoxItem(idxINT)).Checked = !obj.Squints.IsNull && (bool)obj.Squints;

            ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(idxINT)).Checked = !obj.NormalConditionsCommunication.IsNull && (bool)obj.NormalConditionsCommunication;
            ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(idxINT)).Checked = !obj.Smiles.IsNull && (bool)obj.Smiles;
            ((CheckBox)cbaCommunicationBables.getCheckBoxItem(idxINT)).Checked = !obj.Babbles.IsNull && (bool)obj.Babbles;
            ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idxINT)).Checked = obj.BabblesVaried.HasValue && (bool)obj.BabblesVaried;

            ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(idxINT)).Checked = !obj.NormalConditionsTactileSense.IsNull && (bool)obj.NormalConditionsTactileSense;
            ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(idxINT)).Checked = !obj.TouchIsComfort.IsNull && (bool)obj.TouchIsComfort;

            ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(idxINT)).Checked = !obj.NormalConditionsMalformations.IsNull && (bool)obj.NormalConditionsMalformations;
            ((CheckBox)cbaMalformationsEars.getCheckBoxItem(idxINT)).Checked = !obj.Ears.IsNull && (bool)obj.Ears;
            ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(idxINT)).Checked = !obj.Eyes.IsNull && (bool)obj.Eyes;
            ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(idxINT)).Checked = !obj.OralCavity.IsNull && (bool)obj.OralCavity;
            ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(idxINT)).Checked = !obj.Extremities.IsNull && (bool)obj.Extremities;
            ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(idxINT)).Checked = !obj.Genitals.IsNull && (bool)obj.Genitals;
        }
    }
}
