/*
 * Wraps an OpenID Connect client set up for this desktop app. Its one login call returns the
 * tokens as AuthData, or logs the error and returns null.
 */
using System.Threading.Tasks;
using IdentityModel.OidcClient;
using log4net;

namespace PrireRel.Identity
{
    public class IdentityClient
    {
        private readonly OidcClient _oidcClient;

        public IdentityClient(string authority, string clientId, string clientSecret, string scope)
        {
            // The redirect URI must match the client's registration, and the embedded
            // WinFormsWebView watches for it to finish the sign-in.
            OidcClientOptions options = new OidcClientOptions
            {
                Authority = authority,
                ClientId = clientId,
                ClientSecret = clientSecret,
                Scope = scope,
                RedirectUri = "http://localhost/winforms.client",

                // Enable embedded browser window instead of launching a new Process
                Browser = new WinFormsWebView("Authenticating ...", 1024, 768)
            };

            // The client is built once and reused by every LoginAsync call.
            _oidcClient = new OidcClient(options);
        }
        
        public async Task<AuthData> LoginAsync()
        {
            LoginResult loginResult = await _oidcClient.LoginAsync();
            // On error the caller gets null, so callers must check before reading AccessToken.
            if (!loginResult.IsError)
            {
                return new AuthData
                {
                    AccessToken = loginResult.AccessToken,
                    AccessTokenExpiration = loginResult.AccessTokenExpiration,
                    IdToken = loginResult.IdentityToken,
                    User = loginResult.User
                };
            }

            log.Error("Error while logging in with AzureAd: " + loginResult.Error);
            return null;
        }

        private static readonly ILog log =
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
