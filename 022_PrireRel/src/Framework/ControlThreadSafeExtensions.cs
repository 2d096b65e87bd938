using System;
using System.Windows.Forms;

namespace PrireRel.Framework
{
    /// <summary>
    /// Reads and changes a control from any thread: the call runs on the control's own thread
    /// (through Invoke) when the caller is on another one, and directly otherwise.
    /// </summary>
    public static class ControlThreadSafeExtensions
    {
        public static TResult GetPropertyThreadSafe<TControl, TResult>(this TControl control, Func<TControl, TResult> getter) where TControl : Control
        {
            if (control.InvokeRequired)
            {
                return (TResult)control.Invoke(getter, control);
            }
            return getter(control);
        }

        public static void SetPropertyThreadSafe<TControl>(this TControl control, Action<TControl> setter) where TControl : Control
        {
            if (control.InvokeRequired)
            {
                control.Invoke(setter, control);
            }
            else
            {
                setter(control);
            }
        }
    }
}
