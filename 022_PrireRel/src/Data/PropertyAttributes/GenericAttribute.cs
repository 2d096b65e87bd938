using PrireRel.Data.Interfaces;

namespace PrireRel.Data.PropertyAttributes
{
    /// <summary>
    /// A named value attached to a field of a data object.
    /// </summary>
    public class GenericAttribute : IPropertyAttribute
    {
        public GenericAttribute(string Name, string Value)
        {
            this.Name = Name;
            this.Value = Value;
        }

        public string Name { get; private set; }

        public string Value { get; private set; }
    }
}
