using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    /// <summary>
    /// Keeps the records that SingleFieldFilter would drop; with a null value it keeps the records
    /// whose field is set. The server has no negated compare, so the filter works on the client
    /// only and adds nothing to the criteria.
    /// </summary>
    public class SingleFieldNotFilter : SingleFieldFilter
    {
        public SingleFieldNotFilter(string FieldName, object Value)
            : base(FieldName, Value)
        {
        }

        public SingleFieldNotFilter(string FieldName, string Value, CompareAttribute.Types CompareType)
            : base(FieldName, Value, CompareType)
        {
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            return !base.IsIncluded(DataObj);
        }
    }
}
