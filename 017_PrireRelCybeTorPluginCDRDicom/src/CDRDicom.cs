/*
 * Opens the CDR Dicom program for a patient through COM: Execute creates the application and an
 * exam document, shows and focuses it, and loads the patient, or, when loading fails, writes the
 * names and id onto the active patient and starts a new exam.
 */
using System;
using System.Windows.Forms;
using log4net;
using log4net.Config;
using System.Runtime.InteropServices;

namespace PrireRel.CybeTor.Plugin.CDRDicom
{
    public class CDRDicom : BasePatientPlugin
    {
        [DllImport("User32.dll", EntryPoint = "SetForegroundWindow")]
        public static extern bool SetForegroundWindow(int hndRef);
        static private readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// These fields hold the most recently created exam and application, and each Execute call
        /// replaces them.
        /// </summary>
        private global::CDRDicom.ExamDocument exam;
        private global::CDRDicom.Application cdrApp;
        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            log.Debug("Launching CDR Dicom with patient id : " + PatientId);
            try
            {
                cdrApp = new global::CDRDicom.ApplicationClass();
                exam = (global::CDRDicom.ExamDocument)cdrApp.CreateExamDocument();
                // With all three values empty, the exam document is created but left hidden.
                if (LastName != "" || FirstName != "" || PatientId != "")
                {
                      exam.Visible = true;
                      SetForegroundWindow(exam.hWnd);
                         if (!exam.LoadPatient(LastName, FirstName, PatientId))
                        {
                            CDRDATALib.ICDRPatient _activePatient = (CDRDATALib.ICDRPatient)exam.Patient;
                            if (_activePatient != null)
                            {
                                _activePatient.FirstName = FirstName;
                                _activePatient.LastName = LastName;
                                _activePatient.IDNumber = PatientId;
                                exam.NewExam(false);
                            }
                        }
                }
            }
            catch (Exception e)
            {
                // Failures are shown to the user, then logged, and the method still returns null.
                MessageBox.Show("CDR Dicom integration fejlede med følgende fejl: " + e.Message + Environment.NewLine + "Kontakt din lokale system administrator.");
                log.Error(e);
            }
            return null;
        }
        public override string GetMenuName()
        {
            // The ampersand makes the next letter the menu access key.
            return "Åbn i CDR Dic&om";
        }
    }
}
