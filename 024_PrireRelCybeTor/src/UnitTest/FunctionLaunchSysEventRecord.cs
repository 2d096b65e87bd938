/*
 * Records a function-launch system event, holding the sending UI process and its launch arguments.
 * The type is fixed as FunctionLaunch, and the parameterless constructor leaves both values null.
 */
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.UnitTest
{
    public class FunctionLaunchSysEventRecord : SysEventRecord
    {
        public FunctionLaunchSysEventRecord() : this(null, null) { }

        public FunctionLaunchSysEventRecord(IUIProcess sender, LaunchFunctionEventAgrs args)
            : base(enumSysEventType.FunctionLaunch)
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

        private LaunchFunctionEventAgrs _objArgs;
        public LaunchFunctionEventAgrs Args
        {
            get { return _objArgs; }
            set { _objArgs = value; }
        }
    }
}
