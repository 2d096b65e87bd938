namespace PrireRel.Data.Filters
{
    /// <summary>
    /// A condition on data objects: it puts its values into a find criteria for the server and
    /// tells whether a cached object meets it.
    /// </summary>
    public abstract class DataFilter
    {
        protected DataFilter()
        {
        }

        public abstract void SetCriteriaValues(ref DataObject Criteria);

        public abstract bool IsIncluded(DataObject DataObj);
    }
}
