namespace PrireRel.CybeTor.Plugin.Digora.My
{
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using Microsoft.VisualBasic;
    
    [GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ApplicationBase
    {
        public MyApplication()
        {
        }
    }

    [GeneratedCodeAttribute("MyTemplate", "11.0.0.0")]
    [EditorBrowsableAttribute(EditorBrowsableState.Never)]
    internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
    {
        [DebuggerHidden]
        [EditorBrowsableAttribute(EditorBrowsableState.Never)]
        public MyComputer()
        {
        }
    }
}
