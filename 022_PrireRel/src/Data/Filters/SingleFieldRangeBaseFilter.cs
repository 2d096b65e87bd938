namespace PrireRel.Data.Filters
{
    /// <summary>
    /// Base for inclusive range filters on one field; the bounds travel as attributes with these
    /// names.
    /// </summary>
    public abstract class SingleFieldRangeBaseFilter : SingleFieldBaseFilter
    {
        public const string COMPARE_VALUE_RANGE_START = "rangeStart";
        public const string COMPARE_VALUE_RANGE_END = "rangeEnd";

        public SingleFieldRangeBaseFilter(string FieldName)
            : base(FieldName)
        {
        }
    }
}
