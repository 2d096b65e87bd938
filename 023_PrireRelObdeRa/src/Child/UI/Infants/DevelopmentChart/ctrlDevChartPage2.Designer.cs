using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage2 : DevChartPageBase
    {
        /// <summary>
        /// Fill inn in the DataObj
        /// </summary>
        internal BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject fillDataObj(BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, BM.DevelopmentSchema.enumVisitationType idx)
        {
            int index = (int)idx;

            obj.NormalConditionsEyeHandCoordination = ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(index)).Checked;
            obj.SeesHand = ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(index)).Checked;
            obj.PutsHandInMouth = ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(index)).Checked;
            obj.Grasps = ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(index)).Checked;
            obj.HoldsOn = ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(index)).Checked;
            obj.Releases = ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(index)).Checked;
            obj.PincerGrip = ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsVision = ((CheckBox)cbaVisionNormal.getCheckBoxItem(index)).Checked;
            obj.EyeContact = ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(index)).Checked;
            obj.Fixates = ((CheckBox)cbaVisionFixates.getCheckBoxItem(index)).Checked;
            obj.Follows90Degree = ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(index)).Checked;
            obj.Follows180Degree = ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(index)).Checked;
            obj.Squints = ((CheckBox)cbaVisionSquints.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsCommunication = ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(index)).Checked;
            obj.Smiles = ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(index)).Checked;
            obj.Babbles = ((CheckBox)cbaCommunicationBables.getCheckBoxItem(index)).Checked;
            obj.BabblesVaried = ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsTactileSense = ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(index)).Checked;
            obj.TouchIsComfort = ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsMalformations = ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(index)).Checked;
            obj.Ears = ((CheckBox)cbaMalformationsEars.getCheckBoxItem(index)).Checked;
            obj.Eyes = ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(index)).Checked;
            obj.OralCavity = ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(index)).Checked;
            obj.Extremities = ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(index)).Checked;
            obj.Genitals = ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(index)).Checked;

            return obj;
        }

    }
}
