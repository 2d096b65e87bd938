/*
 * Launches an external program named in the application settings for a patient, putting the
 * patient's id and names into a configured argument template. Execute reads the binary path and
 * checks that it exists, fills the template's placeholders with values whose double quotes are
 * escaped, and starts the process without waiting for it. Any failure is logged with the inputs
 * and shown in a message box, and the method returns null in every case. GetMenuName takes its
 * label from configuration and falls back to a built-in label when the setting is missing or
 * empty.
 */
using System;
using System.Linq;
using System.Text;
using System.Reflection;
using PrireRel.CybeTor;
using log4net;
using System.Configuration;
using System.IO;
using System.Diagnostics;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Plugin._3Shape
{
    /// <summary>
    /// 3Shape Ortho Analyzer Plugin.
    /// </summary>
    public class OrthoAnalyzer : BasePatientPlugin
    {
        /// <summary>
        /// Logger instance.
        /// </summary>
        private static readonly ILog log = 
            LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Executes this instance.
        /// </summary>
        ///<param name="PatientId">PatientID</param>
        ///<param name="FirstName">Patient's Firstname</param>
        ///<param name="LastName">Patient's Lastname</param> 
        /// <returns>Nothing...</returns>
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            log.Debug("Executing OrthoAnalyzer plugin");
            log.DebugFormat("patientid : {0}", PatientId);
            log.DebugFormat("FirstName : {0}", FirstName);
            log.DebugFormat("LastName : {0}", LastName);

            string exe = null;
            string args = null;
            try
            {
                exe = ConfigurationManager.AppSettings.Get("3ShapeOrthoAnalyzerBinary");
                // A missing setting leaves exe null, and File.Exists returns false for null, so
                // that case also ends in this exception.
                if (!File.Exists(exe))
                {
                    throw new FileNotFoundException("OrthoAnalyzerBinary file not found!", exe);
                }
         
                // If this setting is missing, args is null and the next Replace throws, which the
                // catch below handles.
                args = ConfigurationManager.AppSettings.Get("3ShapeOrthoAnalyzerArguments");
                // Every occurrence of a token is replaced, so a template of /p "{PATIENTCPR}" with
                // id 123 becomes /p "123".
                args = args.Replace("{PATIENTCPR}", EscapeArgument(PatientId));
                args = args.Replace("{PATIENTFIRSTNAME}", EscapeArgument(FirstName));
                args = args.Replace("{PATIENTLASTNAME}", EscapeArgument(LastName));

                log.Debug("OrthoAnalyzer Binary:" + exe);
                log.Debug("Args:" + args);

                // The returned Process is discarded, so the program's exit code is never checked.
                Process.Start(exe, args);

                log.Debug("Done executing OrthoAnalyzer plugin");
            }
            catch (Exception ex)
            {
                // The values are logged as they stood at the failure, so exe or args may still be
                // null here.
                log.Error("Error starting OrthoAnalyzer plugin.", ex);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("exe : {0}", exe);
                log.ErrorFormat("args : {0}", args);

                StringBuilder sb = new StringBuilder();
                sb.Append("Der opstod en fejl ved opstarten af OrthoAnalyzer.");
                sb.Append(Environment.NewLine);
                sb.Append("Check OrthoAnalyzer indstillinger i configurationsfilen.");
                sb.Append(Environment.NewLine);
                sb.Append(Environment.NewLine);
                sb.Append(Environment.NewLine);
                sb.Append("Error : " + ex.Message);
                // The message box is modal and blocks the calling thread until it is dismissed.
                MessageBox.Show(sb.ToString());
            }
            return null;
        }

        /// <summary>
        /// Escapes double quotes so a value cannot break out of its argument.
        /// </summary>
        private static string EscapeArgument(string value)
        {
            if (value == null)
            {
                // Null passes through, and string.Replace treats a null replacement as empty, so
                // the placeholder is removed.
                return null;
            }
            // For example, ab"c becomes ab\"c.
            return value.Replace("\"", "\\\"");
        }

        public override string GetMenuName()
        {
            string menuText = "";
            try
            {
                menuText = ConfigurationManager.AppSettings.Get("3ShapeOrthoAnalyzerMenuLabel");
            }
            catch
            {
            }
            if (!String.IsNullOrEmpty(menuText))
            {
                return menuText;
            }

            // The ampersand marks the next character as the Windows Forms menu access key.
            return "Åbn i &3Shape OrthoAnalyzer";
        }
    }
}
