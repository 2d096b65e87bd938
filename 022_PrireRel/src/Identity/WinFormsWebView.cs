/*
 * Implements the OpenID Connect client's browser hook with a Windows Forms window that hosts a web
 * browser control. InvokeAsync opens the window at the start URL and waits. If navigation reaches
 * the end URL, the result is Success with that full URL as the response. If the window is closed
 * first, the default UserCancel result is returned.
 */
using System;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using IdentityModel.OidcClient.Browser;

namespace PrireRel.Identity
{
    public class WinFormsWebView : IBrowser
    {
        private readonly Func<Form> _formFactory;

        public WinFormsWebView(Func<Form> formFactory)
        {
            _formFactory = formFactory;
        }

        /// <summary>
        /// Convenience constructor whose factory builds a new plain form with the given title and
        /// size on each call.
        /// </summary>
        public WinFormsWebView(string title = "Authenticating ...", int width = 1024, int height = 768)
            : this(() => new Form
            {   // Default Form to host the WinForms Web Browser Control
                Name = "WebAuthentication",
                Text = title,
                Width = width,
                Height = height
            })
        {
        }

        public async Task<BrowserResult> InvokeAsync(BrowserOptions options, CancellationToken token = default)
        {
            using (Form form = _formFactory.Invoke())
            {
                using (ExtendedWebBrowser browser = new ExtendedWebBrowser { Dock = DockStyle.Fill })
                {
                    // One-shot signal that starts at zero so the wait blocks, and any of the three
                    // handlers releases it.
                    SemaphoreSlim signal = new SemaphoreSlim(0, 1);
                    BrowserResult result = new BrowserResult { ResultType = BrowserResultType.UserCancel };

                    form.FormClosed += (o, e) => signal.Release();

                    browser.NavigateError += (o, e) =>
                    {
                        // A redirect to the end URL may fail to load because nothing serves it, so
                        // the error event also counts as arriving.
                        if (e.Url.StartsWith(options.EndUrl))
                        {
                            e.Cancel = true; //Cancel so that this end_url is not actually hit, leaving our app hanging.
                            result.ResultType = BrowserResultType.Success;
                            result.Response = e.Url;
                            signal.Release();
                        }
                    };

                    browser.DocumentCompleted += (o, e) =>
                    {
                        if (e.Url.AbsoluteUri.StartsWith(options.EndUrl))
                        {
                            result.ResultType = BrowserResultType.Success;
                            // The full URL is kept because the client reads the authorization
                            // response from its query.
                            result.Response = e.Url.AbsoluteUri;
                            signal.Release();
                        }
                    };

                    try
                    {
                        form.Controls.Add(browser);
                        browser.Show();
                        form.Show();

                        browser.Navigate(options.StartUrl);

                        // Wait for the window to be closed, or for the browser to be redirected to the correct endurl.
                        await signal.WaitAsync();
                    }
                    finally
                    {
                        // Hide the browser and the form
                        form.Hide();
                        // Hiding in finally runs even if showing or navigating throws, and the
                        // using blocks then dispose both controls.
                        browser.Hide();
                    }

                    return result;
                }
            }
        }
    }
}
