using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.Framework.ContextWrappers
{
    /// <summary>
    /// Base of the windows a context wrapper shows its UIP in (MainFrame, ToolContextWrapperUI,
    /// SystemContextWrapperUI). It keeps a link back to the wrapper that owns it.
    /// </summary>
    public class ContextWrapperWindowBase : FormSuper
    {
        private IUIPContextWrapper _wrapper;

        public ContextWrapperWindowBase()
        {
        }

        /// <summary>
        /// The wrapper that owns this window.
        /// </summary>
        public IUIPContextWrapper Wrapper
        {
            get { return _wrapper; }
            set { _wrapper = value; }
        }
    }
}
