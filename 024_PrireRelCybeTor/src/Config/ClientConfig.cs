/*
 * Finds the client configuration file path, makes sure its directory exists, and builds a
 * ConfigFactory that loads the file or writes defaults to it. Any failure is logged and shown to
 * the user, and a factory built from defaults only is used instead.
 */
using log4net;
using System;
using System.IO;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Config
{
    /// <summary>
    /// Loads the client configuration from the config file named in app.config.
    /// If the file does not exist, then it is created using default values
    /// </summary>
    public class ClientConfig
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Directory of the running executable, taken as everything before the last backslash of
        /// its path.
        /// </summary>
        private static readonly string appPath = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\\"));
        public static void loadConfig()
        {
            // Passing a null probing path makes the factory scan the executable directory for
            // configuration assemblies.
            loadConfig(appPath, null);
        }

        public static void loadConfig(string applicationPath, string probingPath)
        {
            string realConfigFile = "";
            //check if the location of the config file has been set in the app.config file
            try
            {
                // If this throws, the catch below shows a warning and realConfigFile stays empty.
                realConfigFile = ConfigHelper.ClientConfigFileProper;
                var fileInfo = new FileInfo(realConfigFile);
                var dir = new DirectoryInfo(fileInfo.DirectoryName);
                // Creating the directory first lets a later save write a new file there when none
                // exists yet.
                if (Directory.Exists(dir.FullName) == false)
                {
                    Directory.CreateDirectory(dir.FullName);
                }

                log.Debug("app.config configfile = " + realConfigFile);
            }
            catch (Exception e)
            {
                log.Warn("Missing configfile property in app.config file." + Environment.NewLine + "The client will operate with default values and the settings will not be saved.");
                log.Warn(e.Message);
                log.Warn(e.StackTrace);

                MessageBox.Show("Missing configfile property in app.config file." + Environment.NewLine + "The client will operate with default values and the settings will not be saved.");
                // Builds the sections from defaults by scanning, with no file name set. The second
                // try below still runs afterwards.
                new ConfigFactory();
            }

            try
            {
                if (probingPath == null)
                {
                    new ConfigFactory(realConfigFile);
                }
                else
                {
                    new ConfigFactory(realConfigFile, probingPath);
                }
            }
            catch (Exception e)
            {
                log.Error("Error loading configuration...", e);
                MessageBox.Show("Der opstod en fejl da konfigurationen skulle indlæses. Standard værdier vil blive brugt.");
                new ConfigFactory();
            }
        }
    }
}
