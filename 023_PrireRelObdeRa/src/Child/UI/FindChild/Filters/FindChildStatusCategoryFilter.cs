/*
 * Filters child records by one status value: it writes that value to the "multiStatus" criteria
 * item and accepts a record whose primary or secondary status equals it.
 */
namespace PrireRel.ObdeRa.Child.UI.FindChild.Filters
{
    using PrireRel.Data;
    using PrireRel.Data.Filters;
    using PrireRel.ObdeRa.Child.DL;

    public class FindChildStatusCategoryFilter : DataFilter
    {
        private int? status;

        public FindChildStatusCategoryFilter(int? status)
        {
            this.status = status;
        }

        public override void SetCriteriaValues(ref DataObject DataObj)
        {
            DataObj.SetItem("multiStatus", status);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            // A status of -1 rejects every record before any cast.
            if (status == -1)
            {
                return false;
            }

            // Callers must pass ChildObject instances, or this cast throws InvalidCastException.
            var dataObj = (ChildObject)DataObj;

            if (dataObj.Status == status || dataObj.StatusSecondary == status)
            {
                return true;
            }

            return false;
        }
    }
}
