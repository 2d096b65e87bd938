/*
 * Records a function-complete system event, holding the sending UI process and its completion
 * arguments. The type is fixed as FunctionComplete, and the parameterless constructor leaves both
 * values null.
 */
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.UnitTest
{
    public class FunctionCompleteSysEventRecord : SysEventRecord
    {
        public FunctionCompleteSysEventRecord() : this(null, null) { }

        public FunctionCompleteSysEventRecord(IUIProcess sender, FunctionCompleteEventArgs args)
            : base(enumSysEventType.FunctionComplete)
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

        private FunctionCompleteEventArgs _objArgs;
        public FunctionCompleteEventArgs Args
        {
            get { return _objArgs; }
            set { _objArgs = value; }
        }
    }
}
