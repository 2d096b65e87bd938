namespace PrireRel.Controls
{
    using System;
    using System.Windows.Forms;

    /// <summary>
    /// A split container that, with a ConfigName, restores its splitter distance when it is shown
    /// and saves it when the splitter is moved, through
    /// Configuration.Statics.TMCSplitContainerConfigProvider.
    /// </summary>
    public class SplitContainer : System.Windows.Forms.SplitContainer
    {
        private bool _splitValueLoaded = false;

        public SplitContainer()
        {
            SplitterMoved += new SplitterEventHandler(SaveSplitValue);
        }

        /// <summary>
        /// Name under which the splitter distance is saved; none is saved when it is empty.
        /// </summary>
        public string ConfigName { get; set; }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (!String.IsNullOrEmpty(ConfigName) && PrireRel.Configuration.Statics.TMCSplitContainerConfigProvider != null)
            {
                int distance = PrireRel.Configuration.Statics.TMCSplitContainerConfigProvider.GetSplitValue(ConfigName);
                if (distance > 0)
                {
                    try
                    {
                        SplitterDistance = distance;
                    }
                    catch (InvalidOperationException)
                    {
                        // A stored distance that no longer fits the panel minimum sizes is left out.
                    }
                }
            }
            _splitValueLoaded = true;
        }

        private void SaveSplitValue(object sender, SplitterEventArgs e)
        {
            if (_splitValueLoaded && !String.IsNullOrEmpty(ConfigName) && PrireRel.Configuration.Statics.TMCSplitContainerConfigProvider != null)
            {
                PrireRel.Configuration.Statics.TMCSplitContainerConfigProvider.SetSplitValue(ConfigName, SplitterDistance);
            }
        }
    }
}
