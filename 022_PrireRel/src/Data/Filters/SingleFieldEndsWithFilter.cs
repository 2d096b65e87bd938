using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    /// <summary>
    /// Case-insensitive suffix match on one field, also passed to the server as an EndsWith
    /// compare.
    /// </summary>
    public class SingleFieldEndsWithFilter : SingleFieldFilter
    {
        public SingleFieldEndsWithFilter(string Name, string Value)
            : base(Name, Value)
        {
            _compareType = CompareAttribute.Types.EndsWith;
        }
    }
}
