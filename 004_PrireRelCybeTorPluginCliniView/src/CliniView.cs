/*
 * Opens an external imaging program for one patient. Execute reads the program's executable path
 * from a LocalMachine registry value. It then writes the patient's id and names into an INI file
 * under the common application data folder and starts the executable with no arguments. If the INI
 * file is absent, freshIniFile builds a complete one; if present, only the lines for known keys
 * are rewritten and every other line is kept. Failures after the registry lookup are logged and
 * shown in a message box. GetMenuName supplies the menu label, which app settings can override.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Timers;
using System.Windows.Forms;
using System.Reflection;
using System.Configuration;

using PrireRel.CybeTor;
using PrireRel.CybeTor.Plugin;

namespace PrireRel.CybeTor.Plugin.CliniView
{
    public class CliniView : BasePatientPlugin
    {
        const string CONST_PLUGIN_PRODUCTNAME = "CliniView";
        /// <summary>
        /// Logger named after the declaring type, found by reflection so the call needs no literal
        /// type name.
        /// </summary>
        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Returns the executable path only if the registry value exists and names a file on disk;
        /// otherwise it throws an ApplicationException whose message says which step failed.
        /// </summary>
        private string ResolveExeFileNameFromRegistry()
        {
            string exeFilename = null;
            log.DebugFormat("Looking up {0} executable in localmachine registry.. key={1}, value={2}",
                            CONST_PLUGIN_PRODUCTNAME,
                            "SOFTWARE\\Instrumentarium Dental\\CLINIVIEW",
                            "ExeFile");

            Microsoft.Win32.RegistryKey localMachine = Microsoft.Win32.Registry.LocalMachine;
            Microsoft.Win32.RegistryKey key = localMachine.OpenSubKey("SOFTWARE\\Instrumentarium Dental\\CLINIVIEW");

            // A missing key leaves exeFilename null, so a missing key and a missing value both
            // reach the same "registry entry is missing" exception.
            if (key != null)
            {
                exeFilename = (string)key.GetValue("ExeFile");
            }
            if (exeFilename == null)
            {
                throw new ApplicationException(string.Format("Error resolving path of CliniView.exe via registry. The registry entry : LocalMachine\\{0}\\{1} is missing.",
                        "SOFTWARE\\Instrumentarium Dental\\CLINIVIEW", "ExeFile"));
            }

            log.DebugFormat("Registry value of {0} binary : {1}", CONST_PLUGIN_PRODUCTNAME, exeFilename);

            // The existence check lets the error name the bad path before Process.Start would fail
            // on it.
            if (!File.Exists(exeFilename))
            {
                throw new ApplicationException(string.Format("CliniView.exe not found on disk. ({0})", exeFilename));
            }

            return exeFilename;
        }

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            // The path is built by string concatenation, and the CliniView subfolder is not
            // created here. If that folder is absent, the write below throws and the catch block
            // reports it.
            string iniFile = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\\CliniView\\CliniView.ini" ;
            log.DebugFormat("Executing {0} plugin", CONST_PLUGIN_PRODUCTNAME);
            log.DebugFormat("patientid : {0}", PatientId);
            log.DebugFormat("FirstName : {0}", FirstName);
            log.DebugFormat("LastName : {0}", LastName);

            // Called outside the try, so its exceptions go to the caller instead of the message
            // box.
            string exeFileName = ResolveExeFileNameFromRegistry();
            string exeArgs = null;

            try
            {
                if (!File.Exists(iniFile))
                {
                    log.DebugFormat("Writing a fresh ini file at {0}.", iniFile);
                    // Both write paths use code page 28591 (ISO-8859-1), so Danish letters in
                    // names are stored as single bytes.
                    File.WriteAllText(iniFile, freshIniFile(PatientId, FirstName, LastName), Encoding.GetEncoding(28591)); //Westen-europa
                }
                else
                {
                    log.DebugFormat("Replacing values in existing ini file at {0}.", iniFile);
                    string[] lines = File.ReadAllLines(iniFile);

                    List<string> newLines = new List<string>();

                    foreach (var line in lines)
                    {
                        // Comment lines are copied before any key test, so a line such as
                        // ";mandatory fields USE_PRACTICE_MANAGEMENT and PATID" is never turned
                        // into a key line.
                        if (line.Trim().StartsWith(";"))
                        {
                            newLines.Add(line);
                        }
                        else if (line.Contains("USE_PRACTICE_MANAGEMENT"))
                        {
                            // Matching is a case-sensitive substring test and the first matching
                            // branch wins. For example, "PATID=123" becomes "PATID = " followed by
                            // PatientId, and any spacing or trailing text on the old line is lost.
                            // USE_PRACTICE_MANAGEMENT is forced to 1 so the program reads the
                            // patient fields.
                            newLines.Add(String.Format("USE_PRACTICE_MANAGEMENT = {0}", "1"));

                        }
                        else if (line.Contains("PATID"))
                        {
                            newLines.Add(String.Format("PATID = {0}", PatientId));
                        }
                        else if (line.Contains("PATLNAME"))
                        {
                            newLines.Add(String.Format("PATLNAME = {0}", LastName));
                        }
                        else if (line.Contains("PATFNAME"))
                        {
                            newLines.Add(String.Format("PATFNAME = {0}", FirstName));
                        }
                        else if (line.Contains("PATSOCSEC"))
                        {
                            // The social security field gets PatientId, the same as in a freshly
                            // built file.
                            newLines.Add(String.Format("PATSOCSEC = {0}", PatientId));
                        }
                        else
                        {
                            // Sections and all other keys pass through unchanged. Keys missing
                            // from an existing file are not added, so that file keeps only the
                            // fields it already had.
                            newLines.Add(line);
                        }
                    }

                    // The whole file is overwritten with the rebuilt lines.
                    File.WriteAllLines(iniFile, newLines.ToArray(), Encoding.GetEncoding(28591));

                }

                // The INI file is the only channel for the patient data. The process is started
                // without arguments and is not waited for, so the method returns as soon as it
                // launches.
                log.DebugFormat("{0} Binary:{1}", CONST_PLUGIN_PRODUCTNAME, exeFileName);

                // Start app
                Process.Start(exeFileName);

                log.DebugFormat("Done executing {0} plugin", CONST_PLUGIN_PRODUCTNAME);

            }
            catch (Exception ex)
            {
                log.Error(string.Format("Error starting {0} plugin.", CONST_PLUGIN_PRODUCTNAME), ex);
                log.ErrorFormat("patientid : {0}", PatientId);
                log.ErrorFormat("FirstName : {0}", FirstName);
                log.ErrorFormat("LastName : {0}", LastName);
                log.ErrorFormat("exe : {0}", exeFileName);
                log.ErrorFormat("args : {0}", exeArgs);

                StringBuilder sb = new StringBuilder();
                // The user sees the product name and the exception message; the full exception
                // goes to the log above.
                sb.AppendFormat("Der opstod en fejl ved opstarten af {0}.", CONST_PLUGIN_PRODUCTNAME);
                sb.Append(Environment.NewLine);
                sb.Append("Error : " + ex.Message);

                MessageBox.Show(sb.ToString());
            }

            //Ignore any output
            return null;
        }

        /// <summary>
        /// Builds a default INI with three sections. cpr fills both PATID and PATSOCSEC, and fields
        /// with no data are written as "0".
        /// </summary>
        private string freshIniFile(string cpr, string firstName, string lastName)
        {
            StringBuilder sb = new StringBuilder();
            sb.AppendLine("");
            sb.AppendLine("[PracticeManagementInterface]");
            sb.AppendLine("");
            sb.AppendLine(String.Format("CLEAR_PRACTICE_MANAGEMENT_AUTOMATICALLY = {0}", "0"));
            sb.AppendLine("");
            sb.AppendLine(";mandatory fields USE_PRACTICE_MANAGEMENT and PATID");
            sb.AppendLine("");
            sb.AppendLine(String.Format("USE_PRACTICE_MANAGEMENT = {0}", "1"));
            sb.AppendLine(String.Format("PATID = {0}", cpr));
            sb.AppendLine();
            sb.AppendLine(";the rest are just filled in if USE_PRACTICE_MANAGEMENT = 1");
            sb.AppendLine(String.Format("PATLNAME = {0}", lastName));
            sb.AppendLine(String.Format("PATMNAME = {0}", "0"));
            sb.AppendLine(String.Format("PATFNAME = {0}", firstName));
            sb.AppendLine(String.Format("PATSOCSEC = {0}", cpr));
            sb.AppendLine(String.Format("PATBD = {0}", "0"));
            sb.AppendLine(String.Format("PROVIDER1 = {0}", "0"));
            sb.AppendLine(String.Format("PROVIDER2 = {0}", "0"));
            sb.AppendLine(String.Format("ADDRESS1 = {0}", "0"));
            sb.AppendLine(String.Format("ADDRESS2 = {0}", "0"));
            sb.AppendLine(String.Format("CITY = {0}", "0"));
            sb.AppendLine(String.Format("STATE = {0}", "0"));
            sb.AppendLine(String.Format("ZIP = {0}", "0"));
            sb.AppendLine(String.Format("HOMEPHONE = {0}", "0"));
            sb.AppendLine(String.Format("WORKPHONE = {0}", "0"));
            sb.AppendLine(String.Format("FAX = {0}", "0"));
            sb.AppendLine(String.Format("EMAIL1 = {0}", "0"));
            sb.AppendLine(String.Format("EMAIL2 = {0}", "0"));
            sb.AppendLine("");
            sb.AppendLine("[Image]");
            sb.AppendLine(String.Format("LastCaptureID={0}", "0"));
            sb.AppendLine(String.Format("ActiveImageID={0}", "0"));
            sb.AppendLine("");
            sb.AppendLine("[Patient]");
            sb.AppendLine(String.Format("ActivePatientGUID={0}", ""));

            return sb.ToString();
        }

        /// <summary>
        /// Reads the app setting "CliniViewMenuLabel". If that setting is missing or empty, the
        /// label is "Åbn i &amp;CliniView", where the ampersand makes the following letter the
        /// menu's keyboard mnemonic.
        /// </summary>
        public override string GetMenuName()
        {
            //Allow the plugin to be customized by settings in the application config
            string result = "";

            try
            {
                // A configuration error is swallowed by the catch below, which leaves result empty
                // so the default label is used.
                result = ConfigurationManager.AppSettings.Get(string.Format("{0}MenuLabel", CONST_PLUGIN_PRODUCTNAME));
            }
            catch
            {
                ;//Do nothing
            }

            return (string.IsNullOrEmpty(result)
                            ? string.Format("Åbn i &{0}", CONST_PLUGIN_PRODUCTNAME)
                            : result);
        }
    }
}
