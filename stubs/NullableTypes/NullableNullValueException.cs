// Stands in for NullableTypes.NullableNullValueException of the outside NullableTypes library:
// thrown when the value of a Null is read.
using System;

namespace NullableTypes
{
    [Serializable]
    public class NullableNullValueException : InvalidOperationException
    {
        public NullableNullValueException()
            : base("Data is Null. This method or property cannot be called on Null values.")
        {
        }
    }
}
