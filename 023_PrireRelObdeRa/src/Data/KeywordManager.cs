using System;
using System.Configuration;
using System.Reflection;

using log4net;
using SolteqCare.Api.Client;

namespace PrireRel.ObdeRa.Data
{
	/// <summary>
	/// KeywordManager provides easy access to keywords in the system.
	/// </summary>
	public class KeywordManager : PrireRel.General.KeywordManager
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public const string CONST_KEYWORD_BRAIN_AND_HEART = "BrainAndHeart";
		public const string CONST_KEYWORD_SCHOOL_HEALTH = "skolesundhed.dk";
		
		/// <summary>
		/// Constructor.
		/// Will validate all keywords.
		/// </summary>
		public KeywordManager()
		{
			// Validation runs on every construction, so a missing scheduling keyword surfaces when
			// the manager is created rather than at first use.
			Validate();
		}
		/// <summary>
		/// Will check for existance of neccessary keywords.
		/// </summary>
		private void Validate()
		{
			log.Debug("validating keywords");
			CheckKeyword("preferredTime");
			CheckKeyword("preferredEqualWeeks");
			CheckKeyword("preferredDay");
			log.Debug("keywords seems to be ok...");
		}

		public bool EnableNemSMS
		{
			get { return IsPositive("GlobalSettings", "enableNemSMS"); }
		}

		public bool EnableSUS
		{
			get { return IsPositive("GlobalSettings", "SUS"); }
		}

		/// <summary>
		/// Gets whether or not the the SchoolHealth external API should be used.
		/// </summary>
		public bool IsSchoolHealthEnabledByKeyword
		{
			get
			{
				// Presence of the keyword alone enables the service; its value is not inspected.
				return (DataManagerFactory.keywordManager.GetKeyword(CONST_KEYWORD_SCHOOL_HEALTH) != null);
			}
		}

		/// <summary>
		/// Gets whether or not Acadre should be enabled or not.
		/// </summary>
		public bool IsAcadreEnabledByKeyword
		{
			get
			{
				// Reads through the shared instance from DataManagerFactory rather than this one,
				// unlike the GlobalSettings switches above.
				return DataManagerFactory.keywordManager.IsPositive("AcadreSettings", "EnableAcadre");
			}
		}

		/// <summary>
		/// Gets whether or not ADBB should be enabled or not.
		/// </summary>
		public bool EnableADBB
		{
			get
			{
				return IsPositive("GlobalSettings", "ADBB");
			}
		}

		/// <summary>
		/// Gets whether or not PUF should be enabled or not.
		/// </summary>
		public bool EnablePUF
		{
			get { return IsPositive("GlobalSettings", "PUF"); }
		}

		public bool EnableNBO
		{
			get { return IsPositive("GlobalSettings", "NBO"); }
		}

		/// <summary>
		/// Gets whether or not local area securiy should be enabled or not.
		/// </summary>
		public bool EnableLocalAreaSecurity
		{
			get { return IsPositive("GlobalSettings", "EnableLocalAreaSecurity"); }
		}

		/// <summary>
		/// Gets the audio application.
		/// </summary>
		public string AudioApplication
		{
			get
			{
				AppSettingsReader appSetReader = new AppSettingsReader();
				// Environment variables such as %ProgramFiles% in the setting are expanded;
				// AppSettingsReader throws if the key is absent from the application config.
				return Environment.ExpandEnvironmentVariables((string)appSetReader.GetValue("AudioApplicationType", typeof(string)));
			}
		}

        /// <summary>
		/// Gets whether or not the eDoc is present in the keyword table.
        /// </summary>
        public bool IsEDocEnabledByKeyword
        {
            get
            {
                return !string.IsNullOrEmpty(DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("eDocServiceURL")) && DataManagerFactory.keywordManager.GlobalSettings.GetItemValue("eDocServiceURL").Length > "http://".Length;
            }
        }

		/// <summary>
		/// Gets whether or not the the Brain & Heart external API should be used.
		/// </summary>
		public bool IsBrainAndHeartEnabledByKeyword
		{
			get
			{
				// Like school health, only the keyword's existence matters here, not its value.
				return (DataManagerFactory.keywordManager.GetKeyword(CONST_KEYWORD_BRAIN_AND_HEART) != null);
			}
		}
	}
}
