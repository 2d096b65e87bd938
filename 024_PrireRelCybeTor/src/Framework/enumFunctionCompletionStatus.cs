namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumFunctionCompletionStatus.
    /// </summary>
    public enum enumFunctionCompletionStatus
    {
        /// <summary>
        /// Only 0 means success; callers should test for Successful rather than nonzero.
        /// </summary>
        Successful = 0,
        Canceled = 1,
        ExceptionOccured = 2,
        Failed    = 3
    }
}
