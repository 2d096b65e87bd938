using NullableTypes;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
namespace PrireRel.ObdeRa.Child.BM.DevelopmentSchema
{
    /// <summary>
    /// One row of the database table is represented in an object of this class.
    /// </summary>
    public class JournalSchemaDevelopmentSchemaDataObjectD1 : JournalSchemaDevelopmentSchemaDataObject
    {
        /// <summary>
        /// Initializes a new instance of this class.
        /// </summary>
        public JournalSchemaDevelopmentSchemaDataObjectD1()
            : base()
        {
            // D1 keeps just Craniotabes and the physical examination items as unchecked. No
            // developmental milestones are set at this visit.
            ControlVisitType = CONST_VISITATION_TYPE_KEY_D1;
            this.Craniotabes = false;
            this.Ears = false;
            this.Eyes = false;
            this.OralCavity = false;
            this.Extremities = false;
            this.Genitals = false;
        }
    }
}
