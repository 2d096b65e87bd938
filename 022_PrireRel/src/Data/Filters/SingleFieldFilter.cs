/*
 * Compares one named field with a single value kept as text, using exact, contains, starts-with or
 * ends-with matching. SetCriteriaValues writes the value into a criteria object through
 * ReflectionCache and adds a compare attribute for every type except Exact. It then takes back the
 * item's text as the new value. IsIncluded applies the same comparison in memory, ignoring case,
 * and subclasses only change the compare type.
 */
using System;
using System.Text;
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.Data.Filters
{
    public class SingleFieldFilter : SingleFieldBaseFilter
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private string _Value;
        /// <summary>
        /// Subclass constructors overwrite this default after the base constructor has run.
        /// </summary>
        protected CompareAttribute.Types _compareType = CompareAttribute.Types.Exact;
        public string Value { get { return _Value; } }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            if (_compareType != CompareAttribute.Types.Exact)
                Criteria.AddCompareAttribute(_FieldName, _compareType);
            ReflectionCache.SetValue(Criteria, _FieldName, _Value);
            if (Criteria.Items[_FieldName] != null)
            {
				// Log debug message if string/conversion is different then originel string
				if(log.IsDebugEnabled) {
					// If string/conversion is different then originel string
					if(!Criteria.Items[_FieldName].ToString().Equals(this._Value)) {
						log.Debug("The lowtech internal string value of the " +this.GetType().Name + " was automaticly converted from \""+this._Value+"\" to \"" + Criteria.Items[_FieldName].ToString() + "\" due to the real type of this property : "+Criteria.GetType().Name+"."+this._FieldName);
					}
				}
				// Adopting the stored text keeps IsIncluded in line with the criterion: if "007"
				// reads back as "7", _Value becomes "7".
				this._Value = Criteria.Items[_FieldName].ToString();
            }
        }

        public SingleFieldFilter(string FieldName, string Value)
            : base(FieldName)
        {
            _Value = Value;
        }

        public SingleFieldFilter(string FieldName, object Value)
            : base(FieldName)
        {
            // A null value leaves _Value null, which then matches only objects whose item is null.
            if (Value != null)
                _Value = Value.ToString();
        }

        public SingleFieldFilter(string FieldName, string Value,CompareAttribute.Types CompareType)
            : base(FieldName)
        {
            _compareType = CompareType;
            _Value = Value;
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            // A null item matches only a null filter value, and a null filter value matches
            // nothing else.
            if (DataObj.GetItem(_FieldName) == null)
            {
                if(_Value==null) return true;
                return false;
            }
            if (_Value == null)
                return false;
            // Both sides go through culture-sensitive ToLower, so a Contains filter for "ab"
            // matches "xABy".
            string myValue = DataObj.GetItem(_FieldName).ToString().ToLower();
            string myCompareTo = _Value.ToLower();
            if (_compareType == CompareAttribute.Types.Exact)
                if (myValue.Equals(myCompareTo))
                    return true;
            if (_compareType == CompareAttribute.Types.Contains)
                if (myValue.IndexOf(myCompareTo) >= 0) 
                    return true;
            if (_compareType == CompareAttribute.Types.StartsWith)
               if(myValue.StartsWith(myCompareTo)) 
                    return true;
            if (_compareType == CompareAttribute.Types.EndsWith)
                if (myValue.EndsWith(myCompareTo)) 
                    return true;
            // Reached when no comparison matched, or when the compare type is one that none of
            // these branches handle.
            return false ;
        }
        public override string ToString()
        {
            StringBuilder sb = new StringBuilder();
            sb.Append(GetType().Name);
            sb.Append(" (");
            sb.Append(_FieldName);
            sb.Append("=");
            sb.Append(_Value);
            sb.Append(")");
            return sb.ToString();
        }
    }
}
