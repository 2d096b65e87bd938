/*
 * Locates the client configuration file and passes it to ConfigFactory, which the log message
 * describes as scanning assemblies for config classes. Empty config and probing paths fall back to
 * a shared application-data folder and to the application's base directory, while paths that are
 * given must exist. The file name comes from the "configfile" app setting. A bare name is placed
 * under the config directory, and a copy left beside the executable is moved there when the new
 * location lacks the file.
 */
using System;
using static PrireRel.Configuration.Statics;
using static PrireRel.Framework.Statics;
using System.IO;
using PrireRel.Framework.Exceptions;
using System.Configuration;
using System.Reflection;
using log4net;

namespace PrireRel.ObdeRa.Config.UI
{
	/// <summary>
	/// Summary description for ClientConfig.
	/// </summary>
	public class ClientConfig
	{
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		private static string appPath = AppDomain.CurrentDomain.BaseDirectory;
		private static string defaultConfigPath = Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) + @"\PrireRel\TM Sund\";		
  
		public static void loadConfig()
		{
            ClientConfig.loadConfig(null, null);
	  }

	    public static void loadConfig(string configpath, string probingPath)
	    {
            // Make sure config has a path.
            if (string.IsNullOrEmpty(configpath))
            {
                // The default path ends in a backslash, so a bare file name can be appended
                // directly. A caller's path is used as given and needs its own trailing separator.
                configpath = ClientConfig.defaultConfigPath;
            }
            else
            {
                if (!Directory.Exists(configpath))
                {
                    throw new DefaultException("invalid config file path : " + configpath);
                }
            }

            // Make sure path for probing path is correct, if it is set.
            if (string.IsNullOrEmpty(probingPath))
            {
                probingPath = ClientConfig.appPath;
            }
            else
            {
                if (!Directory.Exists(probingPath))
                {
                    throw new DefaultException("invalid probing path : " + probingPath);
                }
            }

            log.Info("Loading the configuration...");
            log.Debug("configPath:" + configpath);
            log.Debug("probingPath:" + probingPath);

			string configFile = "";
			log.Debug("Reading configfile property from app.config.");
			//loads the config path from app.config
			try
			{
				AppSettingsReader ar = new AppSettingsReader();
				configFile = (string)ar.GetValue("configfile", typeof(System.String));
				log.Debug("configfile from appsettings :" + configFile);
			}
			catch (Exception e)
			{
				log.Fatal("Could not read configfile property from app.config.", e);
				// The error is rethrown after logging because without this setting no config file
				// name is known.
				throw;
			}

			// A value with no backslash counts as a bare name, so "client.xml" becomes the config
			// folder plus "client.xml". Any value that contains a backslash is used unchanged.
			if (!(configFile.IndexOf(@"\") > -1))
			{
				log.Debug("Path is not written in app.config, only file name, config file is placed at standard place.");
				string backupCfgFile = configFile;
				configFile = configpath + configFile;

				// Support old location for config files.
				try
				{
					if (!File.Exists(configFile))
					{
						log.Info("New config file not present at " + configFile + ". Checking if the old can be copied.");
						string oldPath = AppDomain.CurrentDomain.BaseDirectory + backupCfgFile;
						if (File.Exists(oldPath))
						{
							// The old file is deleted only after a copy succeeded and the new file
							// exists, so a failed copy keeps the original. File.Copy does not
							// overwrite an existing file.
							bool copied = false;
							log.InfoFormat("Found old config file at {0}. Now trying to copy it to {1}", oldPath, configFile);
							try
							{
								Directory.CreateDirectory(Path.GetDirectoryName(configFile));
								File.Copy(oldPath, configFile);
								log.Info("Successfully copied the old config file.");
								copied = true;
							}
							catch (Exception e)
							{
								log.Warn("Failed to copy old config file.", e);
							}

							if (copied && File.Exists(configFile))
							{
								try
								{
									File.Delete(oldPath);
									log.Info("Successfully deleted the old config file.");
								}
								catch (Exception e)
								{
									log.Warn("Failed to delete the old config file. It has to be removed manually.", e);
								}
							}
						}
					}
				}
				catch (Exception e)
				{
					log.Warn("Something went wrong when trying to recover old config file.", e);
				}
			}
            log.Info("Config file : " + configFile);
            log.Info("Now scanning all dll's for config classes.");
			if (probingPath == null)
			  new ConfigFactory(configFile);
			else
			  new ConfigFactory(configFile, probingPath);

		}

	}
}
