namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Summary description for enumSysEventType.
    /// </summary>
    public enum enumSysEventType
    {
        /// <summary>
        /// Values match the event kinds raised by IUIProcess.
        /// </summary>
        DisplayMessage  = 0,
        FunctionLaunch = 1,
        FunctionComplete = 2,
        ObjectPush = 3
    }
}
