/*
 * Filter for an integer field lying between two bounds, both included; for example, 3 to 5 admits
 * 3, 4 and 5. SetCriteriaValues sends the bounds as text in range-start and range-end attributes.
 * IsIncluded checks objects in memory, reading either a NullableInt32 or whatever GetItemInteger
 * returns.
 */
using System;
using System.Text;
using NullableTypes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldNumberRangeFilter : SingleFieldRangeBaseFilter
    {
        int _StartNumber;
        int _EndNumber;

        public SingleFieldNumberRangeFilter(string FieldName, int StartNumber, int EndNumber)
            : base(FieldName)
        {
            // Equal bounds are allowed and select a single number.
            if (StartNumber > EndNumber)
                throw new NotSupportedException("endnumber must be larger then startnumber.");

            _StartNumber = StartNumber;
            _EndNumber = EndNumber;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.AddAttribute(_FieldName, new PropertyAttributes.GenericAttribute(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START, _StartNumber.ToString()));
            Criteria.AddAttribute(_FieldName, new PropertyAttributes.GenericAttribute(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END, _EndNumber.ToString()));
            // The bounds travel in the attributes; the item itself only receives DUMMY_VALUE.
            Criteria.SetItem(_FieldName, SingleFieldBaseFilter.DUMMY_VALUE);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            // A missing item, a null item or a null NullableInt32 fails the filter.
            if (!DataObj.Items.ContainsKey(_FieldName))
                return false;
            if (DataObj.Items[_FieldName] == null)
                return false;
            int value ;
            if (DataObj.Items[_FieldName].GetType().Equals(typeof(NullableInt32)))
            {
                NullableInt32 v = (NullableInt32)DataObj.Items[_FieldName];
                if (v.IsNull)
                    return false;
                value = v.Value;
            }
            else
            {
                value = DataObj.GetItemInteger(_FieldName);
            }
            if (value >= _StartNumber && value <= _EndNumber)
                return true;
            else
                return false;
        }

        /// <summary>
        /// Gives, for example, "SingleFieldNumberRangeFilter (age&gt;=3 AND age&lt;=5)".
        /// </summary>
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            sb.Append(GetType().Name);
            sb.Append(" (");
            sb.Append(_FieldName);
            sb.Append(">=");
            sb.Append(_StartNumber);
            sb.Append(" AND ");
            sb.Append(_FieldName);
            sb.Append("<=");
            sb.Append(_EndNumber);
            sb.Append(")");
            return sb.ToString();

        }
    }
}
