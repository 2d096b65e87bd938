/*
 * Filter that drops objects whose named item, read as an int, lies between the two bounds, both
 * included. With bounds 3 and 5, the values 3, 4 and 5 are dropped and 6 is kept.
 */
using System;

namespace PrireRel.Data.Filters
{
    [Obsolete("Use SingleFieldNotNumberRangeFilter",false)]
    public class FieldNotInThisRangeBothIncluded : DataFilter
    {
        string _Name;
        int _Value1;
        int _Value2;

        public FieldNotInThisRangeBothIncluded(string Name,int RangeStart, int RangeEnd)
        {
            this._Name = Name;
            this._Value1 = RangeStart;
            this._Value2 = RangeEnd;
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            if (DataObj.GetItem(_Name) == null)
                return true;
            try
            {
                // Values that Convert.ToInt32 rejects, such as the text "abc", throw into the
                // empty catch, and the object is kept.
                int value = Convert.ToInt32(DataObj.GetItem(_Name));
                if (value >= _Value1 && value <= _Value2)
                {
                    return false;
                }
            }
            catch { }
            return true;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            // not implemented.
        }
    }
}
