/*
 * Writes what one visit column of the development chart's first page shows onto a schema data
 * object. The caller supplies the object and a visitation type. The type picks which of four date
 * pickers supplies the visit date. Its integer value picks which position in every checkbox array
 * is read for the reflex, head, skin and navel, and motor skill flags. The page can therefore fill
 * a separate record for each visit by calling the method once per type.
 */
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
        /// Changes and returns the same object that was passed in, so the caller can use either the
        /// return value or its own reference. A null obj fails on the first assignment. Only the
        /// visit date and the boolean flags are set, and any other members of the object keep their
        /// values.
        /// </summary>
        internal DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject fillDataObj(DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, DevelopmentSchema.enumVisitationType idx)
        {
            // Every checkbox array is indexed by the enum's numeric value, so the enum order has
            // to line up with the arrays' column order. For example, if B1 had value 1, every flag
            // would be read from the second box of its array.
            int idxValue = (int)idx;
            // There is no default branch, so a visitation type other than A1, B1, C1 or D1 leaves
            // VisitationDate unchanged, while the flags are still read at that type's index.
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
            // Every flag is overwritten, so unticked boxes clear values already on the record.
            obj.NormalConditionReflexes = cbaReflexesNormal.getCheckBoxItem(idxValue).Checked;
            obj.Suckling = cbaReflexesSuckling.getCheckBoxItem(idxValue).Checked;
            obj.Searching = cbaReflexesSearching.getCheckBoxItem(idxValue).Checked;
            obj.Walking = cbaReflexesWalking.getCheckBoxItem(idxValue).Checked;
            obj.CreepingCrawling = cbaReflexesCreeping.getCheckBoxItem(idxValue).Checked;
            obj.Grasping = cbaReflexesGrasping.getCheckBoxItem(idxValue).Checked;
            obj.Moro = cbaReflexesMoro.getCheckBoxItem(idxValue).Checked;
            obj.Babinski = cbaReflexesBabinski.getCheckBoxItem(idxValue).Checked;

            // Each group starts with its overall normal flag and then lists the individual
            // findings, all read from the same visit column as the reflexes.
            obj.NormalConditionsHead = cbaHeadNormal.getCheckBoxItem(idxValue).Checked;
            obj.LargeFontanelle = cbaHeadLargeFontanelle.getCheckBoxItem(idxValue).Checked;
            obj.BagesteFontanelle = ctrlCheckBoxArrayHeadBagesteFontanelle.getCheckBoxItem(idxValue).Checked;
            obj.Symmetric = cbaHeadSymmetric.getCheckBoxItem(idxValue).Checked;
            obj.Kraniefurer = ctrlCheckBoxArrayHeadKraniefurer.getCheckBoxItem(idxValue).Checked;
            obj.Craniotabes = cbaHeadCraniotabes.getCheckBoxItem(idxValue).Checked;
            obj.Haematom = ctrlCheckBoxArrayHeadHaematom.getCheckBoxItem(idxValue).Checked;
            obj.Clavikelfraktur = ctrlCheckBoxArrayHeadClavikelfraktur.getCheckBoxItem(idxValue).Checked;
            obj.Torticollis = ctrlCheckBoxArrayHeadTorticollis.getCheckBoxItem(idxValue).Checked;
            

            obj.NormalConditionsSkinNavel = cbaSkinAndNavelNormal.getCheckBoxItem(idxValue).Checked;
            obj.Colours= cbaSkinNavelColours.getCheckBoxItem(idxValue).Checked;
            obj.Gulsot=  ctrlCheckBoxArraySkinNavelGulsot.getCheckBoxItem(idxValue).Checked;
            obj.SkinInDiaperRegion = checkBoxArraySkinNavelSkinAndDiaperRegion.getCheckBoxItem(idxValue).Checked;
            obj.Haemangiom = ctrlCheckBoxArraySkinNavelHaemangiom.getCheckBoxItem(idxValue).Checked;
            obj.Navel = cbaSkinNavelNavel.getCheckBoxItem(idxValue).Checked;
            obj.Troeske=ctrlCheckBoxArraySkinNavelTroeske.getCheckBoxItem(idxValue).Checked;
            obj.DrySkin = cbaSkinNavelDrySkin.getCheckBoxItem(idxValue).Checked;
            obj.Eczema= cbaSkinNavelEczema.getCheckBoxItem(idxValue).Checked;
            obj.CradleCap = cbaSkinNavelCradleCap.getCheckBoxItem(idxValue).Checked;

            // The motor skill milestones are taken from the same column. Unlike the date, none of
            // these flags depends on the switch above.
            obj.NormalConditionsMotorSkills= cbaMotorSkillsNormal.getCheckBoxItem(idxValue).Checked;
            obj.Tonus= ctrlCheckBoxArrayMotorSkillsTonis.getCheckBoxItem(idxValue).Checked;
            obj.HeadControlWhileSitting= ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.getCheckBoxItem(idxValue).Checked;
            obj.MovesThingsBetweenHands= ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.getCheckBoxItem(idxValue).Checked;
            obj.HoldsHeadInMidPosition = cbaMotorSkillsHoldHeadInPos.getCheckBoxItem(idxValue).Checked;
            obj.RaisesHeadAndShouldersInStomachPosition = cbaMotorSkillRaisesHeadInShoulderStomachPos.getCheckBoxItem(idxValue).Checked;
            obj.SupportsSelfOnStretchedArmsInStomachPosition = cbaMotorSkillRestOnStrechedArmsInStomachPos.getCheckBoxItem(idxValue).Checked;
            obj.RollsFromStomachToBack = cbaMotorSkillRollsOverFromStomachToBack.getCheckBoxItem(idxValue).Checked;
            obj.RollsFromBackToStomach = cbaMotorSkillRollsOverFromBackToStomach.getCheckBoxItem(idxValue).Checked;
            obj.PullsUpByArmsFromSittingPosition = cbaMotorSkillPullOneSelfbyArms.getCheckBoxItem(idxValue).Checked;
            obj.StandsOnFlatFoot = cbaMotorSkillStandOnFlatFoot.getCheckBoxItem(idxValue).Checked;
            obj.SitSteadilyWithoutSupport = cbaMotorSkillSitsSteadilyWithoutSupport.getCheckBoxItem(idxValue).Checked;
            obj.IsPreparingToCrawl = cbaMotorSkillIsPreparingToCrawl.getCheckBoxItem(idxValue).Checked;
            obj.IsPreparingToStandUpWithSupport = cbaMotorSkillIsPreparingToStandWithSupport.getCheckBoxItem(idxValue).Checked;
            // Because the argument comes back, the call can be assigned inline, as in obj =
            // fillDataObj(obj, type).
            return obj;
        }
    }
}
