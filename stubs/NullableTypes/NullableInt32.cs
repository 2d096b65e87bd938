// Stands in for NullableTypes.NullableInt32 of the outside NullableTypes library, which no package
// registry serves: an int that can also be Null, written from what the program's callers use.
using System;

namespace NullableTypes
{
    [Serializable]
    public struct NullableInt32
    {
        private readonly int _value;
        // false means Null, so default(NullableInt32) is Null.
        private readonly bool _notNull;

        public static readonly NullableInt32 Null = new NullableInt32();

        public NullableInt32(int value)
        {
            _value = value;
            _notNull = true;
        }

        public bool IsNull
        {
            get { return !_notNull; }
        }

        public int Value
        {
            get
            {
                if (IsNull)
                    throw new NullableNullValueException();
                return _value;
            }
        }

        public static implicit operator NullableInt32(int x)
        {
            return new NullableInt32(x);
        }

        public static explicit operator int(NullableInt32 x)
        {
            return x.Value;
        }

        // Comparing with a Null gives Null, which an if treats as not true.
        public static NullableBoolean operator ==(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value == y._value);
        }

        public static NullableBoolean operator !=(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value != y._value);
        }

        public static NullableBoolean operator <(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value < y._value);
        }

        public static NullableBoolean operator >(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value > y._value);
        }

        public static NullableBoolean operator <=(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value <= y._value);
        }

        public static NullableBoolean operator >=(NullableInt32 x, NullableInt32 y)
        {
            if (x.IsNull || y.IsNull)
                return NullableBoolean.Null;
            return new NullableBoolean(x._value >= y._value);
        }

        public static NullableInt32 Parse(string s)
        {
            return new NullableInt32(int.Parse(s));
        }

        public override bool Equals(object obj)
        {
            if (!(obj is NullableInt32))
                return false;
            NullableInt32 other = (NullableInt32)obj;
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
