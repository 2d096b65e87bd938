using System;
using System.Net.Http;
using System.Threading.Tasks;
using log4net;
using Newtonsoft.Json.Linq;

namespace PrireRel.CybeTor.Config
{
    /// <summary>
    /// Reads the care API and identity server addresses from the HealthSchema site's
    /// assets/config.json when constructed, then checks in the background whether password login is
    /// allowed.
    /// </summary>
    public class HealthschemaConfig
    {
        #region Private Variables
        private static ILog Log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private string apiUrl;
        private readonly string identityServerAddress;
        /// <summary>
        /// Stays true when no identity server is configured, when it can't be reached, or when its
        /// discovery document has no allowPasswordLogin key.
        /// </summary>
        private bool allowPasswordLogin = true;
        private static HealthschemaConfig _instance;
        private Task configurationReadTask;

        #endregion

        #region Public Properties
        /// <summary>
        /// The bool that governs whether users can long with their password (true) or if Azure B2C Login is required (false)
        /// </summary>
        public bool PasswordLoginAllowed
        {
            get
            {
                // read on demand, so if we are awaiting a read, we need to wait for it
                if (configurationReadTask != null && !configurationReadTask.IsCompleted)
                {
                    // Blocks until the background discovery read has finished, so the flag is
                    // never returned before the identity server has answered.
                    configurationReadTask?.Wait();
                }

                return allowPasswordLogin;
            }

        }
        /// <summary>
        /// The url of the identity server bound to the care server that we are using
        /// </summary>
        public string IdentityServerUrl => identityServerAddress;

        /// <summary>
        /// HealthschemaConfig singleton instance
        /// </summary>
        public static HealthschemaConfig Instance => _instance ?? (_instance = new HealthschemaConfig());
        #endregion
        /// <summary>
        /// HealthschemaConfig constructor
        /// </summary>
        public HealthschemaConfig()
        {
            // The fetch below is waited on synchronously, so construction takes as long as the
            // HealthSchema site takes to respond.
            var healthschemaUrl = GetHealthschemaUrl();

            var client = new HttpClient();
            var configurationContent = client.GetStringAsync(healthschemaUrl + "/assets/config.json").Result;
            var configJsonObj = JObject.Parse(configurationContent);
            apiUrl = configJsonObj["renmenoCareApi"].ToString();
            // The identity key is optional. When it is missing the address is null and the
            // password-login check below is skipped.
            identityServerAddress = configJsonObj["renmenoCareIdentity"]?.ToString();

            if (!string.IsNullOrEmpty(identityServerAddress))
            {
                // Read identityserver to check if azure is configured
                configurationReadTask =
                    client.GetStringAsync($"{identityServerAddress}/.well-known/openid-configuration").ContinueWith(
                        x =>
                        {
                            // A failed request surfaces here through x.Result. Network and parse
                            // errors are logged, and the default flag is kept.
                            try
                            {
                                var jsonResult = JObject.Parse(x.Result);
                                if (jsonResult.ContainsKey("allowPasswordLogin"))
                                {
                                    allowPasswordLogin = jsonResult["allowPasswordLogin"].Value<bool>();
                                }
                            }
                            catch (Exception ex)
                            {
                                Log.Error("Unable to reach identityServer to check if azure is enabled", ex);
                            }
                        });
            }
        }

        /// <summary>
        /// Get the API URL
        /// </summary>
        /// <returns></returns>
        public string GetApiUrl()
        {
            // Fetches from the care server again only when the constructor left apiUrl empty.
            if (string.IsNullOrEmpty(apiUrl))
            {
                apiUrl = GetUrlFromCareServer();
            }

            return apiUrl;
        }

        #region Private methods
        /// <summary>
        /// Reads the API url from the assets/config of the health schema site.
        /// </summary>
        /// <returns></returns>
        private static string GetUrlFromCareServer()
        {
            var healthschemaUrl = GetHealthschemaUrl();

            var client = new HttpClient();
            var configurationContent = client.GetStringAsync(healthschemaUrl + "/assets/config.json").Result;
            var configJsonObj = JObject.Parse(configurationContent);
            return configJsonObj["renmenoCareApi"].ToString();
        }

        /// <summary>
        /// Swaps everything from "/XMLController" onward for "/HealthSchema", e.g.
        /// "&lt;base&gt;/XMLController/x" becomes "&lt;base&gt;/HealthSchema".
        /// </summary>
        public static string GetHealthschemaUrl()
        {  
            var clientUrl = PrireRel.Configuration.Statics.TMCServerConfig.ServerURL;
            var plusXmlControllerPlace = clientUrl.IndexOf("/XMLController");

            return clientUrl.Substring(0, plusXmlControllerPlace) + "/HealthSchema";
        }
        #endregion
    }
}
