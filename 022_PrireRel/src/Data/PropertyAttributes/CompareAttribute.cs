using PrireRel.Data.Interfaces;

namespace PrireRel.Data.PropertyAttributes
{
    /// <summary>
    /// Tells the server how to compare a criteria field: exactly, or as contains/starts/ends with.
    /// </summary>
    public class CompareAttribute : IPropertyAttribute
    {
        public enum Types
        {
            Exact,
            Contains,
            StartsWith,
            EndsWith
        }

        public const string COMPARE_NAME = "compare";

        private readonly Types type;

        public CompareAttribute(Types Type)
        {
            type = Type;
        }

        public string Name
        {
            get { return COMPARE_NAME; }
        }

        public string Value
        {
            get { return type.ToString(); }
        }
    }
}
