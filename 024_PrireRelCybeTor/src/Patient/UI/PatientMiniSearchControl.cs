using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Patient.UI
{
    /// <summary>
    /// Summary description for PatientMiniSearchControl.
    /// </summary>
    public partial class PatientMiniSearchControl : System.Windows.Forms.UserControl
    {
        private const int MIN_CHARS_IN_NAME_BEFORE_SEARCH = 3;
        private const int MIN_CHARS_IN_CPR_BEFORE_SEARCH = 6;

        public delegate void PatientSelectionChangedHandler(IEnumerable<PatientObject> patients);

        /// <summary>
        /// Raised with the patient a typed CPR number finds, or with the patients chosen in the
        /// patient search.
        /// </summary>
        public event PatientSelectionChangedHandler PatientSelectionChanged;

        /// <summary>
        /// True lets the patient search return several patients.
        /// </summary>
        public bool SelectMultiple { get; set; }

        public bool FocusOnSearch { get; set; }

        /// <summary>
        /// Builds the ID number field, the name field and the search button from the designer
        /// layout.
        /// </summary>
        public PatientMiniSearchControl()
        {
            InitializeComponent();
            TextBoxCpr.TextChanged += new EventHandler(TextBoxCpr_TextChanged);
            TextBoxCpr.KeyDown += new KeyEventHandler(TextBox_KeyDown);
            TextBoxPatientName.KeyDown += new KeyEventHandler(TextBox_KeyDown);
            ButtonSearch.Click += new EventHandler(ButtonSearch_Click);
        }

        /// <summary>
        /// A CPR number typed with its dash loses it; a whole CPR number of a known patient fills
        /// in the name and selects the patient.
        /// </summary>
        private void TextBoxCpr_TextChanged(object sender, EventArgs e)
        {
            if (TextBoxCpr.Text.Length == 11)
            {
                TextBoxCpr.TextChanged -= new EventHandler(TextBoxCpr_TextChanged);
                TextBoxCpr.Text = TextBoxCpr.Text.Replace("-", "");
                TextBoxCpr.TextChanged += new EventHandler(TextBoxCpr_TextChanged);
                if (TextBoxCpr.Text.Length == 10) TextBoxCpr.SelectionStart = TextBoxCpr.Text.Length;
            }

            if (TextBoxCpr.Text != "" && PrireRel.Framework.Validators.IsCPRValid(TextBoxCpr.Text))
            {
                PatientObject found = PatientHelper.GetPatientByCPR(TextBoxCpr.Text);
                if (found != null)
                {
                    TextBoxPatientName.Text = found.Firstname + " " + found.Lastname;
                    OnPatientSelectionChanged(new List<PatientObject> { found });
                }
            }
            else
            {
                TextBoxPatientName.Text = "";
            }
        }

        private void TextBox_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter)
            {
                FindPatient();
            }
        }

        private void ButtonSearch_Click(object sender, EventArgs e)
        {
            FindPatient();
        }

        /// <summary>
        /// Opens the patient search (M41) with the typed name and CPR number, asking it (doSearch)
        /// to search at once when the name has 3 characters or the CPR number 6.
        /// </summary>
        private void FindPatient()
        {
            bool doSearch = TextBoxPatientName.Text.Length >= MIN_CHARS_IN_NAME_BEFORE_SEARCH || TextBoxCpr.Text.Length >= MIN_CHARS_IN_CPR_BEFORE_SEARCH;

            FunctionArguments args = new FunctionArguments();
            args.Add("patientName", TextBoxPatientName.Text);
            args.Add("patientCpr", TextBoxCpr.Text);
            args.Add("doSearch", doSearch);
            args.Add("selectMode", SelectMultiple ? "SelectMultipleAndClose" : "SelectSingleAndClose");

            LaunchFunctionEventAgrs function = new LaunchFunctionEventAgrs("M41", true, new Delegates.UIPCallBackDelegate(FindPatientsCallback), args);
            PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(FindForm(), function);
        }

        /// <summary>
        /// Several chosen patients are raised together, with the first one's CPR number shown; a
        /// single one is shown by its CPR number, whose lookup raises it.
        /// </summary>
        private void FindPatientsCallback(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus != enumFunctionCompletionStatus.Successful)
            {
                return;
            }
            if (SelectMultiple && returnValues.ReturnValues.Contains("patientObjects"))
            {
                List<PatientObject> patients = new List<PatientObject>((IEnumerable<PatientObject>)returnValues.ReturnValues["patientObjects"]);
                if (patients.Count > 0)
                {
                    TextBoxCpr.TextChanged -= new EventHandler(TextBoxCpr_TextChanged);
                    TextBoxCpr.Text = patients[0].Cpr;
                    TextBoxCpr.TextChanged += new EventHandler(TextBoxCpr_TextChanged);
                    OnPatientSelectionChanged(patients);
                }
            }
            else if (returnValues.ReturnValues.Contains("patientObject"))
            {
                TextBoxCpr.Text = ((PatientObject)returnValues.ReturnValues["patientObject"]).Cpr;
            }
        }

        private void OnPatientSelectionChanged(IEnumerable<PatientObject> patients)
        {
            if (PatientSelectionChanged != null)
            {
                PatientSelectionChanged(patients);
            }
        }
    }
}
