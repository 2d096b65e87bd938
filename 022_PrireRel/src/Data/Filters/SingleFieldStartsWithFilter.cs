/*
 * Matches objects whose field text starts with the value, ignoring case.
 */
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldStartsWithFilter : SingleFieldFilter
    {
        public SingleFieldStartsWithFilter(string Name, string Value)
            : base(Name, Value)
        {
            _compareType = CompareAttribute.Types.StartsWith;
        }
        /// <summary>
        /// Only calls the base method, so the criteria carry the StartsWith compare attribute like
        /// any non-exact SingleFieldFilter.
        /// </summary>
        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            base.SetCriteriaValues(ref Criteria);
        }
    }
}
