/*
 * Filter that drops objects whose named item equals the given value; objects with a null item are
 * always kept.
 */
using System;
using PrireRel.Data;

namespace PrireRel.Data.Filters
{
    [Obsolete("Use SingleFieldNotFilter",false)]
    public class FieldWithoutValueFilter : DataFilter
    {
        public string _Name;
        public object _Value;

        public FieldWithoutValueFilter() { }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            // not implemented.
        }

        public FieldWithoutValueFilter(string Name, object Value)
        {
            _Value = Value;
            _Name = Name; 
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            if (DataObj.GetItem(_Name) == null)
                return true;
            // Equals follows the stored item's type, so a boxed int 5 compared with a boxed long 5
            // is unequal and the object is kept.
            if (DataObj.GetItem(_Name).Equals(_Value))
                return false;

            return true;
        }

    }
}
