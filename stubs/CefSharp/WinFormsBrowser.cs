// Stand-in for CefSharp.WinForms: the browser control of 013's web schema control.
using System;
using System.Windows.Forms;
using CefSharp.Internals;

namespace CefSharp.WinForms
{
    /// <summary>
    /// A blank control. Once its window exists it reports itself initialized and loads its
    /// address, both posted to the UI thread as the real browser reports them later than creation.
    /// </summary>
    public class ChromiumWebBrowser : Control, IWebBrowser
    {
        private readonly BlankBrowser browser = new BlankBrowser();
        private string address;

        public ChromiumWebBrowser(string address)
        {
            this.address = address;
        }

        public event EventHandler<FrameLoadEndEventArgs> FrameLoadEnd;
        public event EventHandler<LoadingStateChangedEventArgs> LoadingStateChanged;
        public event EventHandler<IsBrowserInitializedChangedEventArgs> IsBrowserInitializedChanged;

        public IKeyboardHandler KeyboardHandler { get; set; }

        private bool isBrowserInitialized;

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            BeginInvoke(new Action(() =>
            {
                isBrowserInitialized = true;
                IsBrowserInitializedChanged?.Invoke(this, new IsBrowserInitializedChangedEventArgs(true));
                if (!string.IsNullOrEmpty(address))
                {
                    browser.Load(this, LoadingStateChanged, FrameLoadEnd);
                }
            }));
        }

        /// <summary>
        /// Before initialization the address is only kept for the first load.
        /// </summary>
        public void Load(string url)
        {
            address = url;
            if (isBrowserInitialized)
            {
                BeginInvoke(new Action(() => browser.Load(this, LoadingStateChanged, FrameLoadEnd)));
            }
        }

        public void RegisterJsObject(string name, object objectToBind)
        {
        }

        public IBrowser GetBrowser()
        {
            return browser;
        }
    }
}
