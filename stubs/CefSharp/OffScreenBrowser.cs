// Stand-in for CefSharp.OffScreen: the windowless browser 013 uses to read a page's source and
// to print it to PDF.
using System;
using System.Threading.Tasks;
using CefSharp.Internals;

namespace CefSharp.OffScreen
{
    /// <summary>
    /// A windowless blank browser. It has nothing to create, so it is initialized at once; a
    /// handler added to BrowserInitialized afterwards is called when it is added. Load raises the
    /// load events on the calling thread.
    /// </summary>
    public class ChromiumWebBrowser : IWebBrowser
    {
        private readonly BlankBrowser browser = new BlankBrowser();

        /// <summary>
        /// The stand-in fetches no page, so the address raises nothing here; Load raises the load
        /// events.
        /// </summary>
        public ChromiumWebBrowser(string address)
        {
        }

        public event EventHandler<FrameLoadEndEventArgs> FrameLoadEnd;
        public event EventHandler<LoadingStateChangedEventArgs> LoadingStateChanged;

        public event EventHandler BrowserInitialized
        {
            add { value(this, EventArgs.Empty); }
            remove { }
        }

        public bool IsBrowserInitialized
        {
            get { return true; }
        }

        public void Load(string url)
        {
            browser.Load(this, LoadingStateChanged, FrameLoadEnd);
        }

        public void RegisterJsObject(string name, object objectToBind)
        {
        }

        public IBrowser GetBrowser()
        {
            return browser;
        }

        /// <summary>
        /// Nothing is rendered, so no PDF is written and the result is false.
        /// </summary>
        public Task<bool> PrintToPdfAsync(string path)
        {
            return Task.FromResult(false);
        }

        public void Dispose()
        {
        }
    }
}
