using System.Text;

namespace PrireRel.Data.Filters
{
    /// <summary>
    /// Keeps the objects whose number field lies outside StartNumber..EndNumber (both included)
    /// or is empty. Like SingleFieldNotFilter it sets no criteria: the server returns everything
    /// and the client leaves out the range.
    /// </summary>
    public class SingleFieldNotNumberRangeFilter : SingleFieldNumberRangeFilter
    {
        public SingleFieldNotNumberRangeFilter(string FieldName, int StartNumber, int EndNumber)
            : base(FieldName, StartNumber, EndNumber)
        {
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            return !base.IsIncluded(DataObj);
        }

        public override string ToString()
        {
            return new StringBuilder("NOT ").Append(base.ToString()).ToString();
        }
    }
}
