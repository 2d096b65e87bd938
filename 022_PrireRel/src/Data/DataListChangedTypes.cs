namespace PrireRel.Data
{
    /// <summary>
    /// Tells listeners whether a list item was changed or removed.
    /// </summary>
    public enum DataListChangedTypes
    {
        UPDATE = 0,
        REMOVE = 1,

        // Other names callers use: an update covers both added and changed items.
        Added = UPDATE,
        Updated = UPDATE,
        AddOrUpdate = UPDATE,
    }
}
