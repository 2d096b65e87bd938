/*
 * Variant that only presets ControlVisitType to the BA key, so
 * ParentWelfareMotherSchemaVisitationType returns BA for new instances.
 */
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema
{
    public class ParentWelfareMotherJournalSchemaDataObjectBA : ParentWelfareMotherJournalSchemaDataObject
    {
        public ParentWelfareMotherJournalSchemaDataObjectBA()
        {
            ControlVisitType = new KlassString(CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_BA);
        }
    }
}
