namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumCommandState.
    /// </summary>
    public enum enumCommandState
    {
        /// <summary>
        /// Values start at 1, so 0 means no state has been set.
        /// </summary>
        Normal = 1,
        Critical = 2,
        Approved = 3,
        Alert = 4
    }
}
