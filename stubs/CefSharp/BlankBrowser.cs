// Stand-in for CefSharp: the browser core shared by the WinForms and off-screen browsers. It
// runs no page and no script.
using System;
using System.Threading.Tasks;

namespace CefSharp.Internals
{
    /// <summary>
    /// A browser whose main frame stays an empty document. Loading an address goes through the
    /// events a finished load raises (loading, not loading, main frame loaded) without fetching
    /// anything; scripts are not run and bound objects are never called.
    /// </summary>
    internal class BlankBrowser : IBrowser, IFrame
    {
        internal const string EmptyDocument = "<html><head></head><body></body></html>";

        public IFrame MainFrame
        {
            get { return this; }
        }

        public bool IsMain
        {
            get { return true; }
        }

        public Task<string> GetSourceAsync()
        {
            return Task.FromResult(EmptyDocument);
        }

        public void ExecuteJavaScriptAsync(string code, string scriptUrl, int startLine)
        {
        }

        /// <summary>
        /// Raises the load events of <paramref name="sender"/> in the order of a finished load.
        /// </summary>
        internal void Load(object sender, EventHandler<LoadingStateChangedEventArgs> loadingStateChanged,
            EventHandler<FrameLoadEndEventArgs> frameLoadEnd)
        {
            loadingStateChanged?.Invoke(sender, new LoadingStateChangedEventArgs(true));
            frameLoadEnd?.Invoke(sender, new FrameLoadEndEventArgs(this));
            loadingStateChanged?.Invoke(sender, new LoadingStateChangedEventArgs(false));
        }
    }
}
