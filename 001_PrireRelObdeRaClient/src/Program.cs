/*
 * Starts the desktop client. It sets up error handling, logging and the error dialog, then uses a
 * named mutex so only one copy runs per machine. It can check for the Crystal Reports engine,
 * loads configuration, shows a login dialog, and checks the stored default area and chair against
 * the data. Finally it runs ClientUIP as the application context. Main and the exit handler share
 * state through static fields: the mutex, and the user configuration provider placed in
 * PrireRel.Configuration.Statics.
 */
using log4net;
using System;
using System.Configuration;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Config.UI;

namespace PrireRel.ObdeRa.Client
{
    public class Program
    {
        /// <summary>
        /// The logger is named after this class, because GetCurrentMethod runs inside the static
        /// initializer of Program.
        /// </summary>
        private static log4net.ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// The file name alone, without the folder, so copies of the same executable in different
        /// folders share one mutex name.
        /// </summary>
        private static string appExeName = Path.GetFileName(System.Windows.Forms.Application.ExecutablePath);
        static private DateTime clientStartTime = System.DateTime.Now;
        private static ClientUIP clientUIP;
        /// <summary>
        /// Set by the Mutex constructor: true only when this process created the named mutex, false
        /// when it already existed.
        /// </summary>
        private static bool mutCreated = false;
        private static Mutex instanceMutex;
        private const string CONST_AL_ENABLE_AUTO_LOGIN_KEY = "AL_EnableAutoLogin";
        private const string CONST_AL_USER_NAME_KEY = "AL_UserName";
        private const string CONST_AL_PASSWORD_KEY = "AL_Password";
        /// <summary>The main entry point for the application. </summary>
        [STAThread]
        public static void Main()
        {
            //Logging and error handling
            ErrorHandler.Initialize();

			// Make the cursor into a busy cursor for a while
			System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;
            log.Info("### CLIENT START ###");
            log.Info("Executable : " + appExeName);
            log.Info("Version : " + System.Windows.Forms.Application.ProductVersion);
            // The error dialog is the dental client's FormError, which takes its caption from that
            // client's string pool (Config/LORVAFENStrings.xml beside the program).
            PrireRel.Framework.Statics.FormErrorType = typeof(PrireRel.CybeTor.FormError);
            // The configuration manager is built for Danish, reading from and writing to the
            // program's own folder.
            PrireRel.CybeTor.Statics.LORVAFENConfiguration = new PrireRel.CybeTor.ConfigurationManager(System.Windows.Forms.Application.StartupPath, PrireRel.CybeTor.ConfigurationManager.ClientLanguage.da, "", System.Windows.Forms.Application.StartupPath);
            PrireRel.CybeTor.Statics.LORVAFENResourcePool = new PrireRel.CybeTor.ResourcePool();

            clientStartTime = System.DateTime.Now;

            //Application mutex
            instanceMutex = new System.Threading.Mutex(true, appExeName, out mutCreated);
            // The mutex already existed, so another copy started earlier holds it and this one
            // stops before touching configuration.
            if (!mutCreated)
            {
                log.Fatal("Exiting, program is already running on the machine!");
                System.Windows.Forms.MessageBox.Show("Programmet kører allerede på denne maskine!" + Environment.NewLine + "Programmet lukkes.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }


            // Defaults to true, so if the crystalreportcheck setting is missing or not a bool, the
            // empty catch leaves the check on.
            bool crystalCheckEnabled = true;
            try
            {
                AppSettingsReader reader = new AppSettingsReader();
                crystalCheckEnabled = (bool)reader.GetValue("crystalreportcheck", typeof(bool));
            }
            catch
            {
              
            }
            //Check that crystal is not missing
            if (crystalCheckEnabled)
            {
                try
                {
                    // Only a FileNotFoundException counts as a missing runtime and closes the
                    // program; any other exception from the probe is ignored and startup goes on.
                    Tools.QueryAssemblyInfo("CrystalDecisions.CrystalReports.Engine");
                }
                catch (FileNotFoundException ex)
                {
                    log.Fatal("Exiting, crystal report is missing!", ex);
                    System.Windows.Forms.MessageBox.Show("Crystal Report Runtime er ikke installeret!" + Environment.NewLine + "Programmet lukkes.", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                catch (Exception)
                {
                }
            }

            //Configuration
            try
            {
               log.Info("Loading the configuration");

                //Load user config
                ClientConfig.loadConfig();
            }
            catch (Exception e)
            {
                log.Fatal("There was a problem loading the configuration. Program will exit.", e);
                System.Windows.Forms.MessageBox.Show("Der opstod en fejl ved indlæsning af konfigurationen." + Environment.NewLine + "Programmet lukkes.", "Problem", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }


            // Both objects come from the configuration loaded just above, so loadConfig must
            // succeed first.
            ServerConfig serverConfig = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);
            GeneralConfig generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            // The handler is attached before Active is set, so a change raised by activation is
            // caught. The handler is also called directly so TMCServerConfig is filled before
            // login whether or not an event fired.
            serverConfig.ConfigChangedEvent += new PrireRel.ObdeRa.Config.BaseConfig.ConfigChangedDelegate(serverConfig_ConfigChangedEvent);
            serverConfig.Active = true;
            serverConfig_ConfigChangedEvent();

            // The exit handler later casts this provider back to UserConfiguration and saves it,
            // so it must stay of that type.
            PrireRel.Configuration.Statics.TMCListViewConfigProvider = new PrireRel.ObdeRa.Config.UserConfiguration();
            PrireRel.Configuration.Statics.TMCGeneralConfig = generalConfig;
            PrireRel.Configuration.Statics.RenmenoCareApiConfig = new PrireRel.ObdeRa.Config.RenmenoCareConfig();

            //Prompt user for login
            int providedLoginId = 0;
            string providedLoginName = "";
            string providedLoginPassword = "";

            Cursor.Current = Cursors.Arrow;

            var result = DialogResult.None;
            if (providedLoginId != 0)
            {
                using (var login = new frmLogin(providedLoginName, providedLoginPassword))
                {
                    result = login.ShowDialog();
                }
            }
            else
            {
                using (frmLogin login = new frmLogin())
                {
                    // Fills in the Windows account name and puts focus in the password box, so the
                    // user usually types only the password.
                    login.textBoxLogin.Text = Environment.UserName;
                    login.textBoxPassword.Select();
                    result = login.ShowDialog();
                }
            }

            //Early out
            if (result != DialogResult.OK)
            {
                log.Info("User cancelled the login");
                // ApplicationExit is not subscribed yet at this point, so the handler is called by
                // hand to save user settings, log uptime and release the mutex.
                Application_ApplicationExit(null, null);
                return;
            }

            //Check that the default local area has not been deleted
            if (generalConfig.DefaultLocalAreaId != null)
            {
                // The id is passed as a string; a null result means the stored local area is no
                // longer in the data.
                var localArea = DataManagerFactory.localAreaDataManager.GetObjectByID(generalConfig.DefaultLocalAreaId.Value.ToString());
                if (localArea == null)
                {
                    log.WarnFormat("The client configuration pointed to a missing default localarea (id:{0}). The default localarea has been reset.", generalConfig.DefaultClinicId);
                    generalConfig.DefaultClinicId = null;
                    ConfigFactory.save();
                }
            }

            //Check that the default chair has not been deleted
            if (generalConfig.DefaultChairId != null)
            {
                // The chair id is checked through the district data manager. If nothing is found,
                // the id is cleared and saved, so the next start does not warn again.
                var district = DataManagerFactory.districtDataManager.GetObjectByID(generalConfig.DefaultChairId.Value.ToString());
                if (district == null)
                {
                    log.WarnFormat("The client configuration pointed to a missing default district (id:{0}). The default district has been reset.", generalConfig.DefaultChairId);
                    generalConfig.DefaultChairId = null;
                    ConfigFactory.save();
                }
            }

            UtilityFunctions.EnableBusyIndicators();
            // Marks the shared framework state as running before the main context is built.
            PrireRel.Framework.Statics.TMCIsRunning = true;
            //context for the application
            clientUIP = new ClientUIP();

            // Subscribed only after login, so the handler runs once when the message loop ends.
            System.Windows.Forms.Application.ApplicationExit += new EventHandler(Application_ApplicationExit);

            log.Info("Ready");

            // Blocks until the ClientUIP context exits; ApplicationExit then fires before Main
            // returns.
            System.Windows.Forms.Application.Run(clientUIP);
        }

        private static void serverConfig_ConfigChangedEvent()
        {
            // Reads the current ServerConfig from the factory again, so the shared static follows
            // every change the event reports.
            PrireRel.Configuration.Statics.TMCServerConfig = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);
        }

        static private void Application_ApplicationExit(object sender, EventArgs e)
        {
			((PrireRel.ObdeRa.Config.UserConfiguration)PrireRel.Configuration.Statics.TMCListViewConfigProvider).save();

			log.Info(ErrorHandler.Uptime);
            log.Info("### CLIENT CLOSED ###");
            // The mutex was created with initial ownership on the thread that runs Main. Releasing
            // it here, on that same thread, lets a new copy of the client start.
            instanceMutex.ReleaseMutex();
        }
    }
}
