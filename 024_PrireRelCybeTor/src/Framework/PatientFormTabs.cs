namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for PatientFormTabs.
    /// </summary>
    public enum PatientFormTabs
    {
        /// <summary>
        /// Values double as tab indices, in display order.
        /// </summary>
        General = 0,
        Economy = 1,
        Journal = 2

    }
}
