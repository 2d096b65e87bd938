/*
 * Matches objects whose field text contains the value, with both sides lowercased by
 * SingleFieldFilter.
 */
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldContainsFilter : SingleFieldFilter
    {
        public SingleFieldContainsFilter(string Name, string Value)
            : base(Name, Value)
        {
            _compareType = CompareAttribute.Types.Contains;
        }
    }
}
