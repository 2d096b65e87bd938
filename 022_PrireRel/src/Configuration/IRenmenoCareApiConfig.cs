/*
 * API connection settings: a settable base URL, plus read-only login options.
 */
namespace PrireRel.Configuration
{
    public interface IRenmenoCareApiConfig
    {
        string BaseUrl { get; set; }

        bool AllowPasswordLogin { get; }

        string IdentityServerUrl { get; }
    }
}
