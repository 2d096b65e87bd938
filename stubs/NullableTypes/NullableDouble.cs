// Stands in for NullableTypes.NullableDouble of the outside NullableTypes library, which no package
// registry serves: a double that can also be Null, written from what the program's callers use.
using System;

namespace NullableTypes
{
    [Serializable]
    public struct NullableDouble
    {
        private readonly double _value;
        // false means Null, so default(NullableDouble) is Null.
        private readonly bool _notNull;

        public static readonly NullableDouble Null = new NullableDouble();

        public NullableDouble(double value)
        {
            _value = value;
            _notNull = true;
        }

        public bool IsNull
        {
            get { return !_notNull; }
        }

        public double Value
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
            if (!(obj is NullableDouble))
                return false;
            NullableDouble other = (NullableDouble)obj;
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
