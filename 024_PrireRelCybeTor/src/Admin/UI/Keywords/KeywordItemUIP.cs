/*
 * Hosts a KeywordItemControl as a function in the tool context. The constructor sets the
 * function's id, name and wrapping context. startFunction creates the control in a disabled state
 * and makes it the main control. The parameterless overload passes null, and the arguments are not
 * read.
 */
using PrireRel.CybeTor.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using System.Windows.Forms;


namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    /// <summary>
    /// Function hosting the keyword item control.
    /// </summary>
    public class KeywordItemUIP : ToolContextUIPBase
    {
        KeywordItemControl ctrl;

        public KeywordItemUIP()
        {
            FunctionID = "F13200B";
            FunctionName = "KeywordItem";
            setWrappingContext(enumUIPContext.Tool);           
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new KeywordItemControl();
            ctrl.Enabled = false;
            MainControl = ctrl;
        }
    }
}
