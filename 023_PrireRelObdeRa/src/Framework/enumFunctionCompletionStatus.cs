namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// How a function (UIP) ended, handed to its caller in FunctionCompleteEventArgs.
    /// </summary>
    public enum enumFunctionCompletionStatus
    {
        Successful = 0,
        Canceled = 1
    }
}
