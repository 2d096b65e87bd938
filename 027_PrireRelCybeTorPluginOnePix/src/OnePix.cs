/*
 * Starts an external program for a patient from the host's plugin menu. Execute reads the program
 * path from app settings. It builds a command line from the patient id and the quoted, escaped
 * last and first names, then launches the process without waiting for it. Any failure is logged
 * with the inputs and shown in a message box, and Execute returns null in every case. GetMenuName
 * takes its label from a setting and falls back to a built-in label.
 */
using PrireRel.CybeTor.Plugin;
using log4net;
using System;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Plugin.OnePix
{
    public class OnePix : BasePatientPlugin
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        const string CONST_PLUGIN_PRODUCTNAME = "OnePix";

        string ResolveExeFileNameFromAppSettings()
        {
            string s = System.Configuration.ConfigurationManager.AppSettings.Get("OnePixBinary");
            // File.Exists is false for a null or empty path, so a missing setting also ends here
            // as FileNotFoundException, which Execute catches.
            if (!System.IO.File.Exists(s))
            {
                throw new System.IO.FileNotFoundException("OnepixAutomation.exe file not found!", s);
            }
            return s;
        }

        /// <summary>
        /// Follows the Windows command-line quoting rules: a run of backslashes before a quote is
        /// doubled plus one, so a\"b becomes a\\\"b. Backslashes elsewhere pass through unchanged.
        /// </summary>
        static string EscapeQuotedArgument(string value)
        {
            if (string.IsNullOrEmpty(value))
                return value;

            StringBuilder sb = new StringBuilder();
            int backslashes = 0;
            foreach (char ch in value)
            {
                if (ch == '\\')
                {
                    backslashes++;
                    continue;
                }
                if (ch == '"')
                    sb.Append('\\', backslashes * 2 + 1);
                else
                    sb.Append('\\', backslashes);
                backslashes = 0;
                sb.Append(ch);
            }
            // Doubles a trailing backslash run, so C:\ becomes C:\\ and the closing quote added by
            // the caller stays a delimiter.
            sb.Append('\\', backslashes * 2);
            return sb.ToString();
        }

        public override object Execute(string  PatientId, string FirstName, string LastName)
        {
            string exeFileName = "";
            string args = "";

            log.DebugFormat("Executing {0} plugin for patientid: {1}, firstname: {2}, lastname: {3}", CONST_PLUGIN_PRODUCTNAME, PatientId, FirstName, LastName);
            try
            {
                exeFileName = ResolveExeFileNameFromAppSettings();
                // Last name comes before first name. PatientId is inserted without quotes or
                // escaping.
                args = string.Format(@" {0} ""{1}"" ""{2}""", PatientId, EscapeQuotedArgument(LastName), EscapeQuotedArgument(FirstName));
                log.DebugFormat("{0} binary:{1}", CONST_PLUGIN_PRODUCTNAME, exeFileName);
                log.DebugFormat("{0} args:{1}", CONST_PLUGIN_PRODUCTNAME, args);

                // Returns once the process is launched, without waiting for it to exit.
                System.Diagnostics.Process.Start(exeFileName, args);
                log.DebugFormat("Done executing {0} plugin", CONST_PLUGIN_PRODUCTNAME);
            }
            catch (Exception ex)
            {
                log.Error(string.Format("Error starting {0} plugin.", CONST_PLUGIN_PRODUCTNAME), ex);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("exe : {0}", exeFileName);
                log.ErrorFormat("args : {0}", args);

                // The message points the user at the OnePixBinary setting and ends with the
                // exception text.
                StringBuilder sb = new StringBuilder();
                sb.AppendLine(string.Format("Der opstod en fejl ved opstarten af {0}.", CONST_PLUGIN_PRODUCTNAME));
                sb.AppendLine("Check OnePixBinary i configurationsfilen.");
                sb.Append(Environment.NewLine);
                sb.Append("Error : " + ex.Message);

                MessageBox.Show(sb.ToString());

            }
            return null;
        }

        public override string GetMenuName()
        {
            string menuText = "";
            try
            {
                // Reads the key OnePixMenuLabel. A failed read is ignored so the default label
                // applies.
                menuText = System.Configuration.ConfigurationManager.AppSettings.Get(string.Format("{0}MenuLabel", CONST_PLUGIN_PRODUCTNAME));
            }
            catch 
            {
            }

            if (!string.IsNullOrEmpty(menuText))
                return menuText;

            // In Windows Forms the ampersand makes the following letter the menu access key.
            return string.Format(@"Åbn i &{0}", CONST_PLUGIN_PRODUCTNAME);
        }

    }
}
