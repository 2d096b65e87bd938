/*
 * Arrow direction for a papil mark, up or down.
 */
namespace PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums
{
    public enum PapilDirection
    {
        ArrowUp,
        ArrowDown
    }
}
