// Stands in for NullableTypes.NullableDateTime of the outside NullableTypes library, which no package
// registry serves: a DateTime that can also be Null, written from what the program's callers use.
using System;

namespace NullableTypes
{
    [Serializable]
    public struct NullableDateTime
    {
        private readonly DateTime _value;
        // false means Null, so default(NullableDateTime) is Null.
        private readonly bool _notNull;

        public static readonly NullableDateTime Null = new NullableDateTime();

        public NullableDateTime(DateTime value)
        {
            _value = value;
            _notNull = true;
        }

        public bool IsNull
        {
            get { return !_notNull; }
        }

        public DateTime Value
        {
            get
            {
                if (IsNull)
                    throw new NullableNullValueException();
                return _value;
            }
        }

        public static implicit operator NullableDateTime(DateTime x)
        {
            return new NullableDateTime(x);
        }

        public override bool Equals(object obj)
        {
            if (!(obj is NullableDateTime))
                return false;
            NullableDateTime other = (NullableDateTime)obj;
            if (IsNull || other.IsNull)
                return IsNull && other.IsNull;
            return _value.Equals(other._value);
        }

        public override int GetHashCode()
        {
            return IsNull ? 0 : _value.GetHashCode();
        }

        public override string ToString()
        {
            if (IsNull)
                return "Null";
            return _value.ToString();
        }
    }
}
