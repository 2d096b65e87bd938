/*
 * Lets the user build a working list of patients in a combo box, fed either by the embedded
 * patient mini search or by the patients behind the bookings on the booking clipboard. Both
 * sources go through patientMiniSearch1_PatientSelectionChanged, which adds only patients not yet
 * listed to the bound patientList. Choosing a different combo entry restarts a 500 ms timer, and
 * only when it fires does updateSchema copy the patient's CPR into the search box and raise
 * PatientSelectionChanged. Rapid changes of selection therefore produce a single notification for
 * the entry chosen last.
 */
using log4net.Core;
using Newtonsoft.Json.Bson;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Journal;
using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Patient.UI;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Journal.UI.MultipleJournal
{
    public partial class MultipleJournalControl : UserControl
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Held and exposed through SequenceJEOTemplate; nothing else in this control reads it.
        /// </summary>
        JournalEntryObject sequenceJEOTemplate;

        public delegate void PatientSelectionChangedHandler(PatientObject patient);
        public event PatientSelectionChangedHandler PatientSelectionChanged;
        /// <summary>
        /// The wrapper last handed to the debounce timer, compared by reference so that
        /// re-selecting the same entry does not restart it.
        /// </summary>
        PatientComboBoxWrapper LastPatientComboBoxWrapper;
        /// <summary>
        /// Debounce timer; it is stopped on each tick, so every restart yields at most one
        /// updateSchema call.
        /// </summary>
        Timer t;
        public event EventHandler SaveJournalMultiple;
        internal BindingList<PatientComboBoxWrapper> patientList = new BindingList<PatientComboBoxWrapper>();

        public MultipleJournalControl()
        {
            InitializeComponent();

            // The timer and all event wiring exist only when this flag is true, and the handlers
            // below rely on them.
            if (PrireRel.Framework.Statics.TMCIsRunning)
            {
                //Patient selection control initialization
                patientMiniSearch1.FocusOnSearch = false;
                this.Width = 1024;
                this.Height = 699;
                this.Text = "Journal";

                ComboBoxPatient.DisplayMember = "Display";
                ComboBoxPatient.ValueMember = "Value";
                // Entries show PatientComboBoxWrapper.Display and carry PatientId as their value;
                // list changes reach the combo through the BindingList.
                ComboBoxPatient.DataSource = patientList;
                // Lets the search return several patients at once; all of them are merged into the
                // combo list.
                patientMiniSearch1.SelectMultiple = true;
                patientMiniSearch1.PatientSelectionChanged += new PatientMiniSearchControl.PatientSelectionChangedHandler(patientMiniSearch1_PatientSelectionChanged);
                ComboBoxPatient.SelectedIndexChanged += new EventHandler(ComboBoxPatient_SelectedIndexChanged);

                ButtonGetFromClip.Click += new EventHandler(this.ButtonGetFromClip_Click);


                t = new Timer();
                t.Interval = 500;
                t.Tick += new EventHandler(t_Tick);



            }
        }

        internal void RemoveSelectedPatient()
        {
            // The handler is then called by hand so that whatever entry is now selected goes
            // through the same debounce path.
            patientList.Remove(ComboBoxPatient.SelectedItem as PatientComboBoxWrapper);
            ComboBoxPatient_SelectedIndexChanged(null, null);
        }

        void t_Tick(object sender, EventArgs e)
        {
            // Stopped first so the tick runs once per restart rather than every 500 ms.
            t.Stop();
            updateSchema();
        }

        bool patientExistInCombo(int patientId)
        {
            // Linear scan by PatientId, used to keep each patient in the list only once.
            foreach (PatientComboBoxWrapper item in ComboBoxPatient.Items)
            {
                if (item.PatientObject.PatientId == patientId)
                    return true;
            }
            return false;
        }

        void patientMiniSearch1_PatientSelectionChanged(IEnumerable<PatientObject> patients)
        {
            if (!patients.Any())
                return;
            int patientReturnIndex  = -1;

            if (ComboBoxPatient.Items.Count == 0)
            {
                patientReturnIndex = 0;
            }

            // With an empty list every returned patient is appended without a duplicate check, and
            // the handler is called directly so that the first entry triggers an update.
            if (ComboBoxPatient.Items.Count == 0)
            {
                foreach (PatientObject patient in patients)
                {
                    patientList.Add(new PatientComboBoxWrapper(patient));
                }
                ComboBoxPatient_SelectedIndexChanged(null, null);
                return;
            }

            foreach (PatientObject patient in patients)
            {
                if (patientExistInCombo(patient.PatientId))
                    continue;

                // A new patient goes in at the selected position, pushing the current entry down.
                // For example, with [A, B] and B selected (index 1), adding C gives [A, C, B].
                if (ComboBoxPatient.SelectedIndex != -1)
                {
                    patientList.Insert(ComboBoxPatient.SelectedIndex, new PatientComboBoxWrapper(patient));
                }
                else
                {
                    patientList.Add(new PatientComboBoxWrapper(patient));
                }


            }
            if (patientReturnIndex > -1)
            { 
                ComboBoxPatient.SelectedIndex = patientReturnIndex;
            }
        }

        public JournalEntryObject SequenceJEOTemplate
        {
            get { return sequenceJEOTemplate; }
            set { sequenceJEOTemplate = value; }
        }

      
        private void JournalSchemaCallBack(FunctionCompleteEventArgs e)
        {
            if (e.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                log.Debug("Journalschema returned successfully.");
            }
        }

        private void ButtonSave_Click(object sender, EventArgs e)
        {
            if (SaveJournalMultiple != null)
                SaveJournalMultiple(this, new EventArgs());
        }

        void ComboBoxPatient_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Reference comparison: the same wrapper object selected again is ignored, so no timer
            // restart happens.
            if ((object)LastPatientComboBoxWrapper == ComboBoxPatient.SelectedItem)
                return;
            t.Stop();
            LastPatientComboBoxWrapper = ComboBoxPatient.SelectedItem as PatientComboBoxWrapper;
            t.Start();
        }

        void updateSchema()
        {
            // The combo is locked while listeners run so the selection cannot change in the middle
            // of an update.
            ComboBoxPatient.Enabled = false;
            if (!String.IsNullOrEmpty(ComboBoxPatient.Text) && ComboBoxPatient.SelectedIndex != -1)
            {
                // The handler is detached while the CPR text is written, so no selection event
                // raised by that write feeds back into the combo list.
                patientMiniSearch1.PatientSelectionChanged -= new PatientMiniSearchControl.PatientSelectionChangedHandler(patientMiniSearch1_PatientSelectionChanged);
                patientMiniSearch1.TextBoxCpr.Text = PrireRel.Framework.Formatter.MassageCPRString((ComboBoxPatient.SelectedItem as PatientComboBoxWrapper).PatientObject.Cpr);
                patientMiniSearch1.PatientSelectionChanged += new PatientMiniSearchControl.PatientSelectionChangedHandler(patientMiniSearch1_PatientSelectionChanged);

                // Listeners get the PatientObject itself, not the wrapper.
                if (PatientSelectionChanged != null)
                {
                    PatientSelectionChanged((ComboBoxPatient.SelectedItem as PatientComboBoxWrapper).PatientObject);
                }
            }

            ComboBoxPatient.Enabled = true;
            ComboBoxPatient.Select();
            ComboBoxPatient.Focus();
        }

        private void ButtonGetFromClip_Click(object sender, EventArgs e)
        {
            if (Statics.LORVAFENBookingClipboard.ElementCount > 0)
            {

                List<PatientObject> patients = new List<PatientObject>();
                List<int> patIds = new List<int>();
                foreach (var item in Statics.LORVAFENBookingClipboard.Objects)
                {
                    // Items without a PatientId are skipped, and patIds keeps a patient who
                    // appears in several bookings from being loaded twice.
                    var booking = item as PrireRel.CybeTor.Booking.DL.BookingObject;
                    if (booking.PatientId.HasValue)
                    {
                        if (!patIds.Contains(booking.PatientId.Value))
                        {
                            PatientObject patient = (PatientObject)PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager.GetObjectByID(booking.PatientId.Value.ToString());
                            // An ID the data manager cannot resolve is skipped and is not recorded
                            // in patIds.
                            if (patient != null)
                            {
                                patIds.Add(booking.PatientId.Value);
                                patients.Add(patient);
                            }
                        }
                    }

                }

                if (patients.Count > 0)
                {
                    // Clipboard patients are merged through the same path as search results.
                    patientMiniSearch1_PatientSelectionChanged(patients);
                }
                else
                {
                    Statics.MessageHandler.ShowMessage("Klippebordets aftaler indeholder ingen patient tilknytninger, vælg nogle andre aftaler først.", "Klippebord", MessageBoxIcon.Asterisk);
                }

            }
            else
            {
                Statics.MessageHandler.ShowMessage("Klippebordet indeholder ingen aftaler, åbn aftalebogen og kopier nogle aftaler først.", "Klippebord", MessageBoxIcon.Asterisk);
            }


        }

        /// <summary>
        /// Wraps a patient for display in the combo; raising PropertyChanged from IsDirty lets the
        /// BindingList report the item change so the shown text can refresh.
        /// </summary>
        internal class PatientComboBoxWrapper : INotifyPropertyChanged
        {
            bool isDirty;

            public PatientComboBoxWrapper(PatientObject patientObject)
            {
                PatientObject = patientObject;
            }

            public bool IsDirty
            {
                get { return isDirty; }
                set
                {
                    isDirty = value;
                    if (PropertyChanged != null)
                        PropertyChanged(this, new PropertyChangedEventArgs("IsDirty"));
                }
            }

            public PatientObject PatientObject { get; set; }

            /// <summary>
            /// Formatted CPR, first name and last name separated by spaces, with " *" appended
            /// while IsDirty is true.
            /// </summary>
            public string Display
            {
                get
                {
                    StringBuilder sb = new StringBuilder();
                    sb.Append(PrireRel.Framework.Formatter.MassageCPRString(PatientObject.Cpr));
                    sb.Append(" ");
                    sb.Append(PatientObject.Firstname);
                    sb.Append(" ");
                    sb.Append(PatientObject.Lastname);
                    if (IsDirty)
                        sb.Append(" *");
                    return sb.ToString();
                }
            }

            public int Value
            {
                get { return PatientObject.PatientId; }
            }

            public event PropertyChangedEventHandler PropertyChanged;
        }
    }
}
