// Stands in for NullableTypes.NullableBoolean of the outside NullableTypes library, which no
// package registry serves: a three-state boolean (True, False, Null) written from what the
// program's callers use.
using System;

namespace NullableTypes
{
    [Serializable]
    public struct NullableBoolean
    {
        // 0 means Null, so default(NullableBoolean) is Null; 1 is False, 2 is True.
        private readonly byte _state;

        public static readonly NullableBoolean Null = new NullableBoolean();
        public static readonly NullableBoolean True = new NullableBoolean(true);
        public static readonly NullableBoolean False = new NullableBoolean(false);

        public NullableBoolean(bool value)
        {
            _state = value ? (byte)2 : (byte)1;
        }

        public bool IsNull
        {
            get { return _state == 0; }
        }

        public bool IsTrue
        {
            get { return _state == 2; }
        }

        public bool IsFalse
        {
            get { return _state == 1; }
        }

        public bool Value
        {
            get
            {
                if (IsNull)
                    throw new NullableNullValueException();
                return IsTrue;
            }
        }

        public static implicit operator NullableBoolean(bool x)
        {
            return new NullableBoolean(x);
        }

        public static explicit operator bool(NullableBoolean x)
        {
            return x.Value;
        }

        public static bool operator true(NullableBoolean x)
        {
            return x.IsTrue;
        }

        public static bool operator false(NullableBoolean x)
        {
            return x.IsFalse;
        }

        public static NullableBoolean operator !(NullableBoolean x)
        {
            if (x.IsNull)
                return Null;
            return new NullableBoolean(!x.IsTrue);
        }

        // Three-valued logic: a False makes False, otherwise a Null makes Null.
        public static NullableBoolean operator &(NullableBoolean x, NullableBoolean y)
        {
            if (x.IsFalse || y.IsFalse)
                return False;
            if (x.IsNull || y.IsNull)
                return Null;
            return True;
        }

        // Comparing with a Null gives Null, which an if treats as not true.
        public static NullableBoolean operator ==(NullableBoolean x, NullableBoolean y)
        {
            if (x.IsNull || y.IsNull)
                return Null;
            return new NullableBoolean(x._state == y._state);
        }

        public static NullableBoolean operator !=(NullableBoolean x, NullableBoolean y)
        {
            return !(x == y);
        }

        // Reduces the three states to a bool?: Null gives null.
        public bool? Bool()
        {
            if (IsNull)
                return null;
            return IsTrue;
        }

        public override bool Equals(object obj)
        {
            return obj is NullableBoolean && ((NullableBoolean)obj)._state == _state;
        }

        public override int GetHashCode()
        {
            return _state;
        }

        public override string ToString()
        {
            if (IsNull)
                return "Null";
            return IsTrue.ToString();
        }
    }
}
