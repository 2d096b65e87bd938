/*
 * Shows a fixed-size dialog with a note box, a patient count and three buttons. Saving resolves a
 * journal code once, writes the note to each patient in turn and closes with OK. Each patient's
 * work goes through its own continuation business manager, so no edit spans two patients. The
 * phrases button opens M71, and its callback inserts the returned phrase into the note text.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using log4net;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Patient.DL;
using static PrireRel.Configuration.Statics;
using static PrireRel.CybeTor.Framework.Delegates;

namespace PrireRel.CybeTor.Journal.UI.NotesView
{
    /// <summary>
    /// Writes one note into the journal of each given patient: a note entry (TMTAR02, status
    /// TMTABA05) under the open department journal, which is created when missing. The journal is
    /// the given one, or else the department journal of the session's clinic.
    /// </summary>
    public class NewPatientNote : Form
    {
        /// <summary>
        /// Failures for single patients are written to this log only; the user sees no message for
        /// them.
        /// </summary>
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private List<int> patientIds;
        /// <summary>
        /// Null means the journal code is looked up from the default clinic at save time.
        /// </summary>
        private string departmentJournalSKSCode;

        private TextBox textBoxNote;
        private Label labelCount;
        private Button buttonSave;
        private Button buttonCancel;
        private Button buttonPhrases;

        public NewPatientNote(List<int> patientIds) : this(patientIds, null)
        {
        }

        public NewPatientNote(List<int> patientIds, string departmentJournalSKSCode)
        {
            this.patientIds = patientIds;
            this.departmentJournalSKSCode = departmentJournalSKSCode;

            Text = "Patient notat";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = false;
            MaximizeBox = false;
            ClientSize = new Size(420, 250);

            labelCount = new Label();
            labelCount.SetBounds(10, 10, 400, 20);
            labelCount.Text = "Antal patienter: " + patientIds.Count;

            textBoxNote = new TextBox();
            textBoxNote.Multiline = true;
            textBoxNote.ScrollBars = ScrollBars.Vertical;
            textBoxNote.SetBounds(10, 35, 400, 170);

            buttonPhrases = new Button();
            buttonPhrases.Text = "Fraser";
            buttonPhrases.SetBounds(10, 215, 80, 25);
            buttonPhrases.Click += new EventHandler(buttonPhrases_Click);

            buttonSave = new Button();
            buttonSave.Text = "Gem";
            buttonSave.SetBounds(245, 215, 80, 25);
            buttonSave.Click += new EventHandler(buttonSave_Click);

            buttonCancel = new Button();
            buttonCancel.Text = "Annuller";
            buttonCancel.SetBounds(330, 215, 80, 25);
            // This button's DialogResult closes the dialog unsaved, and as the CancelButton it
            // does the same on Escape.
            buttonCancel.DialogResult = DialogResult.Cancel;

            Controls.AddRange(new Control[] { labelCount, textBoxNote, buttonPhrases, buttonSave, buttonCancel });
            CancelButton = buttonCancel;
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            string journalSKSCode = departmentJournalSKSCode;
            // With no default clinic configured, or none found for its id, the dialog stays open
            // and nothing is written.
            if (journalSKSCode == null)
            {
                ClinicObject clinic = TMCGeneralConfig.DefaultClinicId == null ? null
                    : (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(TMCGeneralConfig.DefaultClinicId.ToString());
                if (clinic == null)
                {
                    MessageBox.Show(this, "Du har ikke valgt en standard klinik!");
                    return;
                }
                journalSKSCode = clinic.DepartmentJournal;
            }
            Cursor = Cursors.WaitCursor;
            // Each patient is tried even if an earlier one failed, and the result is OK either way
            // because AddNote catches its exceptions.
            foreach (int patientId in patientIds)
            {
                AddNote(patientId, journalSKSCode);
            }
            Cursor = Cursors.Default;
            // Setting DialogResult closes a form that is shown modally.
            DialogResult = DialogResult.OK;
        }

        /// <summary>
        /// A failure for one patient rolls back that patient's edit only; the others still get
        /// the note.
        /// </summary>
        private void AddNote(int patientId, string journalSKSCode)
        {
            ContinuationBusinessManager cbm = null;
            try
            {
                // If this lookup throws, cbm stays null and the catch has nothing to cancel.
                cbm = BusinessManagers.continuationBusinessManager((PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(patientId.ToString()));
                DiagnoseItem journal = JournalHelper.SelectJournal(journalSKSCode, cbm);
                // A patient without a matching journal is skipped silently and gets no note.
                if (journal == null) return;
                // The note is created and filled between Edit and Commit, so a failure in any of
                // these steps can be undone by Cancel.
                cbm.Edit();
                DiagnoseItem note = cbm.createDiagnoseItem("TMTAR02", new LocationReference(313), journal);
                note.Status.SKScode = "TMTABA05";
                note.Status.Note = textBoxNote.Text;
                cbm.Commit();
            }
            catch (Exception ex)
            {
                log.Error("Unable to add a note for patient " + patientId, ex);
                // Only an exception after Edit leaves the manager in edit mode; earlier failures
                // need no cancel.
                if (cbm != null && cbm.InEditMode)
                {
                    cbm.Cancel();
                }
            }
        }

        private void buttonPhrases_Click(object sender, EventArgs e)
        {
            // OnM71Return receives the phrase chooser's result when M71 completes.
            Statics.UIPLinker.LaunchUIP(new LaunchFunctionEventAgrs("M71", true, new UIPCallBackDelegate(OnM71Return), null));
        }

        /// <summary>
        /// The chosen phrase goes in at the caret.
        /// </summary>
        private void OnM71Return(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // A missing or non-string phrase becomes null through the as-cast and is ignored,
                // as is an empty one.
                string phrase = returnValues.ReturnValues["phrase"] as string;
                if (!string.IsNullOrEmpty(phrase))
                {
                    // The phrase goes in at SelectionStart, and any selected text is kept, not
                    // replaced.
                    textBoxNote.Text = textBoxNote.Text.Insert(textBoxNote.SelectionStart, phrase);
                }
            }
        }
    }
}
