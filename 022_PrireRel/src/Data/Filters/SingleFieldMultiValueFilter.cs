/*
 * Filter matching a field against any of several values, kept in insertion order without
 * duplicates. With exactly one value, both methods hand the work to a SingleFieldFilter. With
 * more, SetCriteriaValues puts one value into the field's item and joins the others with "$$$"
 * into a multicompare attribute. IsIncluded compares the item's text with each value's text.
 */
using System;
using System.Collections.Generic;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldMultiValueFilter : SingleFieldBaseFilter
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// This field will always contain a List. maybe with one entry - with a null in it.
        /// </summary>
        private List<object> values = new List<object>();

        internal const string COMPARE_NAME_MULTI = "multicompare";
        internal const string COMPARE_NAME_MULTI_SPLIT = "$$$";

        protected CompareAttribute.Types _compareType = CompareAttribute.Types.Exact;

        public SingleFieldMultiValueFilter(string FieldName)
            : base(FieldName)
        {
        }
        /// <summary>
        /// Duplicates are found with List.Contains, that is by Equals, so a boxed 1 and "1" are
        /// both added. Returns this so that calls can be chained.
        /// </summary>
        public SingleFieldMultiValueFilter Add(object value)
        {
            if (!values.Contains(value))
            {
                values.Add(value);
            }
            return this;
        }
        public SingleFieldMultiValueFilter Add(string value)
        {
            if (!values.Contains(value))
            {
                values.Add(value);
            }
            return this;
        }

        /// <summary>
        /// Duplicates in the sequence are dropped, keeping the first occurrence.
        /// </summary>
        public SingleFieldMultiValueFilter(string fieldName,System.Collections.IEnumerable vs)
            :base(fieldName)
        {
            foreach (object v in vs)
            {
                if(!values.Contains(v)) 
                    values.Add(v);
            }
        }

        public SingleFieldMultiValueFilter(string fieldName, params object[] vs)
            : this(fieldName, (System.Collections.IEnumerable)vs)
        {
        }
        
        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            if (values == null)
            {
                return;
            }
            // With one value, the SingleFieldFilter turns it to text and writes the criteria; a
            // null value goes as null.
            if (values.Count == 1)
            {
                SingleFieldFilter filter = new SingleFieldFilter(_FieldName, values[0]);
                filter.SetCriteriaValues(ref Criteria);
                return;
            }
            string concat = "";
            object firstvalue = null;
            bool first = true;

            // The first value goes to the item and the rest into concat: values 1, 2, 3 give item
            // 1 and attribute "2$$$3".
            foreach (object obj in values)
            {
                if (first)
                {
                    firstvalue = obj;
                    first = false;
                    continue;
                }
                if (concat != "")
                {
                    concat += SingleFieldMultiValueFilter.COMPARE_NAME_MULTI_SPLIT;
                }
                // A later null moves the first value into concat and leaves the item null. So "a",
                // null, "b" gives item null and "a$$$b", while "a", "b", null gives "b$$$a".
                if (obj == null)
                {
                    if (firstvalue == null)
                    {
                        continue;
                    }
                    else
                    {
                        concat += firstvalue;
                        firstvalue = null;
                    }
                    
                    continue;
                }
                // Enums backed by int go in as their number, so a member worth 2 appends "2"
                // rather than its name; other values use ToString.
                if (obj.GetType().BaseType == typeof(System.Enum) && System.Enum.GetUnderlyingType(obj.GetType()) == typeof(Int32))
                {
                    concat += ((Int32)obj);
                }
                else
                {
                    concat += obj.ToString();
                }
                
            }
            Criteria.AddAttribute(_FieldName, new GenericAttribute(SingleFieldMultiValueFilter.COMPARE_NAME_MULTI, concat));
            ReflectionCache.SetValue(Criteria, _FieldName, firstvalue);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
			if (values.Count == 1) {
				SingleFieldFilter filter=new SingleFieldFilter(_FieldName, values[0]);
				return filter.IsIncluded(DataObj);
			}
			// With no entry for the field, a null among the values makes the object match;
			// otherwise the checks below run.
			if (!DataObj.Items.ContainsKey(_FieldName))
			{
				foreach (object value in values)
				{
					if (value == null)
					{
						return true;
					}
				}
			}
            if (DataObj.GetItem(_FieldName) == null)
            {
                foreach (object value in values)
                {
                    if (value == null)
                    {
                        return true;
                    }
                }
                return false;
            }
            // Comparison is by exact, case-sensitive text, unlike SingleFieldFilter: values 1 and
            // 2 match an int item 2, but "abc" does not match "ABC".
            foreach (object value in values)
            {
                if (value != null)
                {
                    if (value.ToString().Equals(DataObj.GetItem(_FieldName).ToString()))
                        return true;
                }
            }
            return false;
        }
    }
}
