/*
 * Criteria for availability searches that adds a validAtDate database field, which
 * AvailabilityIntervalFilter fills with its date.
 */
using PrireRel.Data;
using System;

namespace PrireRel.Calendar
{
    public class AvailabilityCriteria : AvailabilityObject
    {
        public AvailabilityCriteria()
        {
        }
        public const string ITEM_VALID_AT_DATE = "validAtDate";
        [DatabaseField("validAtDate")]
        public DateTime ValidAtDate
        {
            get { return (DateTime)Items[ITEM_VALID_AT_DATE]; }
            set { Items[ITEM_VALID_AT_DATE] = value; }
        }
    }
}
