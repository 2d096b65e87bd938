/*
 * Hosts the schema web page in an embedded Chromium browser, and also renders the page off screen
 * to return its source or a PDF. CEF is initialised once in the constructor. The visible browser,
 * its keyboard handler and its StateChangeMonitor are created only on Load, so WebBrowser and
 * StateChangeMonitor are null before that. Off-screen work chains three blocking waits: the
 * browser is initialised, the page has loaded, then the page reports itself available. Subclasses
 * drive the visible page by clicking elements and dispatching custom DOM events through injected
 * script.
 */
using System;
using System.Reflection;
using System.Threading.Tasks;
using System.Windows.Forms;
using CefSharp;
using CefSharp.WinForms;
using PrireRel.CybeTor.Printing;
using PrireRel.Interfaces;
using OffScreenChromiumWebBrowser = CefSharp.OffScreen.ChromiumWebBrowser;
using PrireRel.Framework;
using System.IO;
using System.Collections;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.WebSchema.UI
{
    // Launches and sends patient data to web-based Health Schema
    // Forwards data change notification
    internal partial class WebSchemaControl : UserControl
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private string _serviceUrl;

        /// <summary>
        /// url of health schema;
        /// </summary>
        public string ServiceUrl
        {
            get
            {
                // When no URL has been set, the browser gets a placeholder address instead of
                // null.
                return _serviceUrl ?? "blank:";
            }

            set
            {
                // Setting the URL reloads the browser only once Load has created it; before that,
                // the value is used when the browser is created.
                _serviceUrl = value;
                this.WebBrowser?.Load(ServiceUrl);
            }
        }

        protected ChromiumWebBrowser WebBrowser { get; private set; }

        public string SchemaGroupBoxText
        {
            set => schemaGroupBox.Text = value;
        }


        public StateChangeMonitor StateChangeMonitor { get; private set; }

        public WebSchemaControl()
        {
            InitCefSharp();
            // CEF must be initialised before any ChromiumWebBrowser is created, and that creation
            // happens later, on Load.
            InitializeComponent();
        }

#pragma warning disable IDE1006 // Code styling, inconsistent naming of private members with internal scope.
        private void HealthSchemaControl_Load(object sender, EventArgs e)
#pragma warning restore IDE1006 // Code styling, inconsistent naming of private members with internal scope.
        {
            WebBrowser = new ChromiumWebBrowser(ServiceUrl);
            WebBrowser.KeyboardHandler = new FakeKeyboardHandler();
            WebBrowser.Dock = DockStyle.Fill;
            WebBrowser.Name = "webBrowser";
            WebBrowser.TabIndex = 0;
            this.StateChangeMonitor = new StateChangeMonitor(this.WebBrowser);
            schemaGroupBox.Controls.Add(WebBrowser);
            // The handler removes itself after the first initialisation and then focuses the
            // browser.
            WebBrowser.IsBrowserInitializedChanged += this.WebBrowser_IsBrowserInitializedChanged;
        }

        private void WebBrowser_IsBrowserInitializedChanged(object sender, IsBrowserInitializedChangedEventArgs e)
        {
            if (e.IsBrowserInitialized)
            {
                WebBrowser.IsBrowserInitializedChanged -= this.WebBrowser_IsBrowserInitializedChanged;
                // BeginInvoke queues the focus call on the UI thread, because the change event may
                // arrive on another thread.
                WebBrowser.BeginInvoke(new Action(() => WebBrowser.Focus()));
            }
        }


        // Used by non-visible schemas, eg Poche and Post
        public string ReturnBrowserContent()
        {
            // An empty address starts the browser with no page; LoadPage below loads ServiceUrl
            // once the browser is initialised.
            var offScreenBrowser = new OffScreenChromiumWebBrowser("");

            // Use a separate StateChangeMonitor to check for schema availablity, because tcs below will take over the original one
            var monitor = new StateChangeMonitor(offScreenBrowser);

            WaitForBrowserReady(offScreenBrowser);
            LoadPage(offScreenBrowser, ServiceUrl);
            // This blocks the calling thread until the page raises SchemaAvailable with available
            // set to true; there is no timeout.
            WaitForAvailable(monitor);

            // Result blocks until the main frame's HTML source is returned.
            var content = offScreenBrowser.GetBrowser().MainFrame.GetSourceAsync().Result;
            offScreenBrowser.Dispose();
            return content;
        }

        // Create context for data conversion based on patientObject and invoke xslt transformation on data context
        public void InitializeWebschemaPrint(IPatient patientObject, string functionID)
        {
            // The generator takes a list, so the single patient is wrapped in one, and the
            // progress bar runs from 0 to a count of 1.
            var patientList = new ArrayList();
            patientList.Add(patientObject);
            // The progress form type and the data generator type come from Statics and are created
            // by reflection, so their methods are bound at run time.
            dynamic progressBar = Activator.CreateInstance(PrireRel.CybeTor.Framework.Statics.FormProgressType);
            progressBar.SetProgress(0, patientList.Count, 0, "Klargører data til print");
            dynamic patientPrintDataGenerator = Activator.CreateInstance(PrireRel.CybeTor.Framework.Statics.PatientPrintDataGeneratorType);
            System.Xml.XmlDocument xml = patientPrintDataGenerator.PrepareDataForPrint(patientList, progressBar);
            // The generated XML is passed with the function id to PrintHelper to print the
            // journal.
            PrintHelper.PrintJournal(patientObject, xml, functionID, null);
        }

        /// <summary>
        /// Creates a new browser and generates a PDF 
        /// </summary>
        public string GeneratePdf()
        {
            var offScreenBrowser = new OffScreenChromiumWebBrowser("");

            // Use a separate StateChangeMonitor to check for schema availablity, because tcs below will take over the original one
            var monitor = new StateChangeMonitor(offScreenBrowser);

            WaitForBrowserReady(offScreenBrowser);
            LoadPage(offScreenBrowser, ServiceUrl);
            WaitForAvailable(monitor);


            string pdfFileName = GetPdfFileName();
            // Wait blocks until Chromium has written the PDF to the temp path.
            offScreenBrowser.PrintToPdfAsync(pdfFileName).Wait();
            offScreenBrowser.Dispose();

            return pdfFileName;
        }

        /// <summary>
        /// Subscribing before checking IsBrowserInitialized covers the case where initialisation
        /// finishes between the two steps. TrySetResult lets either path complete the task without
        /// error, even if both run.
        /// </summary>
        private void WaitForBrowserReady(OffScreenChromiumWebBrowser browser)
        {
            var tcs = new TaskCompletionSource<bool>();
            EventHandler handler = null;
            handler = (sender, args) =>
            {
                browser.BrowserInitialized -= handler;
                Task.Run(() => tcs.TrySetResult(true));
            };

            browser.BrowserInitialized += handler;
            if (browser.IsBrowserInitialized)
            {
                browser.BrowserInitialized -= handler;
                tcs.TrySetResult(true);
            }
            tcs.Task.Wait();
        }

        /// <summary>
        /// Blocks until the browser reports that loading has stopped. With an empty address nothing
        /// is loaded, so it returns only when some other load stops.
        /// </summary>
        public void LoadPage(IWebBrowser browser, string address)
        {
            var tcs = new TaskCompletionSource<bool>();
            EventHandler<LoadingStateChangedEventArgs> handler = null;
            handler = (sender, args) =>
            {
                if (!args.IsLoading)
                {
                    browser.LoadingStateChanged -= handler;
                    Task.Run(() => tcs.TrySetResult(true));
                }
            };

            // Subscribing before Load makes sure the end of this load is not missed.
            browser.LoadingStateChanged += handler;

            if (!string.IsNullOrEmpty(address))
            {
                browser.Load(address);
            }

            tcs.Task.Wait();
        }

        /// <summary>
        /// Only an available value of true ends the wait; false reports leave the handler attached.
        /// </summary>
        private void WaitForAvailable(StateChangeMonitor monitor)
        {
            var tcs = new TaskCompletionSource<bool>();
            EventHandler<SchemaAvailable> handler = null;
            handler = (sender, args) =>
            {
                if (args.Available)
                {
                    monitor.SchemaAvailable -= handler;
                    Task.Run(() => tcs.TrySetResult(true));
                }
            };

            monitor.SchemaAvailable += handler;
            tcs.Task.Wait();
        }

        private static string GetPdfFileName()
        {
            // GetTempFileName creates an empty file, which is deleted; the name is then reused
            // with .pdf appended, so tmp1A2B.tmp becomes tmp1A2B.tmp.pdf.
            string tempPath = Path.GetTempFileName();
            File.Delete(tempPath);

            return tempPath + ".pdf";
        }

        //**************** Show developer tools */ 
#pragma warning disable IDE1006 // Code styling, inconsistent naming of private members with internal scope.
        private void ShowDeveloperTools(object sender, EventArgs e)
#pragma warning restore IDE1006 // Code styling, inconsistent naming of private members with internal scope.
        {

        }
        protected void ClickElementWithId(string id)
        {
            // The id is inserted into the script unescaped. The about:blank and 1 arguments are
            // only the script URL and start line that Chromium uses in error reports.
            WebBrowser.GetMainFrame().ExecuteJavaScriptAsync("document.getElementById('" + id + "').click()", "about:blank", 1);
        }

        /// <summary>
        /// Each value has its backslashes and single quotes escaped and is wrapped in single
        /// quotes; names and the event name are not escaped. For ("dentistId", "42") the script is
        /// document.dispatchEvent(new CustomEvent('SaveWithDentistId', {detail : {dentistId:
        /// '42',}})).
        /// </summary>
        protected void RaiseCustomEvent(string eventName, params (string paramName, string paramValue)[] parameters)
        {
            string parameterString = string.Empty;
            foreach (var (paramName, paramValue) in parameters)
            {
                parameterString += $"{paramName}: '{paramValue?.Replace("\\", "\\\\").Replace("'", "\\'")}',";
            }

            if (parameters.Length > 0)
            {
                parameterString.Substring(0, parameterString.Length - 1);
            }

            WebBrowser.GetMainFrame().ExecuteJavaScriptAsync($"document.dispatchEvent(new CustomEvent('{eventName}', {{detail : {{{parameterString}}}}}))",
                "about:blank", 1);
        }

        #region CefSharp

        private void InitCefSharp()
        {
            // Cef.Initialize runs only once per process, so later controls reuse the first
            // settings.
            if (!Cef.IsInitialized)
            {
                // Legacy binding lets StateChangeMonitor register itself with RegisterJsObject.
                CefSharpSettings.LegacyJavascriptBindingEnabled = true;

                // Windowless rendering is required by the off-screen browsers used for source and
                // PDF capture, and Locale sets Chromium's UI language to Danish.
                var settings = new CefSettings
                {
                    //These are very important to init.
                    WindowlessRenderingEnabled = true,
                    IgnoreCertificateErrors = false,
                    Locale = "da-DK", 
                };
                Cef.Initialize(settings);
            }
        }

        #endregion //CefSharp
    }
}
