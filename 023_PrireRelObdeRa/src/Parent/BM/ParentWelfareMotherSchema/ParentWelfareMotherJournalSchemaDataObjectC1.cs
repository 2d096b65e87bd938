/*
 * Variant that only presets ControlVisitType to the C1 key, so
 * ParentWelfareMotherSchemaVisitationType returns C1 for new instances.
 */
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema
{
    public class ParentWelfareMotherJournalSchemaDataObjectC1 : ParentWelfareMotherJournalSchemaDataObject
    {
        public ParentWelfareMotherJournalSchemaDataObjectC1()
        {
            ControlVisitType = new KlassString(CONST_PARENT_WELFARE_MOTHER_VISITATION_TYPE_KEY_C1);
        }
    }
}
