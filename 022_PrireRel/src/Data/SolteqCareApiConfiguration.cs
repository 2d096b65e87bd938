/*
 * Builds the SolteqCare API client configuration from the current user's token and the configured
 * base URL.
 */
using System.Data.SqlClient;
using PrireRel.Data.Filters;
using System.Collections.Generic;
using NullableTypes;
using SolteqCare.Api.Client.Client;

namespace PrireRel.Data {
    public static class SolteqCareApiConfiguration {
        /// <summary>
        /// Builds the configuration containing the base url and the api key
        /// </summary>
        public static SolteqCare.Api.Client.Client.Configuration GetConfiguration() {
            // A new Configuration is built on each call, so the token is read when the method
            // runs. The prefix "Bearer" is registered under the same Authorization key as the
            // token.
            SolteqCare.Api.Client.Client.Configuration config = new SolteqCare.Api.Client.Client.Configuration(
                defaultHeaders: new Dictionary<string, string>(),
                apiKey: new Dictionary<string, string>() {  { "Authorization", Framework.Statics.TMCUser.Token }  },
                apiKeyPrefix: new Dictionary<string, string>() { { "Authorization", "Bearer" } },
                basePath: Configuration.Statics.RenmenoCareApiConfig.BaseUrl
            );
            return config;
        }
    }
}
