/*
 * Records an object-push system event, holding the sending UI process and its push arguments. The
 * type is fixed as ObjectPush, and the parameterless constructor leaves both values null.
 */
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.UnitTest
{
    public class ObjectPushSysEventRecord : SysEventRecord
    {
        public ObjectPushSysEventRecord() : this(null, null) { }

        public ObjectPushSysEventRecord(IUIProcess sender, ObjectPushEventArgs args)
            : base(enumSysEventType.ObjectPush)
        {
            Sender = sender;
            Args = args;
        }

        private IUIProcess _objSender;
        public IUIProcess Sender
        {
            get { return _objSender; }
            set { _objSender = value; }
        }

        private ObjectPushEventArgs _objArgs;
        public ObjectPushEventArgs Args
        {
            get { return _objArgs; }
            set { _objArgs = value; }
        }
    }
}
