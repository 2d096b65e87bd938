// Stands in for NullableTypes.HelperFunctions.NullConvert of the outside NullableTypes library:
// turns a plain value into a Nullable type, where one chosen value stands for Null.
using System;

namespace NullableTypes.HelperFunctions
{
    public sealed class NullConvert
    {
        private NullConvert()
        {
        }

        // The text that equals nullValue (for example "" from an empty text box) gives Null;
        // any other text is parsed as a whole number.
        public static NullableInt32 ToNullableInt32(string value, string nullValue)
        {
            if (value == nullValue)
                return NullableInt32.Null;
            return new NullableInt32(int.Parse(value));
        }
    }
}
