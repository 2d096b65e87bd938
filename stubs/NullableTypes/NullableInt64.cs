// Stands in for NullableTypes.NullableInt64 of the outside NullableTypes library, which no package
// registry serves: a long that can also be Null, written from what the program's callers use.
using System;

namespace NullableTypes
{
    [Serializable]
    public struct NullableInt64
    {
        private readonly long _value;
        // false means Null, so default(NullableInt64) is Null.
        private readonly bool _notNull;

        public static readonly NullableInt64 Null = new NullableInt64();

        public NullableInt64(long value)
        {
            _value = value;
            _notNull = true;
        }

        public bool IsNull
        {
            get { return !_notNull; }
        }

        public long Value
        {
            get
            {
                if (IsNull)
                    throw new NullableNullValueException();
                return _value;
            }
        }

        public override bool Equals(object obj)
        {
            if (!(obj is NullableInt64))
                return false;
            NullableInt64 other = (NullableInt64)obj;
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
