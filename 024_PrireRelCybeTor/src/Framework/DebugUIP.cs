/*
 * Registers a debug function under a fixed ID and name. Starting it, with or without arguments,
 * creates a new ctrlDebug and makes it the main control. The arguments are ignored.
 */
using PrireRel.Framework;

namespace PrireRel.CybeTor.Framework
{
    public class DebugUIP : BlankContextUIPBase
    {
        private ctrlDebug ctrl;

        public DebugUIP()
        {
            FunctionID = "F99000";
            FunctionName = "Debug";
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlDebug();
            base.MainControl = ctrl ;
        }

        public override void startFunction()
        {
            startFunction(null);
        }
    }
}
