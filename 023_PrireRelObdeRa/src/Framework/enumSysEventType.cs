namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Kind of a system event record (see SysEventRecord).
    /// </summary>
    public enum enumSysEventType
    {
        ObjectPush = 3
    }
}
