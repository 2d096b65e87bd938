/*
 * Identifies a module by its string ID.
 */
namespace PrireRel.Framework
{
    public interface IModule
    {
        string ID { get; }
    }
}
