/*
 * Opens a patient's record in the system's default browser. The URL is the CopePatientUrl app
 * setting with the patient id added as the cpr query parameter. Success is reported to the base
 * class with code 0 and failure with -1. Errors are logged and shown to the user in a message box
 * rather than rethrown. The menu label is read from configuration, with a built-in fallback.
 */
using System;
using System.Reflection;
using System.Diagnostics;
using System.Configuration;
using System.Windows.Forms;

using log4net;
 
using PrireRel.Data.PropertyAttributes;

namespace PrireRel.CybeTor.Plugin.Cope
{
    public class CopeManager : BasePatientPlugin
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Only the patientid is used in this plugin
        /// </summary>
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            log.Debug("Executing Cope plugin (v." + Assembly.GetExecutingAssembly().GetName().Version + ")");
            log.DebugFormat("patientid : {0}",PatientId);
            log.DebugFormat("FirstName : {0}", FirstName);
            log.DebugFormat("LastName : {0}", LastName);

            // The same single PatientId attribute goes with both the success and the failure
            // access-log entries.
            GenericAttribute[] logItems = new GenericAttribute[1] { new GenericAttribute("PatientId", PatientId) };
            Uri copeQuery = null;

            try
            {
                // If the setting is missing, ConfigurationValue returns null and this becomes just
                // "?cpr=<id>". That is not absolute, so TryCreate below fails and the
                // UriFormatException path is taken.
                String copePatientUrl = ConfigurationValue("CopePatientUrl") + "?cpr=" + PatientId;
                log.Debug("The following Cope URL has been constructed: " + copePatientUrl);

                if (Uri.TryCreate(copePatientUrl, UriKind.Absolute, out copeQuery))
                {
                    log.Debug("Launching the default browser at the following URL: " + copeQuery.AbsoluteUri);
                    Process.Start(new ProcessStartInfo(copeQuery.AbsoluteUri));
                }
                else throw new UriFormatException("Constructed Cope URL '" + copePatientUrl + "' is not well-formed");

                log.Debug("Done executing Cope plugin");

                // This is reached only after Process.Start returns. If starting the browser
                // throws, the catch logs -1 instead of 0.
                base.LogClientPluginAccess(0, logItems);
            }
            catch (Exception e)
            {
                base.LogClientPluginAccess(-1, logItems);
                // copeQuery stays null when the URL could not be parsed, so the logged URL is
                // empty in that case.
                log.Error("Error launching browser with Cope URL '" + (copeQuery != null ? copeQuery.AbsoluteUri : null) + "'.", e);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                
                // Danish user message pointing to the client config file, followed by the
                // exception text.
                System.Text.StringBuilder line = new System.Text.StringBuilder();
                line.Append("Der opstod en fejl ved opstarten af Cope.");
                line.Append(Environment.NewLine);
                line.Append("Check Cope indstillinger i klient konfigurationsfilen.");
                line.Append(Environment.NewLine);
                line.Append(Environment.NewLine);
                line.Append(Environment.NewLine);
                line.Append("Error: " + e.Message);
                MessageBox.Show(line.ToString());
            }

            return null;
        }

        /// <summary>
        /// Missing, empty or whitespace-only values all come back as null, so "  " yields null. If
        /// reading throws ConfigurationErrorsException, the assignment never happens and null is
        /// returned after logging.
        /// </summary>
        private string ConfigurationValue(string configurationKey)
        {
            string configurationValue = null;

            try
            {
                configurationValue = ConfigurationManager.AppSettings.Get(configurationKey);
                return string.IsNullOrWhiteSpace(configurationValue) ? null : configurationValue;
            }
            catch (ConfigurationErrorsException e)
            {
                log.Error("Error reading configuration setting '" + configurationKey + "'.", e);
            }

            return configurationValue;
        }

        public override string GetMenuName()
        {
            string menuLabel = ConfigurationValue("CopeItMenuLabel");
            // The ampersand marks C as the menu's keyboard access key.
            if (null == menuLabel) menuLabel = "Åbn i &Cope (browser)";
            return menuLabel;
        }
    }
}
