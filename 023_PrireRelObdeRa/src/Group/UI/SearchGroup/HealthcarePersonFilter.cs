/*
 * Keeps a group when any of its three healthcare person slots equals the given person id; matching
 * happens in IsIncluded rather than through query criteria.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;

using PrireRel.ObdeRa.Group.DL;

namespace PrireRel.ObdeRa.Group.UI.SearchGroup
{
    public class HealthcarePersonFilter : DataFilter
    {
        private int _healthcarePersonId;

        public HealthcarePersonFilter(int healthcarePersonId)
            : base()
        {
            _healthcarePersonId = healthcarePersonId;
        }


        /// <summary>
        /// Adds nothing to the criteria object, so this filter narrows results only through
        /// IsIncluded.
        /// </summary>
        public override void SetCriteriaValues(ref DataObject criteria)
        {
        }

        public override bool IsIncluded(DataObject dataobj)
        {
            GroupObject group = (GroupObject)dataobj;

            // Empty slots are skipped. For example, slots 5, null and 7 with id 7 match on the
            // third slot, while three null slots never match.
            if (group.HealthcarePerson1.HasValue)
            {
                if (group.HealthcarePerson1.Value == _healthcarePersonId)
                    return true;
            }
            if (group.HealthcarePerson2.HasValue)
            {
                if (group.HealthcarePerson2.Value == _healthcarePersonId)
                    return true;
            }
            if (group.HealthcarePerson3.HasValue)
            {
                if (group.HealthcarePerson3.Value == _healthcarePersonId)
                    return true;
            }
            return false;
        }
    }
}
