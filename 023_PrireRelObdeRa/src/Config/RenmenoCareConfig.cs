/*
 * Finds service addresses at construction. It derives a HealthSchema address from the server URL,
 * downloads its assets/config.json synchronously to read the API and identity server URLs, and
 * then starts a background read of the identity server's OpenID configuration. AllowPasswordLogin
 * blocks until that background read finishes, then returns the discovered flag or its default of
 * true. Network and parse failures in either stage are logged, not thrown.
 */
using System;
using Newtonsoft.Json.Linq;
using System.Threading.Tasks;
using System.Net.Http;
using System.Linq;
using System.Reflection;
using PrireRel.Configuration;

namespace PrireRel.ObdeRa.Config
{
	public class RenmenoCareConfig : IRenmenoCareApiConfig
	{
		private static log4net.ILog Log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		private Task configurationReadTask;

		public bool AllowPasswordLogin
		{
			get
			{
				// Ensure that the task that reads setting from identity is done.
				if(configurationReadTask != null && !configurationReadTask.IsCompleted)
				{
					configurationReadTask?.Wait();
				}

				return allowPasswordLogin;
			}
		}
		public string BaseUrl { get; set; }
		public string IdentityServerUrl { get; }

		private bool allowPasswordLogin = true;

		public RenmenoCareConfig()
		{
			var healthschemaConfig = this.GetHealthschemaUrl();

			try
			{

				HttpClient c = new HttpClient();
				var configResult = c.GetStringAsync(healthschemaConfig + "/assets/config.json").Result;
				var o = JObject.Parse(configResult);
				// A missing renmenoCareApi key throws here and leaves BaseUrl null, while a
				// missing renmenoCareIdentity key just leaves IdentityServerUrl null.
				this.BaseUrl = o["renmenoCareApi"].ToString();
				this.IdentityServerUrl = o["renmenoCareIdentity"]?.ToString();

				if(!string.IsNullOrEmpty(this.IdentityServerUrl))
				{
					// The continuation runs even when the request failed. Reading x.Result then
					// throws, the catch logs it, and allowPasswordLogin keeps its default of true.
					this.configurationReadTask = c.GetStringAsync(this.IdentityServerUrl + "/.well-known/openid-configuration").ContinueWith(x =>
					{
						try
						{
							var openidconf = JObject.Parse(x.Result);
							if(openidconf.ContainsKey("allowPasswordLogin"))
							{
								this.allowPasswordLogin = (bool)openidconf["allowPasswordLogin"];
							}
						}
						catch(Exception e)
						{
							Log.Error("Unable to reach identityServer to check if azure is enabled", e);
						}
					});
				}
			}
			catch(Exception e)
			{
				Log.Error("Unable to reach healthSchema config to get idp address", e);
			}
		}

		string GetHealthschemaUrl()
		{
			var serverConfigUrl = PrireRel.Configuration.Statics.TMCServerConfig.ServerURL;
			// The server URL must contain "/XMLController", because otherwise IndexOf returns -1
			// and Substring throws. For example, ".../app/XMLController/x" gives
			// ".../app/HealthSchema".
			var index = serverConfigUrl.IndexOf("/XMLController");

			return serverConfigUrl.Substring(0, index) + "/HealthSchema";
		}
	}
}
