/*
 * Creates a development-schema row for the A1 visit type with a fixed set of milestone and finding
 * flags cleared. The base constructor runs first, then the visit type key is set, then each listed
 * flag is set to false; properties not listed keep whatever the base class gives them.
 */
using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    /// <summary>
    /// One row of the database table is represented in an object of this class.
    /// </summary>
    public class JournalSchemaDevelopmentSchemaDataObjectA1 : JournalSchemaDevelopmentSchemaDataObject
    {
        /// <summary>
        /// Initializes a new instance of this class.
        /// </summary>
        public JournalSchemaDevelopmentSchemaDataObjectA1()
            : base()
        {
            // This runs after the base constructor, so the A1 key overrides any visit type the
            // base may have set.
            ControlVisitType = CONST_VISITATION_TYPE_KEY_A1;
            // The cleared set differs per visit type: A1 clears HoldsHeadInMidPosition, Fixates,
            // Follows90Degree and Smiles, which B1 leaves alone, and does not touch Ears, Eyes,
            // OralCavity, Extremities or Genitals.
            this.HoldsHeadInMidPosition= false;
            this.RaisesHeadAndShouldersInStomachPosition = false;
            this.SupportsSelfOnStretchedArmsInStomachPosition= false;
            this.RollsFromStomachToBack= false;
            this.RollsFromBackToStomach = false;
            this.PullsUpByArmsFromSittingPosition = false;
            this.StandsOnFlatFoot = false;
            this.IsPreparingToCrawl = false;
            this.IsPreparingToStandUpWithSupport = false;
            this.SitSteadilyWithoutSupport = false;
            this.NormalConditionsMotorSkills = false;
            this.Craniotabes = false;
            this.PutsHandInMouth = false;
            this.SeesHand = false;
            this.Grasps = false;
            this.HoldsOn = false;
            this.Releases = false;
            this.PincerGrip = false;
            this.Fixates =false;
            this.Follows90Degree = false;
            this.Follows180Degree =false;
            this.Squints = false;
            this.BabblesVaried= false;
            this.Babbles = false;
            this.Smiles = false;
            this.AbnormalConditionsParentObservationsSquinting= false;
        }
    }
}
