using System;
using PrireRel.Data.Filters;
using System.Collections;

namespace PrireRel.Data
{	
	/// <summary>
	/// Filter to use when on generic dataobjects.
	/// This filter can be used on any dataobject to carry and apply the criteria a certain object may contain.
	/// </summary>
	public class GenericCriteriaFilter : DataFilter
	{		
		/// <summary>
		/// Holds the key/value criteria. Each key must also be present on a record, with a matching
		/// value, for IsIncluded to accept it.
		/// </summary>
		private System.Collections.Hashtable _items;
        public System.Collections.Hashtable Items
        {
            get { return _items; }
            set { _items = value; }
        }
		
		public GenericCriteriaFilter()
		{
			Items = new Hashtable();
		}
		
		/// <summary>
		/// This shares the criteria's Hashtable rather than copying it, so later changes on either
		/// side are visible to the other.
		/// </summary>
		public GenericCriteriaFilter(ref DataObject Criteria)
		{
			Items = Criteria.Items;
		}
		
		public override void SetCriteriaValues(ref DataObject Criteria)
		{
			foreach (string key in Items.Keys)
			{
				// Hashtable.Add throws if the criteria already has any of these keys.
				Criteria.Items.Add(key, Items[key]);
			}
		}
		
		/// <summary>
		/// A record is included only if it has every criteria key with an equal value. An empty
		/// criteria includes every record. A null criteria value throws on GetType.
		/// </summary>
		public override bool IsIncluded(DataObject DataObj)
		{
			foreach(string key in Items.Keys)
			{
				if(DataObj.Items.ContainsKey(key))
				{
					object ownValue = Items[key];
					object otherValue = DataObj.Items[key];
					
					//Handling of ArrayLists for the comparing of two criterias					
					if(otherValue == null || !(ownValue.GetType().ToString().Equals(otherValue.GetType().ToString())))
					{
						return false;
					}
					
					// For ArrayLists the remaining keys are still checked afterwards.
					// The criteria list must be as long as the record's list, and then
					// only the first elements are compared as text.
					if(ownValue.GetType().ToString().Equals(new System.Collections.ArrayList().GetType().ToString()))
					{
						if(!(((System.Collections.ArrayList)ownValue).Count==((System.Collections.ArrayList)otherValue).Count))
						{
							return false;
						}
						if(((System.Collections.ArrayList)ownValue).Count==0)
						{
							continue;
						}
						if(((System.Collections.ArrayList)ownValue)[0].ToString()==((System.Collections.ArrayList)otherValue)[0].ToString())
						{
							continue;
						}
						else
						{
							return false;
						}
					}
					
				    if (!object.Equals(Items[key], DataObj.Items[key]))
						return false;
				}
				else
				{
					return false;
				}
			}
			return true;
		}
	}
}
