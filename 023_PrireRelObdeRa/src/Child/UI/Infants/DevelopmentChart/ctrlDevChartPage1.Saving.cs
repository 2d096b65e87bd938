namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    using PrireRel.ObdeRa.Child.BM;
    using System.Windows.Forms;
    using PrireRel.ObdeRa;
    using log4net;
    using DevelopmentSchema = PrireRel.ObdeRa.Child.BM.DevelopmentSchema;

    public partial class ctrlDevChartPage1 : DevChartPageBase
    {
        /// <summary>
        /// Copies one visit's findings from this page into the given record and returns that same
        /// record. The enum value picks both the date picker and the checkbox column, so every
        /// array here must hold one item per visit type.
        /// </summary>
        internal DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject fillDataObj(DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, DevelopmentSchema.enumVisitationType idx)
        {
            // The enum's numeric value is used as the index into each checkbox array. Reordering
            // or renumbering the enum members shifts which column is read.
            int idxValue = (int)idx;
            // A value other than A1 to D1 matches no case. The date on the record is then left as
            // it was, while the checkbox reads below still run with that index.
            switch (idx)
            {
                case DevelopmentSchema.enumVisitationType.A1:
                    obj.VisitationDate = this.simpleDateTimePickerVisitationDateA1.Value;
                    break;
                case DevelopmentSchema.enumVisitationType.B1:
                    obj.VisitationDate = this.simpleDateTimePickerVisitationDateB1.Value;
                    break;
                case DevelopmentSchema.enumVisitationType.C1:
                    obj.VisitationDate = this.simpleDateTimePickerVisitationDateC1.Value;
                    break;
                case DevelopmentSchema.enumVisitationType.D1:
                    obj.VisitationDate = this.simpleDateTimePickerVisitationDateD1.Value;
                    break;
            }
            // Each cast to CheckBox throws InvalidCastException if an array holds any other
            // control at this index. Every flag is overwritten, so unticked boxes clear values
            // already on the record.
            obj.NormalConditionReflexes = ((CheckBox)cbaReflexesNormal.getCheckBoxItem(idxValue)).Checked;
            obj.Suckling = ((CheckBox)cbaReflexesSuckling.getCheckBoxItem(idxValue)).Checked;
            obj.Searching = ((CheckBox)cbaReflexesSearching.getCheckBoxItem(idxValue)).Checked;
            obj.Walking = ((CheckBox)cbaReflexesWalking.getCheckBoxItem(idxValue)).Checked;
            obj.CreepingCrawling = ((CheckBox)cbaReflexesCreeping.getCheckBoxItem(idxValue)).Checked;
            obj.Grasping = ((CheckBox)cbaReflexesGrasping.getCheckBoxItem(idxValue)).Checked;
            obj.Moro = ((CheckBox)cbaReflexesMoro.getCheckBoxItem(idxValue)).Checked;
            obj.Babinski = ((CheckBox)cbaReflexesBabinski.getCheckBoxItem(idxValue)).Checked;

            obj.NormalConditionsHead = ((CheckBox)cbaHeadNormal.getCheckBoxItem(idxValue)).Checked;
            obj.LargeFontanelle = ((CheckBox)cbaHeadLargeFontanelle.getCheckBoxItem(idxValue)).Checked;
            // The ctrlCheckBoxArray and checkBoxArray fields are read the same way as the cba
            // fields. Only the field names differ.
            obj.BagesteFontanelle = ((CheckBox)ctrlCheckBoxArrayHeadBagesteFontanelle.getCheckBoxItem(idxValue)).Checked;
            obj.Symmetric = ((CheckBox)cbaHeadSymmetric.getCheckBoxItem(idxValue)).Checked;
            obj.Kraniefurer = ((CheckBox)ctrlCheckBoxArrayHeadKraniefurer.getCheckBoxItem(idxValue)).Checked;
            obj.Craniotabes = ((CheckBox)cbaHeadCraniotabes.getCheckBoxItem(idxValue)).Checked;
            obj.Haematom = ((CheckBox)ctrlCheckBoxArrayHeadHaematom.getCheckBoxItem(idxValue)).Checked;
            obj.Clavikelfraktur = ((CheckBox)ctrlCheckBoxArrayHeadClavikelfraktur.getCheckBoxItem(idxValue)).Checked;
            obj.Torticollis = ((CheckBox)ctrlCheckBoxArrayHeadTorticollis.getCheckBoxItem(idxValue)).Checked;
            

            // Skin and navel flags are read from the same visit column as the head and reflex
            // flags above.
            obj.NormalConditionsSkinNavel = ((CheckBox)cbaSkinAndNavelNormal.getCheckBoxItem(idxValue)).Checked;
            obj.Colours= ((CheckBox)cbaSkinNavelColours.getCheckBoxItem(idxValue)).Checked;
            obj.Gulsot=  ((CheckBox)ctrlCheckBoxArraySkinNavelGulsot.getCheckBoxItem(idxValue)).Checked;
            obj.SkinInDiaperRegion = ((CheckBox)checkBoxArraySkinNavelSkinAndDiaperRegion.getCheckBoxItem(idxValue)).Checked;
            obj.Haemangiom = ((CheckBox)ctrlCheckBoxArraySkinNavelHaemangiom.getCheckBoxItem(idxValue)).Checked;
            obj.Navel = ((CheckBox)cbaSkinNavelNavel.getCheckBoxItem(idxValue)).Checked;
            obj.Troeske=((CheckBox)ctrlCheckBoxArraySkinNavelTroeske.getCheckBoxItem(idxValue)).Checked;
            obj.DrySkin = ((CheckBox)cbaSkinNavelDrySkin.getCheckBoxItem(idxValue)).Checked;
            obj.Eczema= ((CheckBox)cbaSkinNavelEczema.getCheckBoxItem(idxValue)).Checked;
            obj.CradleCap = ((CheckBox)cbaSkinNavelCradleCap.getCheckBoxItem(idxValue)).Checked;

            // The motor skills group starts here. As with every group, its Normal box is copied as
            // a separate flag and does not override the specific findings.
            obj.NormalConditionsMotorSkills= ((CheckBox)cbaMotorSkillsNormal.getCheckBoxItem(idxValue)).Checked;
            obj.Tonus= ((CheckBox)ctrlCheckBoxArrayMotorSkillsTonis.getCheckBoxItem(idxValue)).Checked;
            obj.HeadControlWhileSitting= ((CheckBox)ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.getCheckBoxItem(idxValue)).Checked;
            obj.MovesThingsBetweenHands= ((CheckBox)ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.getCheckBoxItem(idxValue)).Checked;
            obj.HoldsHeadInMidPosition = ((CheckBox)cbaMotorSkillsHoldHeadInPos.getCheckBoxItem(idxValue)).Checked;
            obj.RaisesHeadAndShouldersInStomachPosition = ((CheckBox)cbaMotorSkillRaisesHeadInShoulderStomachPos.getCheckBoxItem(idxValue)).Checked;
            obj.SupportsSelfOnStretchedArmsInStomachPosition = ((CheckBox)cbaMotorSkillRestOnStrechedArmsInStomachPos.getCheckBoxItem(idxValue)).Checked;
            obj.RollsFromStomachToBack = ((CheckBox)cbaMotorSkillRollsOverFromStomachToBack.getCheckBoxItem(idxValue)).Checked;
            obj.RollsFromBackToStomach = ((CheckBox)cbaMotorSkillRollsOverFromBackToStomach.getCheckBoxItem(idxValue)).Checked;
            obj.PullsUpByArmsFromSittingPosition = ((CheckBox)cbaMotorSkillPullOneSelfbyArms.getCheckBoxItem(idxValue)).Checked;
            obj.StandsOnFlatFoot = ((CheckBox)cbaMotorSkillStandOnFlatFoot.getCheckBoxItem(idxValue)).Checked;
            obj.SitSteadilyWithoutSupport = ((CheckBox)cbaMotorSkillSitsSteadilyWithoutSupport.getCheckBoxItem(idxValue)).Checked;
            obj.IsPreparingToCrawl = ((CheckBox)cbaMotorSkillIsPreparingToCrawl.getCheckBoxItem(idxValue)).Checked;
            obj.IsPreparingToStandUpWithSupport = ((CheckBox)cbaMotorSkillIsPreparingToStandWithSupport.getCheckBoxItem(idxValue)).Checked;
            // The caller's object is filled in place and also returned.
            return obj;
        }
    }
}
