using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    /// <summary>
    /// Keeps the records whose field does not start with the value, ignoring case; client side
    /// only, like SingleFieldNotFilter.
    /// </summary>
    public class SingleFieldNotStartsWithFilter : SingleFieldNotFilter
    {
        public SingleFieldNotStartsWithFilter(string FieldName, string Value)
            : base(FieldName, Value, CompareAttribute.Types.StartsWith)
        {
        }
    }
}
