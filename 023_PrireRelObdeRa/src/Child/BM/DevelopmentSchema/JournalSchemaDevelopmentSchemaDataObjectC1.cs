using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    /// <summary>
    /// One row of the database table is represented in an object of this class.
    /// </summary>
    public class JournalSchemaDevelopmentSchemaDataObjectC1 : JournalSchemaDevelopmentSchemaDataObject
    {
        /// <summary>
        /// Initializes a new instance of this class.
        /// </summary>
        public JournalSchemaDevelopmentSchemaDataObjectC1()
            : base()
        {
            // C1 sets only the later motor and grip milestones and the physical examination items
            // to unchecked. Items left out here keep the values from the base constructor.
            ControlVisitType = CONST_VISITATION_TYPE_KEY_C1;
            this.RollsFromBackToStomach = false;
            this.StandsOnFlatFoot = false;
            this.IsPreparingToCrawl = false;
            this.IsPreparingToStandUpWithSupport = false;
            this.SitSteadilyWithoutSupport = false;
            this.HoldsOn = false;
            this.Releases = false;
            this.PincerGrip = false;
            this.Ears = false;
            this.Eyes = false;
            this.OralCavity = false;
            this.Extremities = false;
            this.Genitals = false;
        }
    }
}
