/*
 * Records an object-push system event. The base type is fixed to enumSysEventType.ObjectPush, and
 * the record carries the pushing UI process and its arguments, both settable after construction.
 */
namespace PrireRel.ObdeRa.Framework
{
  public class ObjectPushSysEventRecord : SysEventRecord
  {
    private IUIProcess _objSender;
    private ObjectPushEventArgs _objArgs;

    /// <summary>
    /// Leaves Sender and Args null until they are set.
    /// </summary>
    public ObjectPushSysEventRecord()
      : this(null, null)
    {
    }

    public ObjectPushSysEventRecord(IUIProcess sender, ObjectPushEventArgs args)
      : base(enumSysEventType.ObjectPush)
    {
      Sender = sender;
      Args = args;
    }

    public IUIProcess Sender
    {
      get { return _objSender; }
      set { _objSender = value; }
    }

    public ObjectPushEventArgs Args
    {
      get { return _objArgs; }
      set { _objArgs = value; }
    }
  }
}
