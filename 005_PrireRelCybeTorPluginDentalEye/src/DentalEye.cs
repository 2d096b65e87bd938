/*
 * Opens a patient in DentalEye. Execute looks the patient up by cpr and writes a PatDat.dat file
 * to the temp folder holding the cpr, birth date, a sex letter, last name and first name. It then
 * creates a link object, and if the link starts, it finds the patient by cpr, adds them when not
 * found, and shows them. A failure while writing the file only shows a message, and the link step
 * still runs. A failure while linking is logged and shown.
 */
using DELink;
using log4net;
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Plugin.DentalEye
{
    public class DentalEye : BasePatientPlugin
    {
        // Log4net logger
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Static, so it is shared by all plugin instances; each Execute that finds a patient
        /// replaces it with a new object.
        /// </summary>
        private static Appl dentalEyeLinker = null;

        /// <summary>
        /// Always returns null; the work is done by the four-argument overload.
        /// </summary>
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            // The names given here are passed on, and with no keyword manager no configuration is
            // read.
            Execute(PatientId, FirstName, LastName, null);
            return null;
        }

        public override void Execute(string PatientId, string FirstName, string LastName, KeywordManager KM)
        {
            //Get patient object
            PatientObject patientOb = (PatientObject)DataManagerFactory.PatientDataManager.GetDataList(new SingleFieldFilter("cpr", PatientId)).First;
            string MainFolder = "";
            string PluginFolder = "";

            if (patientOb != null)
            {
                //Write the temporary patient file to temp folder
                try
                {
                    // FileMode.Create truncates an existing file, so each call overwrites the data
                    // of the previous patient.
                    StreamWriter w = new StreamWriter(new FileStream(Path.GetTempPath() + "\\PatDat.dat", FileMode.Create, FileAccess.ReadWrite), System.Text.Encoding.GetEncoding("ISO-8859-1"));

                    w.WriteLine(patientOb.Cpr);
                    // A birth date of 1 January 1990 is written as 19900101.
                    w.WriteLine(patientOb.BirthDay.ToString("yyyyMMdd"));

                    // The sex letter comes from the digits from index 9 on, so cpr 0101901235
                    // gives 5, which is odd and writes M. A cpr shorter than ten characters throws
                    // here, and the catch below handles it.
                    if (int.Parse(patientOb.Cpr.Substring(9)) % 2 == 1)
                        w.WriteLine("M");
                    else
                        w.WriteLine("F");

                    w.WriteLine(patientOb.PersonLastName);
                    // Write rather than WriteLine, so the file ends without a trailing newline.
                    w.Write(patientOb.Firstname);
                    w.Flush();
                    w.Close();
                }
                catch (Exception e)
                {
                    // After this message, execution still goes on to the link step.
                    System.Windows.Forms.MessageBox.Show("'PatDat.dat' kunne ikke gemmes i temp folderen.\n" + e.Message);
                }

                try
                {
                    //Check configuration
                    MainFolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) + "\\DentalEye\\";
                    string PluginConfigFolder = PluginFolder;
                    string PluginConfigFolderKeyword = KM != null ? Convert.ToString(KM.GetKeyword("DentalEyePath")) : string.Empty;

                    // PluginFolder is never set in this method, so the folder always resolves to
                    // MainFolder.
                    if (PluginConfigFolder == string.Empty)
                        PluginConfigFolder = MainFolder;

                    //Connect
                    dentalEyeLinker = new Appl();

                    string strCPR = patientOb.Cpr;
                    string strPatientID = null;
                    string strFirstname = null;
                    string strSex = null;
                    string strAddress = null;
                    string strZip = null;
                    string strCity = null;
                    string strPhone = null;
                    string strMobile = null;
                    string strEMail = null;
                    string strAd1 = null;

                    // The patient is only found or shown when InitApplication returns 1; any other
                    // result ends silently.
                    if (dentalEyeLinker.InitApplication(ref strPatientID, ref strFirstname) == 1)
                    {
                        //FindPatient aktiverer DL-programmet i front og finder en patient med cpr-numre,
                        // returnerer ingen, hvis den ikke findes. DL-programmet skal være åbent
                        if (dentalEyeLinker.FindPatient(ref strCPR, ref FirstName, ref LastName) != 1)
                        {
                            //Add patients if there are no data
                            dentalEyeLinker.AddPatient(ref strCPR, ref FirstName, ref LastName, ref strSex, ref strAddress, ref strZip, ref strCity, ref strPhone, ref strMobile, ref strEMail, ref strAd1);
                        }

                        //Show patient
                        dentalEyeLinker.ShowPatient(ref strCPR);
                    }
                }
                catch (Exception e)
                {
                    log.Error("DentalEye plugin failed to initialize. An exception occurred during instantiation", e);
                    // The message includes the Program Files DentalEye path so the user can
                    // compare it with their configuration.
                    System.Windows.Forms.MessageBox.Show("Der opstod en fejl ved opstarten DentalEye.\n Husk at tilføje stien til 'DentalEye.exe' i konfigurationsfilen (<add key=\"DentalEyePath\" value=\"[ApplikationsSti]\"/>)\n Sti:" + MainFolder + "\n" + e.Message);
                    return;
                }
            }
        }

        public override string GetMenuName()
        {
            // Menu text in Danish, matching the plugin's Danish user messages.
            return "Åbn i DentalEye";
        }
    }
}
