namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumWindowModal.
    /// </summary>
    public enum enumWindowModal
    {
        /// <summary>
        /// Default is the highest value, so it cannot be compared by order with the other levels.
        /// </summary>
        None = 0,
        Owner = 1,
        Application = 2,
        System = 3,
        Default = 4
    }
}
