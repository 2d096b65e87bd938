/*
 * Change kinds for a data object: updated (0) or removed (1).
 */
namespace PrireRel.Data
{
    public enum DataObjectChangedTypes
    {
        UPDATE = 0,
        REMOVE = 1,
    }
}
