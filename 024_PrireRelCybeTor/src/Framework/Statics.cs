/*
 * Holds process-wide static state and helpers: hooks and form types assigned elsewhere, the list
 * of open forms, booking defaults and fixed wording. ShowPatient carries most of the logic. It
 * reuses an open patient form with the same PatientId, or creates one through FormPatientFactory
 * and logs how long the open took. The int and CPR overloads look the patient up first and then
 * hand over to it.
 */
using System;
using log4net;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.CybeTor.Patient.BM;
using static PrireRel.Configuration.Statics;
using PrireRel.CybeTor.Patient.DL;
using System.Collections;
using PrireRel.CybeTor.Patient;
using System.Collections.Generic;
using PrireRel.General;

namespace PrireRel.CybeTor.Framework
{
    public class Statics
    {
        public static IBookingHelperVB BookingHelperVB;
        /// <summary>
        /// ShowPatient calls GetNewInstance on this factory, so it must be assigned before a new
        /// patient form can be opened.
        /// </summary>
        public static IFormPatientFactory FormPatientFactory;

        public static IClipboard LORVAFENBookingClipboard;

        public const int CONST_FORM_WIDTH = 1024;
        public const int CONST_FORM_HEIGHT = 699;

        public static Type FormFindClinicsType;
        public static Form FormFindClinics;

        public static Type FormProgressType;
        public static Type PatientPrintDataGeneratorType;
        public static Type FormSelectDentistsType;
        public static Type FormBookingWarningsType;
        public static Type FormSelectChairsType;

        public static Linker UIPLinker;

        public static StatusMessageHandler TMCStatusMessageHandler;
        public static IMessageHandler MessageHandler = null;

        public static Form LORVAFENFormFront;

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        // Contains mapping of legacy type for admin.
        public static Dictionary<string, Type> AdminLegacyTypes = new Dictionary<string, System.Type>();

        public static Dictionary<string, string> AdminUIPs
        {
            get
            {
                // Builds a new dictionary on each read, so entries a caller adds or removes are
                // lost on the next access.
                Dictionary<string, string> diAdminUIPs = new Dictionary<string, string>
                {
                    { "Nøgleord", "F13200" }
                };

                return diAdminUIPs;
            }
        }

        public static bool IsRunning = false;

        /// <summary>
        /// Opens a patient by its PatientId if its not already open. Otherwise it shows you the patient.
        /// </summary>
        public static void ShowPatient(PatientObject p, PatientFormTabs? tab = null)
        {
            DateTime dtOpenPatientCardStart = System.DateTime.Now;
            // Scans every open form, but compares PatientId only on forms that implement
            // IFormPatient.
            for (int i = 0; i < LORVAFENFormContainer.Count; i++)
            {
                if ((LORVAFENFormContainer[i] is IFormPatient))
                {
                    IFormPatient form = (LORVAFENFormContainer[i] as IFormPatient);
                    if (p.PatientId == form.PatientId)
                    {
                        if (tab != null)
                        {
                            form.SetTab(tab.Value);
                        }

                        // A minimized form is restored to Normal before Activate and Focus, so the
                        // existing form is brought forward and no second one is opened.
                        if (((Form)form).WindowState == System.Windows.Forms.FormWindowState.Minimized)
                        {
                            ((Form)form).WindowState = System.Windows.Forms.FormWindowState.Normal;
                        }
                        ((Form)form).Activate();
                        ((Form)form).Focus();
                        // Leaves without a timing entry, because the performance log is written
                        // only when a new form is created.
                        return;
                    }
                }
            }

            // With a debugger attached, the form is created outside the try/catch below. An
            // exception then reaches the caller without the error log or the container cleanup.
            if (System.Diagnostics.Debugger.IsAttached)
            {
                IFormPatient fNew = FormPatientFactory.GetNewInstance(p);
                if (tab != null)
                {
                    fNew.SetTab(tab.Value);
                }
                ((Form)fNew).Show();

                
                TimeSpan ts = DateTime.Now.Subtract(dtOpenPatientCardStart);

                // Elapsed time since the method started, written with two decimals; for example,
                // 1.234 seconds becomes 1.23.
                PerformanceLog.Info("OpenPatientCard (id:" + p?.PatientId + "). Total seconds : " + ts.TotalSeconds.ToString("0.00"));
            }
            else
            {
                // Declared outside the try so the catch can see the created form. It stays null if
                // GetNewInstance or SetTab throws, and then nothing is removed.
                Form f = null;
                try
                {
                    IFormPatient fNew = FormPatientFactory.GetNewInstance(p);
                    if (tab != null)
                    {
                        fNew.SetTab(tab.Value);
                    }
                    f = (Form)fNew;
                    f.Show();
                    
                    TimeSpan ts = DateTime.Now.Subtract(dtOpenPatientCardStart);
                    PerformanceLog.Info("OpenPatientCard (id:" + p.PatientId + "). Total seconds : " + ts.TotalSeconds.ToString("0.00"));
                }
                catch (Exception e)
                {
                    log.Error("Something whent wrong while opening the patient, cleaning up by removing the form from the form container", e);
                    // Removes the form only if the container holds it, then logs the remaining
                    // form types numbered from 1.
                    if (f != null && LORVAFENFormContainer.Contains(f))
                    {
                        LORVAFENFormContainer.Remove(f);
                        log.Debug("--------tmtformcontainer content------");

                        int i = 1;
                        foreach (Form fm in LORVAFENFormContainer)
                        {
                            log.Debug(i + ". " + fm.GetType().FullName);
                            i++;
                        }

                        log.Debug("--------------------------------------");
                    }
                    // Rethrows the original exception, so the caller still sees the failure after
                    // the cleanup.
                    throw;
                }
            }
        }

        public static void ShowPatient(int patientId, PatientFormTabs? tab = null)
        {
            PatientObject p = PatientHelper.GetPatient(patientId);
            // Does nothing when no patient has this ID.
            if(p != null)
                ShowPatient(p, tab);
        }

        public static void ShowPatientByCpr(string cpr)
        {
            PatientObject p = PatientHelper.GetPatientByCPR(cpr);
            // A missing patient is reported through MessageHandler, which is null by default and
            // must be assigned before this path runs.
            if (p != null)
                ShowPatient(p);
            else
                MessageHandler.ShowMessage("Patienten med det valgte cpr nummer findes ikke", "Åbn patient", MessageBoxIcon.Asterisk);
        }

        /// <summary>
        /// Same lookup as ShowPatientByCpr, but an unknown CPR number is ignored without a message.
        /// </summary>
        public static void ShowPatientByCprSilently(string cpr)
        {
            PatientObject p = PatientHelper.GetPatientByCPR(cpr);
            if (p != null)
                ShowPatient(p);
        }

        public static int BookingWarningStatusChangeFutureOffset = 30; 

        #region Form container to keep track of opened forms
        /// <summary>
        /// Contains all open forms
        /// </summary>
        public static ArrayList LORVAFENFormContainer = new ArrayList();
        #endregion

        #region Booking Types CybeTor
        public static bool UseDefaultBookingType = false; // If false - ignore the setting below and use the last underlying interval
        public static int DefaultBookingType = 0; // Default is always 0, which is booking type empty
        public static bool UseDefaultBookingStatus = false; // If false - ignore the setting below and use the last underlying interval
        public static int DefaultBookingStatus = 0; // Default is always 0, which is booking status empty
        #endregion

        /// <summary>
        /// These properties always return the LORVAFEN wording. The TMS constants are not used by them.
        /// </summary>
        public static string InterventionTitle => LORVAFEN_INTERVENTION;
        public static string InterventionTitleAbbreviation => LORVAFEN_INTERVENTION_ABRV;
        public static string DecidedByTitle => LORVAFEN_DECIDER;
        public static string DecidedByTitleAbbreviation => LORVAFEN_DECIDER_ABRV;

        #region Intervention Titles CybeTor
        public const string LORVAFEN_INTERVENTION = "Behandling";
        public const string TMS_INTERVENTION = "Intervention";

        public const string LORVAFEN_INTERVENTION_ABRV = "Beh.";
        public const string TMS_INTERVENTION_ABRV = "Int.";

        public const string LORVAFEN_DECIDER = "Behandler ID";
        public const string TMS_DECIDER = "Godkendt af";

        public const string LORVAFEN_DECIDER_ABRV = "Beh.";
        public const string TMS_DECIDER_ABRV = "Godk.";
        #endregion


        public static string DefaultDepartmentSKSCode => "TMTJOUR002";
        /// <summary>
        /// Returns a new Size on each read.
        /// </summary>
        public static Size DefaultMinimumSize { get { return new Size(896, 604); } }

        public static string StyleSheetFileName
        {
            get
            {
                // Joins the configured folder and the file name with a single backslash and adds
                // no other separator handling.
                return TMCGeneralConfig.ConfigFolder + "\\Styles.css";
            }
        }

        /// <summary>
        /// A logger named Performance instead of one for this type; ShowPatient writes its open
        /// timings here.
        /// </summary>
        private static ILog PerformanceLog = LogManager.GetLogger("Performance");
    }
}
