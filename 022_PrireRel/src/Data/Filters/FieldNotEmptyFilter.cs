/*
 * Filter that keeps objects whose named item is set and has non-empty text.
 */
using System;
using PrireRel.Data;

namespace PrireRel.Data.Filters
{
    [Obsolete("Use SingleFieldNotFilter with null", false)]
    public class FieldNotEmptyFilter : DataFilter
    {
        public string _Name;
        public string _Value;
        
        public FieldNotEmptyFilter() {}
        
        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            // Neither constructor sets _Value, so this writes whatever a caller put into the
            // public field, which is null by default.
            Criteria.SetItem(_Name, _Value);
        }

        public FieldNotEmptyFilter(string Name) {
            _Name=Name;}

        public override bool IsIncluded(DataObject DataObj) {
            if(DataObj.GetItem(_Name)==null)
                return false;
            // A value of 0 passes, since its text "0" is not empty.
            if(DataObj.GetItem(_Name).ToString().Equals(""))
                return false;

            return true;
        }
    }
}
