/*
 * A read-only name and value pair, both held as strings.
 */
namespace PrireRel.Data.Interfaces
{
    public interface IPropertyAttribute
    {
        string Name { get; }

        string Value { get; }
    }
}
