/*
 * Bridges events raised by the schema page's JavaScript to .NET events on the UI thread.
 * StateChangeMonitor registers itself as a script object. After each main-frame load it adds
 * listeners on the page's html element, and these call its On methods with fields read from the
 * event detail. Each On method wraps its arguments in one of the EventArgs types above and raises
 * the matching event, marshalled to the WinForms thread when needed. Listeners are added only when
 * a main frame finishes loading, so a monitor created after that load sees no events until the
 * next load.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using CefSharp;
using CefSharp.OffScreen;
using CefSharp.WinForms;

namespace PrireRel.CybeTor.WebSchema.UI
{
    public class SchemaChanged : EventArgs
    {
        public bool Valid { get; private set; }

        /// <summary>
        /// True if any fields have been changed, false if none have been changed.
        /// </summary>
        public bool Dirty { get; private set; }

        /// <summary>
        /// Dirty is the inverse of the page's pristine flag, and OnSchemaChanged does the
        /// inversion.
        /// </summary>
        public SchemaChanged(bool valid = true, bool dirty = false)
        {
            this.Valid = valid;
            this.Dirty = dirty;
        }
    }

    public class SchemaSaveResult : EventArgs
    {
        public bool Success { get; private set; }
        public string Message { get; private set; }

        /// <summary>
        /// The defaults describe a successful save with no message; a failed save passes false and
        /// the page's error message.
        /// </summary>
        public SchemaSaveResult(bool success = true, string message = null)
        {
            this.Success = success;
            this.Message = message;
        }
    }

    public class SchemaAvailable : EventArgs
    {
        public bool Available { get; private set; }

        public SchemaAvailable(bool available)
        {
            this.Available = available;
        }
    }

    public class ButtonClicked : EventArgs
    {
        public string Text { get; private set; }

        public ButtonClicked(string text)
        {
            this.Text = text;
        }
    }

    // Communication with Health Schema valid/dirty state is async only, which is a bit tricky to handle with WinForms rendering
    public class StateChangeMonitor
    {
        /// <summary>
        /// This is the name under which the object is visible to page scripts, and the listener
        /// script built below calls methods through it.
        /// </summary>
        private static readonly string JS_NAME = "stateChangeMonitor";

        private IWebBrowser browser;

        public StateChangeMonitor(IWebBrowser browser)
        {
            this.browser = browser;

            // Registration uses legacy JavaScript binding, which InitCefSharp enables. The
            // script's call to onSchemaChanged reaches OnSchemaChanged because bound method names
            // are camel-cased.
            this.browser.RegisterJsObject(JS_NAME, this);
            this.browser.FrameLoadEnd += OnFrameLoadEnd;
        }

        public event EventHandler<SchemaChanged> SchemaChanged;
        public event EventHandler<SchemaSaveResult> SchemaSaveResult;
        public event EventHandler<SchemaAvailable> SchemaAvailable;
        public event EventHandler<ButtonClicked> ButtonClicked;

        private void OnFrameLoadEnd(object sender, FrameLoadEndEventArgs e)
        {
            // Child-frame loads are ignored, so each main-frame load adds one set of listeners.
            if (e.Frame.IsMain)
            {
                AddHtmlEventHandler("SchemaChanged", "valid", "pristine");
                AddHtmlEventHandler("SchemaSaveSuccessful");
                AddHtmlEventHandler("SchemaSaveFailed", "errorMessage");
                AddHtmlEventHandler("SchemaAvailable", "available");
                AddHtmlEventHandler("ButtonClicked", "buttonName");
            }
        }

        /// <summary>
        /// For ("SchemaChanged", "valid", "pristine") the script is
        /// document.querySelector('html').addEventListener('SchemaChanged', function (e) {
        /// stateChangeMonitor.onSchemaChanged(e.detail.valid,e.detail.pristine); }); with no
        /// parameters the call has empty parentheses.
        /// </summary>
        private void AddHtmlEventHandler(string eventName, params string[] parameters)
        {
            var eventDetails = from s in new List<string>(parameters) select "e.detail." + s;

            browser.ExecuteScriptAsync(
                "document.querySelector('html').addEventListener('" + eventName + "', function (e) { " + JS_NAME +
                ".on" + eventName + "(" + string.Join(",", eventDetails) + "); });");
        }

        public void OnSchemaChanged(bool valid, bool pristine)
        {
            FireEventOnUIThread(SchemaChanged, new SchemaChanged(valid, !pristine));
        }

        public void OnSchemaSaveSuccessful()
        {
            FireEventOnUIThread(SchemaSaveResult, new SchemaSaveResult());
        }

        public void OnSchemaSaveFailed(string errorMessage)
        {
            FireEventOnUIThread(SchemaSaveResult, new SchemaSaveResult(false, errorMessage));
        }

        public void OnSchemaAvailable(bool available)
        {
            FireEventOnUIThread(SchemaAvailable, new SchemaAvailable(available));
        }

        public void OnButtonClicked(string buttonText)
        {
            FireEventOnUIThread(ButtonClicked, new ButtonClicked(buttonText));
        }

        /// <summary>
        /// The handler delegate is taken when the On method runs; if there are no subscribers,
        /// nothing is invoked.
        /// </summary>
        private void FireEventOnUIThread<T>(EventHandler<T> handler, T param) where T : EventArgs
        {
            ExecuteOnUIThread(e => handler?.Invoke(this, e), param);
        }

        /// <summary>
        /// Off-screen browsers have no UI thread to marshal to, so callbacks run on the calling
        /// thread. A WinForms browser runs them directly only when the caller is already on its
        /// owning thread.
        /// </summary>
        private void ExecuteOnUIThread<T>(Action<T> callback, T param)
        {
            var offScreenBrowser = browser as CefSharp.OffScreen.ChromiumWebBrowser;
            var winFormsBrowser = browser as CefSharp.WinForms.ChromiumWebBrowser;
            if (offScreenBrowser != null || !winFormsBrowser.InvokeRequired)
            {
                callback(param);
            }
            else
            {
                // Messages sent to schema can result in Invoke throwing an exception because UI has been disposed. 
                // The race is inherent in the design, there's not much we can do.
                try
                {
                    // Invoke re-enters this method on the UI thread, where InvokeRequired is false
                    // and the callback runs; Invoke blocks until it finishes.
                    winFormsBrowser.Invoke(new ExecuteOnUIThreadDelegate<T>(ExecuteOnUIThread), callback, param);
                }
                catch (ObjectDisposedException)
                {
                    // ignore 
                }
            }
        }

        private delegate void ExecuteOnUIThreadDelegate<T>(Action<T> callback, T parameter);
    }
}
