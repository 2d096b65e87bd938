/*
 * Creates a development-schema row for the B1 visit type. After the base constructor, it sets the
 * B1 visit key and clears a fixed list of flags to false, leaving all other properties as the base
 * class sets them.
 */
using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    /// <summary>
    /// One row of the database table is represented in an object of this class.
    /// </summary>
    public class JournalSchemaDevelopmentSchemaDataObjectB1 : JournalSchemaDevelopmentSchemaDataObject
    {
        /// <summary>
        /// Initializes a new instance of this class.
        /// </summary>
        public JournalSchemaDevelopmentSchemaDataObjectB1()
            : base()
        {
            // This is set after base() has finished, so the B1 key replaces any visit type
            // assigned there.
            ControlVisitType = CONST_VISITATION_TYPE_KEY_B1;
            this.RaisesHeadAndShouldersInStomachPosition = false;
            this.SupportsSelfOnStretchedArmsInStomachPosition = false;
            this.RollsFromStomachToBack = false;
            this.RollsFromBackToStomach = false;
            this.PullsUpByArmsFromSittingPosition = false;
            this.StandsOnFlatFoot = false;
            this.IsPreparingToCrawl = false;
            this.IsPreparingToStandUpWithSupport = false;
            this.SitSteadilyWithoutSupport = false;
            this.Craniotabes = false;
            this.Grasps = false;
            this.HoldsOn = false;
            this.Releases = false;
            this.PincerGrip = false;
            this.Follows180Degree = false;
            this.Squints = false;
            this.BabblesVaried = false;
            // Unlike A1, B1 also clears the examination flags Ears, Eyes, OralCavity, Extremities
            // and Genitals, as C1 and D1 do too.
            this.Ears = false;
            this.Eyes = false;
            this.OralCavity = false;
            this.Extremities = false;
            this.Genitals = false;
            this.AbnormalConditionsParentObservationsSquinting = false;
        }
    }
}
