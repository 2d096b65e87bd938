/*
 * Status for a result item. Item casts the base item back to ResultItem, and newInstance makes
 * newCopy return a ResultStatusItem.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public class ResultStatusItem : BaseStatusItem
    {
        public ResultStatusItem(ResultItem item)
            : base(item)
        { }
        public new ResultItem Item
        {
            get
            {
                return (ResultItem)base.Item;
            }
        }
        protected override BaseStatusItem newInstance()
        {
            return new ResultStatusItem(this.Item);
        }
    }
}
