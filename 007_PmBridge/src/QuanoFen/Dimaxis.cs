/*
 * Patient-menu plugin that opens a patient in Dimaxis. Execute stores the patient details in
 * fields and runs DimaxisThread on a separate STA thread, waiting for it to finish. That thread
 * loads and starts the bridge, maximizes the window, then selects the patient, updating the record
 * if found or inserting it if not. Any failure is logged and shown in a message box, and the
 * library is freed and the mutex released on every path.
 */
using System;
using System.Linq;
using PrireRel.CybeTor;
using PmBridge;
using System.Reflection;
using System.Windows.Forms;
using System.Threading;

namespace QuanoFen
{
    public class Dimaxis : BasePatientPlugin
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        PmBridge.PmBridge PmBridge_;

        string PatientId_;
        string FirstName_;
        string LastName_;

        private Mutex Mutex_;

        /// <summary>
        /// Exceptions from the bridge constructor are logged, not rethrown, which leaves PmBridge_
        /// null; a later run then fails with a NullReferenceException that the general handler in
        /// DimaxisThread catches.
        /// </summary>
        public Dimaxis() : base()
        {
            log.Debug("Initializing Dimaxis plugin...");

            try
            {
                PmBridge_ = new PmBridge.PmBridge();
                log.Debug("Dimaxis plugin sucessfully initialized at path: " + PmBridge_.LibraryPath);
            }
            catch (Exception e)
            {
                log.Error("Dimaxis plugin failed to initialize. An exception occurred during instantiation", e);
            }

        }

        private void DimaxisThread()
        {
            Mutex_.WaitOne();
            try
            {
                log.Debug("Start loading Dimaxis plugin");
                PmBridge_.LoadLibrary();

                log.Debug("Starting Dimaxis Library");
                PmBridge_.Start();

                log.Debug("Maximizing Dimaxis Library");
                PmBridge_.Maximize();

                // Dashed form of the ID, e.g. "0101901234" becomes "010190-1234"; an ID under ten
                // characters makes Substring throw, which lands in the general Exception handler.
                string patient_cpr = PatientId_.Substring(0, 6) + "-" + PatientId_.Substring(6, 4);

                // Lookup tries the raw ID first, then the dashed form; an update uses whichever
                // form matched, while an insert always stores the raw ID.
                if (!PmBridge_.SelectPatient(PatientId_))
                {
                    log.Debug("Patient with 'patientId': " + PatientId_ + " was not found in Dimaxis - trying with patient cpr instead.");

                    if (!PmBridge_.SelectPatient(patient_cpr))
                    {
                        log.Debug("Patient with 'cpr': " + patient_cpr + " was not found in Dimaxis - continuing with inserting patient in Dimaxis.");
                        PmBridge_.InsertPatient(PatientId_, FirstName_, LastName_, "Behandler");
                    }
                    else
                    {
                        log.Debug("Patient with 'cpr': " + patient_cpr + " was found in Dimaxis - continuing with updating patient in Dimaxis.");
                        PmBridge_.UpdatePatient(patient_cpr, FirstName_, LastName_, "Behandler");
                    }
                }
                else
                {
                    log.Debug("Patient with 'patientId': " + PatientId_ + " was found in Dimaxis - continuing with updating patient in Dimaxis.");
                    PmBridge_.UpdatePatient(PatientId_, FirstName_, LastName_, "Behandler");
                }
            }
            catch (PmBridgeException e)
            {
                log.Error("TMTandpleje: Dimaxis Error 1 - Fejl under opstarten af Dimaxis.", e);
                MessageBox.Show("Fejl under opstarten af Dimaxis:\n\r"
                    + e.Message
                    + "\n\r" + "\n\r"
                    + "Kontakt din lokale system administrator.",
                    "TMTandpleje: Dimaxis Error 1",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Hand);
            }
            catch (Exception e)
            {
                log.Error("TMTandpleje: Dimaxis Error 2 - Ukendt exception under start af Dimaxis.", e);
                MessageBox.Show("Ukendt exception under start af Dimaxis: " + e.Message + "\n\rKontakt din lokale system administrator.",
                    "TMTandpleje: Dimaxis Error 2",
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Hand);
            }
            finally
            {
                // Runs on success and on both error paths, so the library is unloaded and the
                // mutex released even when a step throws.
                if (PmBridge_ != null)
                {
                    PmBridge_.FreeLibrary();
                }
                Mutex_.ReleaseMutex();
            }
            log.Debug("Finished loading Dimaxis plugin");
        }

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            try
            {
                // A new mutex is made on each call; the fields below are read by DimaxisThread, so
                // they are set before the thread starts.
                Mutex_ = new Mutex();
                PatientId_ = PatientId;
                FirstName_ = FirstName;
                LastName_ = LastName;
                Thread th = new Thread(new ThreadStart(DimaxisThread));
                // Requests a single-threaded apartment for the worker; Join then blocks the caller
                // until loading, patient handling and cleanup have finished, so Execute returns
                // only afterwards.
                th.TrySetApartmentState(ApartmentState.STA);
                th.Start();
                th.Join();
            }
            catch (Exception e)
            {
                log.Error("TMTandpleje: Dimaxis Error 3 - Ukendt exception under start af Dimaxis tråd", e);
                MessageBox.Show("Ukendt exception under start af Dimaxis tråd: " + e.Message + "\n\rKontakt din lokale system administrator", "TMTandpleje", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }

            // Always returns null, whether the thread succeeded or not.
            return null;
        }

        public override String GetMenuName()
        {
            // The ampersand marks 'm' as the menu's access key in Windows Forms text.
            return "Åbn i Di&maxis";
        }
    }
}
