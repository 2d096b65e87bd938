/*
 * Filters class records by healthcare person: a class passes when the given person id sits in any
 * of its three healthcare person slots.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Class.DL;

namespace PrireRel.ObdeRa.Class.UI.SearchClass
{
    public class HealthcarePersonFilter : DataFilter
    {
        private int _healthcarePersonId;

        public HealthcarePersonFilter(int healthcarePersonId)
        {
            _healthcarePersonId = healthcarePersonId;
        }

        public override void SetCriteriaValues(ref DataObject criteria)
        {
            
        }

        /// <summary>
        /// Casts to ClassObject, so any other DataObject type throws InvalidCastException. Empty
        /// slots never match. With id 7 and slots (null, 7, 3), the second check returns true.
        /// </summary>
        public override bool IsIncluded(DataObject dataobj)
        {
            var o = (ClassObject) dataobj;
            if (o.HealthcarePerson1.HasValue && o.HealthcarePerson1.Value == _healthcarePersonId)
            {
                return true;
            }

            if (o.HealthcarePerson2.HasValue && o.HealthcarePerson2.Value == _healthcarePersonId)
            {
                return true;
            }

            if (o.HealthcarePerson3.HasValue && o.HealthcarePerson3.Value == _healthcarePersonId)
            {
                return true;
            }

            return false;
        }
    }
}
