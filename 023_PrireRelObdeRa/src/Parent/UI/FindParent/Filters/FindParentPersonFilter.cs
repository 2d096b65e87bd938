/*
 * Selects parent records linked to one healthcare person id. It passes the id as the "multiPerson"
 * criteria item and, in memory, keeps a record whose primary or secondary healthcare person equals
 * that id.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.FindParent.Filters
{
    public class FindParentPersonFilter : DataFilter
    {
        int id;
        public FindParentPersonFilter(int id)
        {
            this.id = id;
        }

        public override void SetCriteriaValues(ref DataObject DataObj)
        {
            DataObj.SetItem("multiPerson", id);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            // A DataObject of any other type makes this cast throw InvalidCastException.
            ParentObject myObject = (ParentObject)DataObj;

            if (myObject.HealthcarePerson.HasValue)
            {
                if (myObject.HealthcarePerson.Value == id)
                {
                    return true;
                }
            }

            if (myObject.SecondaryHealthcarePerson.HasValue)
            {
                if (myObject.SecondaryHealthcarePerson.Value == id)
                {
                    return true;
                }
            }

            // Also reached when both persons are null.
            return false;
        }
    }
}
