/*
 * Holds the tokens, the access-token expiry and the user claims from a successful OpenID Connect
 * login.
 */
using System;
using System.Security.Claims;

namespace PrireRel.Identity
{
    public class AuthData
    {
        public string AccessToken { get; set; }

        public DateTime AccessTokenExpiration { get; set; }

        public string IdToken { get; set; }

        public ClaimsPrincipal User { get; set; }
    }
}
