namespace PrireRel.Data
{
    /// <summary>
    /// Tells listeners whether a list item was changed or removed.
    /// </summary>
    public enum DataListChangedTypes
    {
        UPDATE = 0,
        REMOVE = 1,
    }
}
