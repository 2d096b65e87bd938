/*
 * Filter for a date-time field lying between two bounds, both included. SetCriteriaValues puts the
 * bounds into range-start and range-end attributes formatted by
 * AbstractCommand.DateTimeToServerString, while IsIncluded checks objects in memory. The field's
 * value may be a DateTime, a DateTime? or a NullableDateTime, chosen by the type ReflectionCache
 * reports for the field.
 */
using System;
using System.Text;
using NullableTypes ;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldDateTimeRangeFilter : SingleFieldRangeBaseFilter
    {
        protected DateTime _StartDateTime;
        protected DateTime _EndDateTime;
        
        public SingleFieldDateTimeRangeFilter(string FieldName, DateTime StartDateTime, DateTime EndDateTime)
            : base(FieldName) 
        {
            _StartDateTime = StartDateTime;
            _EndDateTime = EndDateTime;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            Criteria.AddAttribute(_FieldName, new GenericAttribute(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START, AbstractCommand.DateTimeToServerString(_StartDateTime)));
            Criteria.AddAttribute(_FieldName, new GenericAttribute(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END, AbstractCommand.DateTimeToServerString(_EndDateTime)));
            // The bounds travel in the two attributes; the item itself only receives DUMMY_VALUE.
            Criteria.SetItem(_FieldName, SingleFieldBaseFilter.DUMMY_VALUE);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            // If ReflectionCache reports a type other than the three below, this current time is
            // the value that gets compared.
            DateTime dt=DateTime.Now ;
            // A missing or null item fails the filter, as does a null nullable value below.
            if (!DataObj.Items.ContainsKey(_FieldName) || DataObj.Items[_FieldName] == null)
                return false;
            Type t = ReflectionCache.GetType(DataObj, _FieldName);

            if(t != null)
            {
                if (t.Equals(typeof(DateTime)) )
                {
                    dt = (DateTime) DataObj.Items[_FieldName];
                }
                else if (t.Equals(typeof(DateTime?)))
                {
                    DateTime? ndt = (DateTime?) DataObj.Items[_FieldName];
                    if (ndt == null)
                        return false;
                    dt = ndt.Value;
                }
                else if (t.Equals(typeof(NullableDateTime)))
                {
                    NullableDateTime ndt = (NullableDateTime)  DataObj.Items[_FieldName];
                    if (ndt.IsNull)
                        return false;
                    dt = ndt.Value;
                }
            } else
                dt= (DateTime) DataObj.Items[_FieldName] ;

            // Both ends are inclusive: a value equal to _EndDateTime passes, but one tick later
            // does not.
            if (dt >= _StartDateTime && dt <= _EndDateTime)
                return true;
            return false;
        }

        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            sb.Append(GetType().Name);
            sb.Append(" (");
            sb.Append(_FieldName);
            sb.Append(">=");
            // Bounds print as day-month-year with 24-hour time, leaving out fractions of a second.
            sb.Append(_StartDateTime.ToString("dd-MM-yyyy HH:mm:ss"));
            sb.Append(" AND ");
            sb.Append(_FieldName);
            sb.Append("<=");
            sb.Append(_EndDateTime.ToString("dd-MM-yyyy HH:mm:ss"));
            sb.Append(")");
            return sb.ToString();
        }
    }
}
