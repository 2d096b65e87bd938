/*
 * Drives a WinForms invoice screen for one patient. startFunction loads or creates an
 * InvoiceObject, builds ctrlInvoice and fills a 16-column grid whose column order must match
 * InvoiceField; edit handlers are wired only for invoices with status 100 or 200. Each grid edit
 * runs Stabilize, which reruns UpdateColumns on a row until its text stops changing, and
 * UpdateSums then turns the column totals into the labels under the grid. SaveAndClose checks the
 * rows, the 1140 RDU rule and the dependency rules, then writes the invoice and its items and
 * updates the patient's grant balance and last RDU. Printing copies the on-screen labels.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Booking;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Clinic.DL;

using PrireRel.General;
using PrireRel.General.Dentist;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Invoice.UI.ListViewEx;
using PrireRel.Data;
using PrireRel.Data.Filters;


using log4net;
using PrireRel.CybeTor.Controls;
using ClinicObject = PrireRel.CybeTor.Clinic.DL.ClinicObject;


namespace PrireRel.CybeTor.Invoice.UI.Invoice
{
    /// <summary>
    /// Holds one invoice, its patient info and the control that shows them. All state lives in
    /// instance fields shared by the handlers, so every method assumes startFunction has already
    /// built ctrl. Recalculation, sums, saving and printing all read the same grid and labels, so a
    /// value is only current after the step that writes it has run.
    /// </summary>
    public class InvoiceUIP : PrireRel.CybeTor.Framework.ToolContextUIPBase
    {
        /// <summary>
        /// Logger named after this class. Errors swallowed while the form is filled or the sums are
        /// computed are written here; UpdateColumns writes its exceptions to the console instead.
        /// </summary>
        static ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);                                                 



        /// <summary>
        /// Positions of the grid columns. Each value is used directly as a SubItems index, so the
        /// order must match the column array in PrepareColumns, the sub items built in
        /// InitControlValues and the fixed indices 0 to 15 in FillInvoiceItem. Inserting a value
        /// anywhere except the end shifts every later column.
        /// </summary>
        public enum InvoiceField
        {
            ProductCode,
            Count,
            ProductDesc,
            Place,
            /// <summary>
            /// Holds "x" in any case when the row should use the capped T-card grant in
            /// UpdateColumns; any other text counts as unchecked.
            /// </summary>
            CalculateGrantTCard,
            LabExpenses,
            PatientShareWithPubHealthInsuranceGrant,
            PatientShareWithoutPubHealthInsuranceGrant,
            PublicHealthInsuranceShare,
            GrantFromDanmark,
            BKGrantWithoutTCard,
            BKGrantWithTCard,
            MaxGrantFromTCard,
            MaxGrantFromDanmark,
            /// <summary>
            /// UpdateColumns fills this column with the lab expense times the excess grant
            /// percentage of the group chosen in comboBoxGrpNum.
            /// </summary>
            PatientShare_PercentageCoverage_ElderPlan1,
            /// <summary>
            /// Filled from the two patient share columns. The lab expense is added once the cell
            /// already holds a value, so this column settles only on a later pass.
            /// </summary>
            PatientShare_PercentageCoverage_ElderPlan2,
        }

        /// <summary>
        /// A wrapper class around <see cref="ListViewEx.ListViewEx"/> that enables smooth get/set of SubItems of columns. Also wraps values partially to double to avoid breaking application.
        /// </summary>
        private class InvoiceLineHelper
        {
            /// <summary>
            /// The grid the helper reads and writes. The constructor's ref parameter is only copied
            /// into this field, so a later change to the caller's variable does not reach the
            /// helper.
            /// </summary>
            private ListViewEx.ListViewEx listViewEx;
            /// <summary>
            /// Index into Items. It is not checked, so an index past the last row throws on the
            /// first access.
            /// </summary>
            private int rowNumber;

            public InvoiceLineHelper(ref ListViewEx.ListViewEx lv, int rowNumber)
            {
                listViewEx = lv;
                this.rowNumber = rowNumber;
            }

            /// <summary>
            /// Returns the raw cell text without trimming. Callers compare it with "" to decide
            /// whether a column is filled, so a cell that holds only spaces counts as filled.
            /// </summary>
            public string GetField(InvoiceField field)
            {
                // Presuming that the items array has the same order as the columns read from the database
                return listViewEx.Items[rowNumber].SubItems[(int)field].Text;
            }

            /// <summary>
            /// Parses with the current culture and falls back to 0.0 on empty or non-numeric text,
            /// so "" and "0" look the same to callers. UpdateColumns checks the text form wherever
            /// that difference matters.
            /// </summary>
            public double GetFieldAsDouble(InvoiceField field)
            {
                double val = 0.0;
                double.TryParse(GetField(field), out val);
                return val;
            }

            /// <summary>
            /// Writes the text straight into the sub item with no formatting or validation, so
            /// callers pass strings already formatted with "0.00" or zeroS.
            /// </summary>
            public void SetField(InvoiceField field, string value)
            {
                // Presuming that the items array has the same order as the columns read from the database
                listViewEx.Items[rowNumber].SubItems[(int)field].Text = value;
            }

            /// <summary>
            /// One property per InvoiceField value, each a thin wrapper over GetField and SetField.
            /// UpdateColumns and ResetInvoiceLine use them to read and write a row by name.
            /// </summary>
            public string ProductCode { get { return GetField(InvoiceField.ProductCode); } set { SetField(InvoiceField.ProductCode, value); } }
            public string Count { get { return GetField(InvoiceField.Count); } set { SetField(InvoiceField.Count, value); } }
            public string ProductDesc { get { return GetField(InvoiceField.ProductDesc); } set { SetField(InvoiceField.ProductDesc, value); } }
            public string Place { get { return GetField(InvoiceField.Place); } set { SetField(InvoiceField.Place, value); } }
            public string CalculateGrantTCard { get { return GetField(InvoiceField.CalculateGrantTCard); } set { SetField(InvoiceField.CalculateGrantTCard, value); } }
            public string LabExpenses { get { return GetField(InvoiceField.LabExpenses); } set { SetField(InvoiceField.LabExpenses, value); } }
            public string PatientShareWithPubHealthInsuranceGrant { get { return GetField(InvoiceField.PatientShareWithPubHealthInsuranceGrant); } set { SetField(InvoiceField.PatientShareWithPubHealthInsuranceGrant, value); } }
            public string PatientShareWithoutPubHealthInsuranceGrant { get { return GetField(InvoiceField.PatientShareWithoutPubHealthInsuranceGrant); } set { SetField(InvoiceField.PatientShareWithoutPubHealthInsuranceGrant, value); } }
            public string PublicHealthInsuranceShare { get { return GetField(InvoiceField.PublicHealthInsuranceShare); } set { SetField(InvoiceField.PublicHealthInsuranceShare, value); } }
            public string GrantFromDanmark { get { return GetField(InvoiceField.GrantFromDanmark); } set { SetField(InvoiceField.GrantFromDanmark, value); } }
            public string BKGrantWithoutTCard { get { return GetField(InvoiceField.BKGrantWithoutTCard); } set { SetField(InvoiceField.BKGrantWithoutTCard, value); } }
            public string BKGrantWithTCard { get { return GetField(InvoiceField.BKGrantWithTCard); } set { SetField(InvoiceField.BKGrantWithTCard, value); } }
            public string MaxGrantFromTCard { get { return GetField(InvoiceField.MaxGrantFromTCard); } set { SetField(InvoiceField.MaxGrantFromTCard, value); } }
            public string MaxGrantFromDanmark { get { return GetField(InvoiceField.MaxGrantFromDanmark); } set { SetField(InvoiceField.MaxGrantFromDanmark, value); } }
            public string PatientShare_PercentageCoverage_ElderPlan1 { get { return GetField(InvoiceField.PatientShare_PercentageCoverage_ElderPlan1); } set { SetField(InvoiceField.PatientShare_PercentageCoverage_ElderPlan1, value); } }
            public string PatientShare_PercentageCoverage_ElderPlan2 { get { return GetField(InvoiceField.PatientShare_PercentageCoverage_ElderPlan2); } set { SetField(InvoiceField.PatientShare_PercentageCoverage_ElderPlan2, value); } }
        }

        /// <summary>
        /// Sets the function id and name the framework uses and makes the window non-modal. zeroS
        /// is built here from zero, so every zero written to labels and cells has the same "0.00"
        /// format in the current culture.
        /// </summary>
        public InvoiceUIP()
        {
            this.FunctionID = "M0030";
            this.FunctionName = "Faktura";
            this.setModalLevel(enumWindowModal.None);
            zeroS = zero.ToString("0.00");
        }               


        public override void OnUIPActivated()
        {
            base.OnUIPActivated();

            // Maximizes the wrapper window on the first activation only. isMaximizedOnce keeps
            // later activations from overriding a size the user chose.
            if (!isMaximizedOnce)
            {
                //first time maximize, afterwards it resets to original size
                this.WrapperWindow.WindowState = FormWindowState.Maximized;
                isMaximizedOnce = true;
            }

            #region the following can not be done from within designer
            // The panel layout uses integer division of the control width. For a width of 1200,
            // panelCent1 becomes 600 wide, panels 2 and 4 start at 400, and panels 3 and 5 start
            // at 800. ctrl_Resize repeats the same five lines.
            ctrl.panelCent1.Width = ctrl.Width / 2;
            ctrl.panelCent2.Left = ctrl.Width / 3;
            ctrl.panelCent3.Left = (ctrl.Width / 3) * 2;
            ctrl.panelCent4.Left = ctrl.Width / 3;
            ctrl.panelCent5.Left = (ctrl.Width / 3) * 2;
            #endregion
        }




        /// <summary>
        /// Returns false for product numbers 7000 to 7999 inclusive and true for all others.
        /// UpdateColumns uses it to keep a description the user typed and to skip writing the
        /// patient share without public insurance for those products. A code that does not parse
        /// reaches the second use as 0 and counts as allowed.
        /// </summary>
        private static bool AllowCalc (int product)
        {
                if (product < CONST_PREVENT_CALC_MIN || product > CONST_PREVENT_CALC_MAX)
                {
                    return true;
                }
                else
                {
                    return false;
                }
        }



        /// <summary>
        /// The screen built in startFunction. Every other method reads it, so none of them may run
        /// before startFunction.
        /// </summary>
        ctrlInvoice ctrl;
        /// <summary>
        /// The invoice being edited. It is null only when startFunction gets no arguments, and
        /// SaveInvoice replaces it with the object that Create or Update returns.
        /// </summary>
        InvoiceObject invoice;
        /// <summary>
        /// The patient's grant balances and last RDU. SaveAndClose writes the updated balance and
        /// RDU back through it after a save.
        /// </summary>
        InvoicePatientInfoObject patientInfo;
        bool isMaximizedOnce = false;
        /// <summary>
        /// The pop-up combo made by sheet1_SpaceOnEditBox. Each new pop-up replaces the reference.
        /// </summary>
        PrireRel.Controls.ComboBox cb;
        /// <summary>
        /// True when startFunction was asked to save and close at once. SaveAndClose then shows no
        /// message boxes and disposes the screen instead of raising function completion.
        /// </summary>
        bool fixing = false;
        /// <summary>
        /// Tells SaveInvoice to call Create instead of Update. CreateNewInvoice sets it, and it is
        /// cleared after the first successful create.
        /// </summary>
        bool isNew = false;

        /// <summary>
        /// Inclusive bounds read by AllowCalc.
        /// </summary>
        private const int CONST_PREVENT_CALC_MIN = 7000;
        private const int CONST_PREVENT_CALC_MAX = 7999;

        #region UIP
        public override void startFunction()
        {
            // Runs the argument overload with null, which leaves invoice and patientInfo null. The
            // status combo then stays empty and no edit handlers are wired.
            this.startFunction(null);            
        }
        public override void startFunction(FunctionArguments args)
        {
            // Order matters here. The invoice and patient info are loaded before the control is
            // built, because FillInvoiceStatusComboBox, PrepareColumns and InitControlValues all
            // read them. The edit handlers are wired only after InitControlValues, so filling the
            // form does not run them.
            base.startFunction(args);
            if (args != null)
            {
                //load an already existing patient
                if (args["invoiceObject"] != null)
                {
                    // An existing invoice. Its items are reloaded from the database by invoiceId,
                    // replacing any list on the passed object. Patient info comes from the
                    // arguments, or is looked up by the invoice's PatientId.
                    invoice = args["invoiceObject"] as InvoiceObject;
                    DataList dl = DataManagerFactory.invoiceItemDataManager.GetDataList(new SingleFieldFilter("invoiceId", invoice.InvoiceId.ToString()));
                    invoice.BillItems = dl.ToArrayList();
                    if (args["invoicePatientInfoObject"] != null)
                        patientInfo = args["invoicePatientInfoObject"] as InvoicePatientInfoObject;
                    else
                        patientInfo = DataManagerFactory.invoicePatientInfoDataManager.GetObjectByID(invoice.PatientId.ToString()) as InvoicePatientInfoObject;
                }
                else
                {
                    if (args["invoicePatientInfoObject"] != null)
                        patientInfo = args["invoicePatientInfoObject"] as InvoicePatientInfoObject;

                    // No invoice was passed, so a new one with status 100 is created and seeded
                    // from the patient info when that is given.
                    CreateNewInvoice();
                }
            }

            ctrl = new ctrlInvoice();
            MainControl = ctrl;
            // guiWatcher and Resize are wired before the form is filled. IsDirty is set back to
            // false further down, after InitControlValues has run.
            this.ctrl.guiWatcher.ContentChanged += new System.EventHandler(this.guiWatcher_ContentChanged);
            this.ctrl.Resize += new System.EventHandler(this.ctrl_Resize);

            #region events
            this.ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            this.ctrl.buttonPrintBill.Click += new EventHandler(this.buttonPrintBill_Click);
            this.ctrl.buttonPrintBillWOGrant.Click += new EventHandler(buttonPrintBillWOGrant_Click);
            this.ctrl.buttonSaveClose.Click += new EventHandler(this.buttonSaveClose_Click);
            this.ctrl.buttonSave.Click += new EventHandler(this.buttonSave_Click);
            #endregion

            #region fill TreatmentProv combo
            // Fills the provider combo with every dentist first. BindDentists narrows it to one
            // clinic when the clinic selector changes.
            PrireRel.CybeTor.Data.DataManagerFactory.DentistDataManager.GetDataList().Populate(this.ctrl.comboBoxTrmtProv, "Name", "(ingen valgt)");
            #endregion

            // These three calls must run in this order: InitControlValues selects a status from
            // the list built here and adds rows to the columns prepared here.
            FillInvoiceStatusComboBox();
            PrepareColumns();
            InitControlValues();

            #region Sets control state...
            if (invoice != null)
            {                
                // Only statuses 100 and 200 stay editable and get the recalculation handlers. Any
                // other status is locked here, even if InitControlValues enabled the controls
                // because ExportBatchId was absent or zero.
                if (invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200)
                {
                    SetControlState(true);
                    
                    #region events
                    this.ctrl.comboBoxElderPlan.SelectedIndexChanged += new EventHandler(comboBoxElderPlan_SelectedIndexChanged);
                    this.ctrl.comboBoxGrpNum.SelectedIndexChanged += new EventHandler(comboBoxGrpNum_SelectedIndexChanged);
                    this.ctrl.dateTimePickerLastRDUDate.ValueChanged += new System.EventHandler(this.dateTimePickerLastRDUDate_ValueChanged);
                    this.ctrl.dateTimePickerTrmtEnd.ValueChanged += new System.EventHandler(this.dateTimePickerTrmtEnd_ValueChanged);
                    this.ctrl.dateTimePickerTrmtStart.ValueChanged += new System.EventHandler(this.dateTimePickerTrmtStart_ValueChanged);
                    this.ctrl.textBoxHealthInsPerc.TextChanged += new EventHandler(textBoxHealthInsPerc_TextChanged);
                    this.ctrl.textBoxCurrentbalance.TextChanged += new EventHandler(textBoxCurrentbalance_TextChanged);
                    this.ctrl.controlClinicSelector.ClinicChanged += new PrireRel.CybeTor.Controls.ClinicSelector.ClinicChangedEventHandler(controlClinicSelector_ClinicChanged);
                    this.ctrl.checkBoxCountLastYearBalance.CheckedChanged += new EventHandler(checkBoxCountLastYearBalance_CheckedChanged);

                    //Events for listviewEx control
                    this.ctrl.sheet1.ValuesChanged += new ValuesUpdatedArgs(sheet1_ValuesChanged);
                    // Opening a cell editor checks product 1140 against the RDU date, and pressing
                    // space on the code column opens the pop-up combo.
                    this.ctrl.sheet1.EditBoxShown += new EditBoxShownArgs(sheet1_EditBoxShown);                    
                    this.ctrl.sheet1.SpaceOnEditBox += new SpaceOnEditBoxArgs(sheet1_SpaceOnEditBox);
                    #endregion
                }
                else
                {
                    // Disable everything if invoice is other than 100 or 200
                    SetControlState(false);
                }
            }            
            #endregion

            // Sets the escape key to call the close button of UIP.
            MenuItemEscapeKey = new CommandBase();
            MenuItemEscapeKey.Click += new System.EventHandler(this.buttonCancel_Click);
            // The three standard menu commands are set to null; closing goes through
            // buttonCancel_Click and QueryClose.
            MenuItemCancel = null;
            MenuItemApply = null;
            MenuItemOK = null;
            // Clears any dirty flag raised while the form was filled, so a freshly opened invoice
            // can be printed but not yet saved.
            IsDirty = false;

            if( !IsDirty )
            {
                ctrl.buttonPrintBill.Enabled = true;
                ctrl.buttonPrintBillWOGrant.Enabled = true;
                ctrl.buttonPrintPage.Enabled = true;
            }
            // The save buttons start disabled. guiWatcher_ContentChanged and sheet1_ValuesChanged
            // enable them.
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonSaveClose.Enabled = false;
             
            // If invoice is to be saved then activate save and close functions plug.
            // It is cruicial for its functionality that this is places before comboBoxElderPlan sets the labels to default
            if (args != null && args["saveAndClose"] != null)
            {
                // fixing must be set before the call, so that SaveAndClose shows no message boxes
                // and disposes the screen on success. On failure the screen stays open and no
                // message is shown.
                fixing = true;
                SaveAndClose(true, false); // Saves the invoice and closes the Ui Plug
            }
            // Kept the following 3 disabling of controls to be backward compatible if faktura is 
            // opened when there is no patient record changes.
            ctrl.comboBoxElderPlan.Enabled = false;
            ctrl.textBoxHealthInsPerc.Enabled = false;
            ctrl.comboBoxGrpNum.Enabled = false;
            // Recalculates the rows once at open, including on locked invoices, so computed cells
            // are rewritten from the product version valid at the treatment end date. IsDirty is
            // not set, and the labels under the grid are not refreshed by this call.
            Stabilize();
        }
        #endregion
        #region messageHandler
        private void buttonRecalculate_Click(object sender, EventArgs e)
        {
            // Recalculates every row. The labels under the grid are refreshed only by UpdateSums,
            // which this does not call.
            Stabilize();
        }
        #endregion
        void textBoxCurrentbalance_TextChanged(object sender, EventArgs e)
        {
            try
            {
                // Mirrors the typed amount into labelBalVal with two decimals. Text that does not
                // parse leaves the label as it was; CalculateTotal subtracts this text box value
                // from the total.
                ctrl.labelBalVal.Text = double.Parse(ctrl.textBoxCurrentbalance.Text).ToString("0.00");
            }
            catch { }
            ChangeFormValues();
        }
        private void buttonSave_Click(object sender, EventArgs e)
        {
            // Saves without closing and with the base data check, so a move to status 300 is
            // refused when the patient's base data changed after the invoice was created.
            SaveAndClose(false, true);
        }
        #region populateFields
        /// <summary>
        /// Creates a new InvoiceObject instance and populates all fields that can be populated for an invoice.
        /// </summary>
        private void CreateNewInvoice()
        {
            invoice = new InvoiceObject();

            isNew = true;

            // Status starts at 100, and every acceptance flag starts false with a null date.
            // CreatedBy and LastUpdateBy both get the logged-in user, with today's date.
            invoice.InvoiceStatus = 100;
            invoice.InvoiceNumLab = string.Empty;
            invoice.EconomyAccepted = false;
            invoice.EconomyAcceptedDate = null;
            invoice.PublicInsAccepted = false;
            invoice.PublicInsAcceptedDate = null;
            invoice.DanmarkAccepted = false;
            invoice.DanmarkAcceptedDate = null;
            invoice.CreatedBy = LoggedUserProfile.UserId;
            invoice.CreatedDate = System.DateTime.Today;
            invoice.LastUpdateBy = LoggedUserProfile.UserId;
            invoice.LastUpdatedDate = System.DateTime.Today;
            invoice.ConsiderLastYearBalance = false;

            // Without patient info only the defaults above are set, and PatientId is not assigned.
            if (patientInfo != null)
            {
                // The patient record is read here only for its dentist, which becomes the
                // treatment provider.
                PatientObject patient = (PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(patientInfo.PatientId.ToString());
                if(patientInfo.PatientId.HasValue)
                    invoice.PatientId = patientInfo.PatientId.Value; //due to a design flaw in InvoicePatiensInfo record
                else
                    log.Warn("hmm missing patient Id, why is the types different?");

                invoice.HealthInsPerc = patientInfo.HealthInsPerc;
                invoice.DanmarkGrp = patientInfo.DanmarkGrp;
                invoice.CurrentGrantBalance = patientInfo.CurrentGrantBalance;
                // BalanceBeforeBill starts equal to the current grant balance. That is the figure
                // the balance label shows for a status 100 invoice when last year's balance is not
                // counted.
                invoice.BalanceBeforeBill = patientInfo.CurrentGrantBalance;
                invoice.LastYearGrantBalance = patientInfo.LastYearGrantBalance;
                invoice.ElderCarePlan = patientInfo.ElderPlan;
                invoice.TreatmentProviderId = patient.Dentistid;
                invoice.LastRDU = patientInfo.LastRDU;
            }
        }
        #endregion

        public override bool ShowButtonsPanel
        {
            get
            {
                // Returning false hides the framework's button panel; the screen uses its own
                // save, close and print buttons.
                return false;
            }
        }

        #region control events
        void controlClinicSelector_ClinicChanged(object sender, CybeTor.Controls.ClinicChangedEventArgs args)
        {

            // Passes the newly chosen clinic on so the provider combo lists only that clinic's
            // dentists.
            BindDentists(args.Clinic, this.ctrl.comboBoxTrmtProv);
        }
        #endregion
        #region misc methodes
        /// <summary>
        /// The filter currently applied to DentistsOnClinic.
        /// </summary>
        DentistClinicFilter DF;
        /// <summary>
        /// The dentist list bound to comboBoxTrmtProv after the first clinic change. Later clinic
        /// changes reuse this same list.
        /// </summary>
        DataList DentistsOnClinic;
        private void BindDentists(ClinicObject Clinic, PrireRel.Controls.ComboBox ComboBox)
        {
            // The first clinic change loads that clinic's dentists and repopulates the combo,
            // replacing the all-dentist list from startFunction. Later changes swap the single
            // filter and refresh the existing list, so the ComboBox argument is used only on the
            // first call. A null clinic leaves the combo unchanged.
            if (Clinic != null)
            {

                if (DentistsOnClinic == null)
                {
                    DF = new DentistClinicFilter(Clinic.ClinicId);
                    DentistsOnClinic = DataManagerFactory.DentistDataManager.GetDataList(DF);
                    DentistsOnClinic.Populate(ComboBox, "Name", "(ingen valgt)");
                }
                else
                {
                    DF = new DentistClinicFilter(Clinic.ClinicId);
                    DentistsOnClinic.Filters.Clear();
                    DentistsOnClinic.Filters.Add(DF);
                    DentistsOnClinic.Refresh();
                }
            }
        }
        #endregion


        #region buttonhandlers
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            // Also bound to the Escape key. QueryClose decides whether the screen may close.
            if (this.QueryClose())
                this.Close();
        }
        #endregion
        #region QueryClose
        public override bool QueryClose()
        {
            // With unsaved changes the user picks Yes, No or Cancel. Yes saves without closing and
            // allows the close only if the save succeeds; No discards the changes; Cancel, or
            // closing the dialog, keeps the screen open. Without changes the base class decides.
            if (this.IsDirty)
            {
                DialogResult dlgR = MessageBox.Show("Skal ændringen gemmes?", "", MessageBoxButtons.YesNoCancel);
                
                if (dlgR == DialogResult.Yes)
                {
                    if(this.SaveAndClose(false, true))
                        return true;
                    else
                        return false;
                }
                else if (dlgR == DialogResult.No)
                    return true;
                
                return false;
            }
            else
            {
                return base.QueryClose();
            }
        }
        #endregion

        #region populate text values in large field
        /// <summary>
        /// Method that auto populates values in large form.
        /// </summary>
        private void InitControlValues()
        {
            // Copies patient and invoice data into the controls. Risky single assignments have
            // their own try, so one bad value does not stop the rest; anything else that throws
            // skips the remainder of the method and is logged. Index 2 is selected first and is
            // replaced below when the invoice has a non-empty ElderCarePlan.
            this.ctrl.comboBoxElderPlan.SelectedIndex = 2;
            try
            {
                if (patientInfo != null)
                {
                    PatientObject patient = (PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(patientInfo.PatientId.ToString());
                    // The clinic selector, name, address, zip with city, and CPR come from the
                    // patient record. The CPR is formatted by Formatter.MassageCPRString.
                    ctrl.controlClinicSelector.ClinicId = patient.PreferredDentalClinicid;
                    ctrl.labelNameVal.Text = patient.FullName;
                    ctrl.labelAddressVal.Text = patient.PersonAddress;
                    ctrl.labelPostNrVal.Text = patient.Zip1.ToString() + " " + patient.City1;
                    ctrl.labelCprVal.Text = PrireRel.Framework.Formatter.MassageCPRString(patient.Cpr);
                }

                if (invoice == null)
                {
                    // Without an invoice only the acceptance date labels are cleared.
                    ctrl.labelEconomyDate.Text = "";
                    ctrl.labelInsDate.Text = "";
                    ctrl.labelDanDate.Text = "";
                }
                else
                {
                    if (invoice.Rate.HasValue)
                        ctrl.checkBoxRate.Checked = invoice.Rate.Value;
                    if (invoice.LastRDU.HasValue)
                    {
                        // The RDU date goes through text on its way into the picker. The picker's
                        // Checked flag records whether a last RDU exists, and GetJobTitle,
                        // UpdateColumns, CheckError1140 and FillInvoice all read that flag.
                        ctrl.dateTimePickerLastRDUDate.Value = DateTime.Parse(invoice.LastRDU.ToString());
                        ctrl.dateTimePickerLastRDUDate.Checked = true;
                    }
                    else
                    {
                        ctrl.dateTimePickerLastRDUDate.Checked = false;
                    }
                    try
                    {
                        // A status that is not in the list filled by FillInvoiceStatusComboBox is
                        // ignored here, and the exception is swallowed.
                        ctrl.comboBoxInvoiceStatus.SelectedValue = invoice.InvoiceStatus.ToString();
                    }
                    catch (Exception exp)
                    {
                        string errMsg = exp.Message;
                    }
                    ctrl.labelEconomyDate.Text = invoice.EconomyAcceptedDate.HasValue ? invoice.EconomyAcceptedDate.Value.ToShortDateString() : "";
                    // Each acceptance flag shows J on green when it is true, and N on light yellow
                    // when it is false or unset.
                    if (invoice.EconomyAccepted.HasValue && invoice.EconomyAccepted.Value == true)
                    {
                        ctrl.labelEcoFlag.Text = "J";
                        ctrl.labelEcoFlag.BackColor = Color.Green;
                    }
                    else
                    {
                        ctrl.labelEcoFlag.Text = "N";
                        ctrl.labelEcoFlag.BackColor = Color.LightYellow;
                    }
                    ctrl.labelInsDate.Text = invoice.PublicInsAcceptedDate.HasValue ? invoice.PublicInsAcceptedDate.Value.ToShortDateString() : "";
                    if (invoice.PublicInsAccepted.HasValue && invoice.PublicInsAccepted.Value == true)
                    {
                        ctrl.labelInsFlag.Text = "J";
                        ctrl.labelInsFlag.BackColor = Color.Green;
                    }
                    else
                    {
                        ctrl.labelInsFlag.Text = "N";
                        ctrl.labelInsFlag.BackColor = Color.LightYellow;
                    }
                    ctrl.labelDanDate.Text = invoice.DanmarkAcceptedDate.HasValue ? invoice.DanmarkAcceptedDate.Value.ToShortDateString() : "";
                    if (invoice.DanmarkAccepted.HasValue && invoice.DanmarkAccepted.Value == true)
                    {
                        ctrl.labelDanFlag.Text = "J";
                        ctrl.labelDanFlag.BackColor = Color.Green;
                    }
                    else
                    {
                        ctrl.labelDanFlag.Text = "N";
                        ctrl.labelDanFlag.BackColor = Color.LightYellow;
                    }
                    // The creator and the last editor are looked up as dentists by user id, and
                    // their login ids are shown next to the dates.
                    ctrl.labelCreatedVal.Text = ((DentistObject)CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(invoice.CreatedBy.ToString())).LoginId + " " + invoice.CreatedDate.ToShortDateString();
                    ctrl.labelLastModVal.Text = ((DentistObject)CybeTor.Data.DataManagerFactory.DentistDataManager.GetObjectByID(invoice.LastUpdateBy.ToString())).LoginId + " " + invoice.LastUpdatedDate.ToShortDateString();
                    ctrl.labelInvNrVal.Text = GetInvoiceIdentifier(invoice);
                    try
                    {
                        ctrl.textBoxHealthInsPerc.Text = invoice.HealthInsPerc.ToString();
                    }
                    catch (Exception exp) { log.Error("HealthInsPerc", exp); }
                    try
                    {
                        // The group combo and the elder plan combo are matched by item text. A
                        // stored value that is not among the items gives IndexOf -1, which clears
                        // the selection.
                        if (!string.IsNullOrEmpty(invoice.DanmarkGrp))
                            ctrl.comboBoxGrpNum.SelectedIndex = ctrl.comboBoxGrpNum.Items.IndexOf(invoice.DanmarkGrp);
                    }
                    catch (Exception exp) { log.Error("comboBoxGrpNum", exp); }
                    try
                    {
                        // Shows the balance stored with the invoice.
                        // checkBoxCountLastYearBalance_CheckedChanged recomputes this label, and
                        // UpdateSums, SetNewBalance and FillInvoice all read it.
                        ctrl.labelBalanceVal.Text = invoice.BalanceBeforeBill.ToString();
                    }
                    catch (Exception exp) { log.Error("BalanceBeforeBill", exp); }
                    if (invoice.ElderCarePlan != "")
                    {
                        try
                        {
                            ctrl.comboBoxElderPlan.SelectedIndex = ctrl.comboBoxElderPlan.Items.IndexOf(invoice.ElderCarePlan);
                        }
                        catch (Exception exp) { log.Error("comboBoxElderPlan", exp); }
                    }
                    ctrl.textBoxInvNrTek.Text = invoice.InvoiceNumLab;
                    ctrl.textBoxStats.Text = invoice.Statistic;
                    ctrl.textBoxComment.Text = invoice.Comment;
                    ctrl.checkBoxCountLastYearBalance.Checked = invoice.ConsiderLastYearBalance;
                    try
                    {
                        // TreatmentProviderId.Value throws when the id is null; the catch logs
                        // this and leaves the combo as it was.
                        ctrl.comboBoxTrmtProv.SelectedValue = invoice.TreatmentProviderId.Value.ToString();
                    }
                    catch (Exception exp) { log.Error("comboBoxTrmtProv", exp); }
                    // The same caption is set again whenever the elder plan changes.
                    ctrl.labelBalCap.Text = "Pt. udlagt før regning";
                    ctrl.labelBalVal.Text = invoice.CurrentBalance.HasValue ? invoice.CurrentBalance.Value.ToString("0.00") : "";
                    if (invoice.TreatmentStart.HasValue)
                    {
                        this.ctrl.dateTimePickerTrmtStart.Value = invoice.TreatmentStart.Value;
                    }
                    if (invoice.TreatmentEnd.HasValue)
                    {
                        this.ctrl.dateTimePickerTrmtEnd.Value = invoice.TreatmentEnd.Value;
                    }
                    ctrl.textBoxCurrentbalance.Text = invoice.CurrentBalance.HasValue ? invoice.CurrentBalance.Value.ToString("0.00") : "";
                    #region fill in listView1 from invoice
                    // Rows are built in InvoiceField order. The product code comes from the
                    // product record and is empty when the id is missing or unknown; the count
                    // defaults to "0"; stored amounts get two decimals or stay empty when absent.
                    // The item is kept in Tag, so SaveInvoiceItems updates it instead of creating
                    // a new one.
                    if (invoice.BillItems != null)
                    {
                        // Removes the row already in the sheet before the saved rows are added.
                        if( ctrl.sheet1.Items.Count > 0 ) {
                            ctrl.sheet1.Items.RemoveAt(0);
                        }

                        ArrayList aL = new ArrayList();
                        foreach (InvoiceItemObject bI in invoice.BillItems)
                        {
                            ListViewItem lv = new ListViewItem();
                            if (bI.ProductId.HasValue)
                            {
                                ProductObject productO = (ProductObject)DataManagerFactory.productDataManager.GetObjectByID(bI.ProductId.ToString());
                                if (productO != null)
                                    lv.SubItems[0].Text = productO.ProductCode.ToString();
                                else
                                    lv.SubItems[0].Text = "";
                            }
                            else
                                lv.SubItems[0].Text = "";

                            if (bI.Amount.HasValue)
                                lv.SubItems.Add(bI.Amount.ToString());
                            else
                                lv.SubItems.Add("0");

                            lv.SubItems.Add(bI.Description);
                            lv.SubItems.Add(bI.ToothLocation);
                            // "x" marks the T-card grant column, matching the checks in
                            // UpdateColumns and FillInvoiceItem.
                            if (bI.CalcGrantFromTCard)
                                lv.SubItems.Add("x");
                            else
                                lv.SubItems.Add("");
                            if (bI.LabExpenses.HasValue)
                                lv.SubItems.Add(bI.LabExpenses.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.PatientShareWPubIns.HasValue)
                                lv.SubItems.Add(bI.PatientShareWPubIns.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.PatientShareWOPubIns.HasValue)
                                lv.SubItems.Add(bI.PatientShareWOPubIns.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.PublicInsShare.HasValue)
                                lv.SubItems.Add(bI.PublicInsShare.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.DanmarkShare.HasValue)
                                lv.SubItems.Add(bI.DanmarkShare.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.GrantWOTcard.HasValue)
                                lv.SubItems.Add(bI.GrantWOTcard.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.GrantWTCard.HasValue)
                                lv.SubItems.Add(bI.GrantWTCard.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.MaxGrantFromTCard.HasValue)
                                lv.SubItems.Add(bI.MaxGrantFromTCard.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.MaxGrantFromDanmark.HasValue)
                                lv.SubItems.Add(bI.MaxGrantFromDanmark.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.PatientShareMulPercDanmarkSceme1.HasValue)
                                lv.SubItems.Add(bI.PatientShareMulPercDanmarkSceme1.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            if (bI.PatientShareMulPercDanmarkSceme2.HasValue)
                                lv.SubItems.Add(bI.PatientShareMulPercDanmarkSceme2.Value.ToString("0.00"));
                            else
                                lv.SubItems.Add("");
                            lv.Tag = bI;
                            aL.Add(lv);
                        }

                        aL.Reverse(); // Now they will be saved in DESC in db, to see newest change first.

                        ListViewItem[] productsToPopulateWith = (ListViewItem[])aL.ToArray(typeof(ListViewItem));
                        this.ctrl.sheet1.PopulateItems(productsToPopulateWith);
                    }
                    #endregion

                    // An invoice in an export batch (a non-zero id) is locked, status combo
                    // included; otherwise the controls are enabled. startFunction may lock them
                    // again afterwards based on the status.
                    if (invoice.ExportBatchId.HasValue)
                    {
                        if (invoice.ExportBatchId.Value != 0)
                        {
                            SetControlState(false);
                            ctrl.comboBoxInvoiceStatus.Enabled = false;
                        }
                        else
                        {
                            SetControlState(true);
                            ctrl.comboBoxInvoiceStatus.Enabled = true;
                        }
                    }
                    else
                    {
                        SetControlState(true);
                        ctrl.comboBoxInvoiceStatus.Enabled = true;
                    }
                }
                // The sheet sums are refreshed first, because UpdateSums reads
                // ctrl.sheet1.SumVals.
                ctrl.sheet1.UpdateSums();
                UpdateSums();
            }
            catch ( Exception exp )
            {
                log.Error("error occured during populating of listview ", exp);
            }
        }

        private string GetInvoiceIdentifier(InvoiceObject invoice)
        {
            // Statuses 100, 200 and 700 show the proposal number, or "" when there is none. Every
            // other status shows the invoice number, which is returned as it is, including null.
            if(invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200 || invoice.InvoiceStatus == 700)
            {
                if (invoice.ProposalNumber == null)
                    return "";
                return invoice.ProposalNumber;
            }
            else
                return invoice.InvoiceNumber;
        }
        #endregion
        #region Column management
        /// <summary>
        /// Method executed in initialization time makes sure that columns are added correctly to the listView.
        /// </summary>
        private void PrepareColumns()
        {
            // Builds the 16 column definitions. The position in the array passed below, not the
            // variable name, ties each definition to an InvoiceField value.
            ListViewEx.ListViewEx.ColumnItem itemProductCode = new ListViewEx.ListViewEx.ColumnItem();
            itemProductCode.caption = "Y.Nr";
            itemProductCode.dataType = "System.String";
            itemProductCode.width = 50;
            itemProductCode.addSumRow = false;
            itemProductCode.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemProductCount = new ListViewEx.ListViewEx.ColumnItem();
            itemProductCount.caption = "Ant.";
            itemProductCount.dataType = "System.Int64";
            itemProductCount.width = 50;
            itemProductCount.addSumRow = false;
            itemProductCount.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemProductDesc = new ListViewEx.ListViewEx.ColumnItem();
            itemProductDesc.caption = "Ydelse";
            itemProductDesc.dataType = "System.String";
            itemProductDesc.width = 250;
            itemProductDesc.addSumRow = false;
            itemProductDesc.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemProductLocation = new ListViewEx.ListViewEx.ColumnItem();
            itemProductLocation.caption = "Sted";
            itemProductLocation.dataType = "System.String";
            itemProductLocation.width = 50;
            itemProductLocation.addSumRow = false;
            itemProductLocation.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemCalcFromTCard = new ListViewEx.ListViewEx.ColumnItem();
            itemCalcFromTCard.caption = "Brg Tilsk (x)";
            itemCalcFromTCard.dataType = "System.String";
            itemCalcFromTCard.width = 75;
            itemCalcFromTCard.addSumRow = false;
            itemCalcFromTCard.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemLabExpense = new ListViewEx.ListViewEx.ColumnItem();
            itemLabExpense.caption = "Lab. Udgift";
            itemLabExpense.dataType = "System.Double";
            itemLabExpense.width = 75;
            // addSumRow is true for the lab column and every amount column. UpdateSums reads
            // ctrl.sheet1.SumVals by position (5, 6, 7, 9, 10, 11, 12), so reordering these
            // columns changes which totals it uses.
            itemLabExpense.addSumRow = true;
            itemLabExpense.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemPatientShareWInsBonus = new ListViewEx.ListViewEx.ColumnItem();
            itemPatientShareWInsBonus.caption = "Pt.+S.S";
            itemPatientShareWInsBonus.dataType = "System.Double";
            itemPatientShareWInsBonus.width = 50;
            itemPatientShareWInsBonus.addSumRow = true;
            itemPatientShareWInsBonus.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemPatientShareWOutInsBonus = new ListViewEx.ListViewEx.ColumnItem();
            itemPatientShareWOutInsBonus.caption = "Pt.- S.S";
            itemPatientShareWOutInsBonus.dataType = "System.Double";
            itemPatientShareWOutInsBonus.width = 50;
            itemPatientShareWOutInsBonus.addSumRow = true;
            itemPatientShareWOutInsBonus.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemPatientInsBonus = new ListViewEx.ListViewEx.ColumnItem();
            itemPatientInsBonus.caption = "S.S";
            itemPatientInsBonus.dataType = "System.Double";
            itemPatientInsBonus.width = 50;
            itemPatientInsBonus.addSumRow = true;
            // Read-only, because UpdateColumns fills the public insurance share from the product's
            // insurance grant.
            itemPatientInsBonus.readOnly = true;

            ListViewEx.ListViewEx.ColumnItem itemDanmarkInsBonus = new ListViewEx.ListViewEx.ColumnItem();
            itemDanmarkInsBonus.caption = "DK";
            itemDanmarkInsBonus.dataType = "System.Double";
            itemDanmarkInsBonus.width = 50;
            itemDanmarkInsBonus.addSumRow = true;
            itemDanmarkInsBonus.readOnly = false;

            ListViewEx.ListViewEx.ColumnItem itemTcardWOGrant = new ListViewEx.ListViewEx.ColumnItem();
            itemTcardWOGrant.caption = "BK til Yd uden T";
            itemTcardWOGrant.dataType = "System.Double";
            itemTcardWOGrant.width = 100;
            itemTcardWOGrant.addSumRow = true;
            itemTcardWOGrant.readOnly = true;

            ListViewEx.ListViewEx.ColumnItem itemTcardWGrant = new ListViewEx.ListViewEx.ColumnItem();
            itemTcardWGrant.caption = "BK til Yd med T";
            itemTcardWGrant.dataType = "System.Double";
            itemTcardWGrant.width = 100;
            itemTcardWGrant.addSumRow = true;
            itemTcardWGrant.readOnly = true;

            // Thirteenth in the array, so this definition holds the MaxGrantFromTCard column; the
            // next one holds MaxGrantFromDanmark.
            ListViewEx.ListViewEx.ColumnItem itemMaxDanmarkGrant = new ListViewEx.ListViewEx.ColumnItem();
            itemMaxDanmarkGrant.caption = "Max. Fra evt. T";
            itemMaxDanmarkGrant.dataType = "System.Double";
            itemMaxDanmarkGrant.width = 100;
            itemMaxDanmarkGrant.addSumRow = true;
            itemMaxDanmarkGrant.readOnly = true;

            ListViewEx.ListViewEx.ColumnItem itemMaxTcardGrant = new ListViewEx.ListViewEx.ColumnItem();
            itemMaxTcardGrant.caption = "Max fra DK.";
            itemMaxTcardGrant.dataType = "System.Double";
            itemMaxTcardGrant.width = 100;
            itemMaxTcardGrant.addSumRow = true;
            itemMaxTcardGrant.readOnly = true;

            ListViewEx.ListViewEx.ColumnItem itemPatientScheme1 = new ListViewEx.ListViewEx.ColumnItem();
            itemPatientScheme1.caption = "Pt. *% DK ÆT1";
            itemPatientScheme1.dataType = "System.Double";
            itemPatientScheme1.width = 100;
            itemPatientScheme1.addSumRow = true;
            itemPatientScheme1.readOnly = true;

            ListViewEx.ListViewEx.ColumnItem itemPatientScheme2 = new ListViewEx.ListViewEx.ColumnItem();
            itemPatientScheme2.caption = "Pt. *% DK ÆT2";
            itemPatientScheme2.dataType = "System.Double";
            itemPatientScheme2.width = 100;
            itemPatientScheme2.addSumRow = true;
            itemPatientScheme2.readOnly = true;

            ctrl.sheet1.PopulateColumns(new ListViewEx.ListViewEx.ColumnItem[] {
            itemProductCode,itemProductCount,itemProductDesc,
            itemProductLocation,itemCalcFromTCard,itemLabExpense,
            itemPatientShareWInsBonus,itemPatientShareWOutInsBonus, itemPatientInsBonus,
            itemDanmarkInsBonus,itemTcardWOGrant,itemTcardWGrant,
            itemMaxDanmarkGrant,itemMaxTcardGrant,itemPatientScheme1,itemPatientScheme2});
            // Called with null before InitControlValues adds the saved rows.
            ctrl.sheet1.PopulateItems(null);
        }
        #endregion
        #region Stabilisation
        /// <summary>
        /// Method that stabilizes values in all cells.
        /// </summary>
        private void Stabilize()
        {
            // Handles rows from the top and stops at the first row without a product code, so rows
            // below a blank code are never recalculated and the sheet sums are not refreshed in
            // that case. Otherwise UpdateColumns runs on a row until its concatenated text equals
            // the text after the previous pass. This repeat is needed because UpdateColumns reads
            // several cells once at its start, then writes cells that other steps depend on.
            ListViewEx.ListViewEx lv = ctrl.sheet1.TheListView;

            for (int i = 0; i < ctrl.sheet1.Items.Count; i++)
            {                
                InvoiceLineHelper helperItem = new InvoiceLineHelper(ref lv, i);

                // In case no more productcodes are entered then exit function altogether.
                if (string.IsNullOrEmpty(helperItem.ProductCode))
                    return;
                
                // The editable flag, the T-card cap and the product are looked up once per row,
                // not once per pass. The product is the version valid at the treatment end date.
                bool productPriceIsEditable = ProductPriceCanBeEdited(helperItem.ProductCode);
                string previousTotal = "";
                bool _continue = false;

                double miscVal = MaximumPossibleGrantFromTCard();
                ProductObject product = InvoiceHelper.FindMostRecentProductVersionSpecific(helperItem.ProductCode, ctrl.dateTimePickerTrmtEnd.Value);
                while (!_continue)
                {
                    // colNumber 0 (ProductCode) is always passed, so every colNumber guard inside
                    // UpdateColumns is met and productDescIsBlank is true.
                    UpdateColumns(ref lv, i, 0, product, miscVal, productPriceIsEditable);
                    string newTotal = ConcatColumnValues(ref lv, i);
                    // Example with elder plan 2 and group 1: pass one fills only the public
                    // insurance share, pass two the patient shares, pass three a first ElderPlan2
                    // value, pass four adds the lab expense to it, and so on. The loop ends on the
                    // first pass that changes nothing.
                    _continue = newTotal.Equals(previousTotal);
                    previousTotal = newTotal;
                }                
            }
            ctrl.sheet1.UpdateSums();
        }
        #endregion
        #region pseudo control events
        /// <summary>
        /// Handles the ValuesChanged event of the InvoiceListView control.
        /// </summary>
        /// <param name="lv">The <see cref="ListViewEx.ListViewEx"/> instance.</param>
        /// <param name="rowNumber">The row number.</param>
        /// <param name="colNumber">The col number.</param>
        private void sheet1_ValuesChanged(ref ListViewEx.ListViewEx lv, int rowNumber, int colNumber)
        {
            // Empties the edited row's other cells when its code is blank or has three characters
            // or fewer. It then recalculates all rows, refreshes the sheet and label sums, and
            // marks the invoice dirty, which turns the print buttons off and the save buttons on.
            InvoiceLineHelper invoiceLine = new InvoiceLineHelper(ref lv, rowNumber);
            string productCode = invoiceLine.ProductCode;
            
            if (string.IsNullOrEmpty(productCode))
            {
                ResetInvoiceLine(invoiceLine);
            }
            else if (productCode.Length <= 3)
            {
                ResetInvoiceLine(invoiceLine);
            }

            Stabilize();
            ctrl.sheet1.UpdateSums();
            UpdateSums();
            IsDirty = true;
            ctrl.buttonPrintBill.Enabled = false;
            ctrl.buttonPrintBillWOGrant.Enabled = false;
            ctrl.buttonPrintPage.Enabled = false;
            ctrl.buttonSaveClose.Enabled = true;
            ctrl.buttonSave.Enabled = true;
        }

        /// <summary>
        /// Sheet1s the space on edit box.
        /// </summary>
        /// <param name="colNumber">The col number.</param>
        /// <param name="cellLocation">The cell location.</param>
        /// <param name="cellHeight">Height of the cell.</param>
        private void sheet1_SpaceOnEditBox(int colNumber, Point cellLocation, int cellHeight)
        {
            /* we only want to add this combo box when the user presses space or double click 
            on the first column which is product number
            */
            if (colNumber == 0)
            {
                // Only column 0 gets a pop-up. It is a drop-down list placed 2 pixels right of the
                // cell and 2 pixels below its bottom edge, offset by the sheet's own position in
                // the main control.
                cb = new PrireRel.Controls.ComboBox();
                this.MainControl.Controls.Add(cb);
                this.cb.Location = new System.Drawing.Point(ctrl.sheet1.Location.X + cellLocation.X + 2, ctrl.sheet1.Location.Y + cellLocation.Y + cellHeight + 2);
                this.cb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
                this.cb.Font = new System.Drawing.Font("Verdana", 8F);
                this.cb.Name = "products";
                this.cb.Size = new System.Drawing.Size(180, 21);
                this.cb.Height = 10;
          

                this.cb.LostFocus += new EventHandler(cb_LostFocus);
                cb.Items.Add("A");
                cb.Items.Add("B");
                // SelectedIndex is set before SelectedIndexChanged is wired, so this first
                // selection does not dispose the new combo.
                cb.SelectedIndex = 0;
                cb.SelectedIndexChanged += new EventHandler(cb_SelectedIndexChanged);
                cb.BringToFront();
            }
        }

        private void cb_LostFocus(object sender, EventArgs e)
        {
            // If combo box lost focus then don't do a thing except dispose it.
           
              if (cb != null)
              {
                  // Disposes the combo held in cb; the field keeps that reference until the next
                  // pop-up replaces it.
                  cb.Dispose();
              }
        }

        private void cb_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Dispose combo box after its selected index has been changed (get something from it) and dispose
            if (cb != null)
            {
                // Any selection change disposes the combo, just as losing focus does.
                cb.Dispose();
            }
        }



        /// <summary>
        /// Invokes on before edit box is shown.
        /// </summary>
        /// <param name="rowNumber">The row number that will be edited.</param>
        private void sheet1_EditBoxShown(int rowNumber)
        {
            // Shows a warning before a row with product 1140 is edited when the last RDU is less
            // than 365 days before treatment end. The warning does not stop the edit.
            CheckError1140(rowNumber);
        }       

        #endregion
        private void ChangeFormValues( )
        {
            // Shared by every form-level change handler. It closes any open cell editor and asks
            // the sheet to update its list, but does not call Stabilize or UpdateSums itself.
            this.ctrl.sheet1.CloseEditBox();
            this.ctrl.sheet1.UpdateList();
        }
        #region helpers

        private string GetNegativeString(string val)
        {
            // Flips the sign of a number kept as text. "12.50" gives "-12.50", "-3.00" gives
            // "3.00", and "0" or "0.00" gives zeroS. Text that is not a number skips the zero test
            // and still gets a sign, so "abc" becomes "-abc". UpdateSums uses this to show grants
            // as negative amounts.
            try
            {
                if (double.Parse(val) == 0)
                {
                    return zeroS;
                }
            }
            catch { }

            // TrimStart removes every leading '-', so "--5" becomes "5".
            if (val.ToString().StartsWith("-"))
                return val.TrimStart(new char[] { '-' });
            else
                return "-" + val.ToString();
        }
        /// <summary>
        /// Set by SetNewBalance when a save moves the invoice to status 300 with elder plan 2 or 3.
        /// SaveAndClose then writes newBalance into the patient's grant balance.
        /// </summary>
        double newBalance = 0;
        bool balanceChanged = false;
        double zero = 0.00;
        /// <summary>
        /// zeroS is zero formatted once in the constructor and used as the two-decimal zero
        /// everywhere.
        /// </summary>
        string zeroS = "";
        #endregion
        /// <summary>
        /// Set by GetJobTitle and both CheckError1140 overloads when product 1140 falls within 365
        /// days of the last RDU. ShowError1140 writes it to the console.
        /// </summary>
        bool error1140 = false;

        #region UpdateSums()
        private void UpdateSums()
        {
            // Turns the sheet's column totals into the labels under the grid. All labels start at
            // zero, so an elder plan other than 1, 2 or 3 leaves them there and the total becomes
            // minus the current balance. Any parse failure, such as an empty balance label under
            // plan 2 or 3, is logged and leaves the labels written so far.
            try
            {

                ctrl.labelPtShareWithInsShare.Text = zeroS;
                ctrl.labelPtShareWithoutInsShare.Text = zeroS;
                ctrl.labelBKGrantWithoutTCard.Text = zeroS;
                ctrl.labelBKGrantWithTCard.Text = zeroS;
                ctrl.labelGrantFromTCard.Text = zeroS;
                ctrl.labelTotal.Text = zeroS;
                ctrl.labelVal1.Text = zeroS;
                ctrl.labelVal2.Text = zeroS;

                switch (this.ctrl.comboBoxElderPlan.Text)
                {
                    case "1":
                        double aidFromTCard = 0;

                        // Plan 1 has no patient share with insurance. The share without insurance
                        // is the lab expense sum, and both BK grant sums are shown negated.
                        ctrl.labelPtShareWithInsShare.Text = zeroS;

                        ctrl.labelPtShareWithoutInsShare.Text = this.ctrl.sheet1.SumVals[5];

                        ctrl.labelBKGrantWithoutTCard.Text = GetNegativeString(ctrl.sheet1.SumVals[10]);
                        ctrl.labelBKGrantWithTCard.Text = GetNegativeString(ctrl.sheet1.SumVals[11]);
                        try
                        {
                            // The T-card grant is capped at SumVals[12] times the insurance
                            // percentage. Example: a sum of 1000 at 40 percent gives a cap of 400.
                            // If the four labels add up to at least 400, the label shows -400.00;
                            // otherwise it shows the whole sum negated, -1000.00.
                            if ((double.Parse(ctrl.labelPtShareWithInsShare.Text) + double.Parse(ctrl.labelPtShareWithoutInsShare.Text) + double.Parse(ctrl.labelBKGrantWithoutTCard.Text) + double.Parse(ctrl.labelBKGrantWithTCard.Text)) >= (double.Parse(ctrl.sheet1.SumVals[12]) * (double.Parse(ctrl.textBoxHealthInsPerc.Text) / 100)))
                            {
                                ctrl.labelGrantFromTCard.Text = GetNegativeString(((double.Parse(ctrl.sheet1.SumVals[12]) * double.Parse(ctrl.textBoxHealthInsPerc.Text)) / 100).ToString("0.00"));
                            }
                            else
                            {
                                ctrl.labelGrantFromTCard.Text = GetNegativeString(ctrl.sheet1.SumVals[12]);
                            }
                        }
                        catch (Exception exp)
                        {
                            log.Error("labelGrantFromTCard calc error", exp);
                        }
                        break;
                    case "2":
                    case "3":
                        // the whole grant may be spent, but the grant may not become negative;
                        // the rest has to be paid by the patient
                        double curBKG = double.Parse(ctrl.labelBalanceVal.Text);
                        // Under plans 2 and 3 the share with insurance is the sum of column 6, and
                        // the share without insurance is the lab sum plus the sum of column 7.
                        ctrl.labelPtShareWithInsShare.Text = ctrl.sheet1.SumVals[6];
                        ctrl.labelPtShareWithoutInsShare.Text = (double.Parse(ctrl.sheet1.SumVals[5]) + double.Parse(ctrl.sheet1.SumVals[7])).ToString("0.00"); //andelen når der ikke er nogen tilskudsforsikring.
                        // The first BK grant is capped at the balance. Example: a balance of 1000
                        // and a column 10 sum of 600 show -600.00, while a sum of 1200 shows
                        // -1000.00.
                        if (double.Parse(ctrl.sheet1.SumVals[10]) > curBKG)
                        {
                            ctrl.labelBKGrantWithoutTCard.Text = GetNegativeString(curBKG.ToString("0.00"));
                        }
                        else
                        {
                            ctrl.labelBKGrantWithoutTCard.Text = GetNegativeString(ctrl.sheet1.SumVals[10]);
                        }
                        // The second BK grant is capped at what is left, the balance plus the
                        // first grant, which is already negative. Continuing the example: 1000 +
                        // (-600) leaves 400, so a column 11 sum of 700 shows -400.00 and a sum of
                        // 300 shows -300.00.
                        if (double.Parse(ctrl.sheet1.SumVals[11]) > curBKG + double.Parse(ctrl.labelBKGrantWithoutTCard.Text))
                        {
                            ctrl.labelBKGrantWithTCard.Text = GetNegativeString((curBKG + double.Parse(ctrl.labelBKGrantWithoutTCard.Text)).ToString("0.00"));
                        }
                        else
                        {
                            ctrl.labelBKGrantWithTCard.Text = GetNegativeString(ctrl.sheet1.SumVals[11]);
                        }
                        #region grant from tandplejekort
                        // The T-card grant is computed only when the four labels add up to more
                        // than zero. It is the column 12 sum plus the negative second BK grant,
                        // times the insurance percentage, then negated: 800 + (-400) at 40 percent
                        // gives -160.00.
                        if (double.Parse(ctrl.labelPtShareWithInsShare.Text) + double.Parse(ctrl.labelPtShareWithoutInsShare.Text) + double.Parse(ctrl.labelBKGrantWithoutTCard.Text) + double.Parse(ctrl.labelBKGrantWithTCard.Text) > 0)
                        {
                            try
                            {
                                ctrl.labelGrantFromTCard.Text = GetNegativeString(((double.Parse(ctrl.sheet1.SumVals[12]) + double.Parse(ctrl.labelBKGrantWithTCard.Text)) * double.Parse(ctrl.textBoxHealthInsPerc.Text) / 100).ToString("0.00"));
                            }
                            catch (Exception exp)
                            {
                                log.Error("labelGrantFromTCard calc error", exp);
                            }
                        }
                        else
                        {
                            ctrl.labelGrantFromTCard.Text = zeroS;
                        }
                        #endregion
                        break;
                    default:
                        //disallow calculating before elderale plan is chosen
                        break;
                }
                // The total is the five share and grant labels minus the current balance. Val1 is
                // the DK column sum, and Val2 is the total minus Val1.
                double totalA = CalculateTotal();
                ctrl.labelTotal.Text = totalA.ToString("0.00");
                double total1 = CalculateVal1();
                ctrl.labelVal1.Text = total1.ToString("0.00");
                ctrl.labelVal2.Text = (totalA - total1).ToString("0.00");
                // The caption follows the sign of the total: positive, negative and zero each get
                // their own text.
                if (double.Parse(ctrl.labelTotal.Text) > 0)
                {
                    ctrl.labelTotalCap.Text = "I alt pt. betaling (betalingskort fremsendes)";

                }
                else if (double.Parse(ctrl.labelTotal.Text) < 0)
                {
                    ctrl.labelTotalCap.Text = "Beløb til udbetaling via NEMkonto";
                }
                else
                {
                    ctrl.labelTotalCap.Text = "I alt";
                }
            }
            catch (Exception exp)
            {
                log.Error("sum calc error", exp);
            }
        }


        private double CalculateVal1()
        {
            
            double total = 0.0;
            // Reads the DK column sum at position 9; text that does not parse counts as 0.
            double.TryParse(this.ctrl.sheet1.SumVals[9], out total);
            
            return total;
        }

        private double CalculateTotal()
        {
            
            // Example: 300 + 200 + (-100) + (-50) + (-40) - 60 gives 250. Any label that does not
            // parse counts as 0, and so does an empty current balance.
            double ptShareWithInsShare = 0.0;

            double.TryParse(ctrl.labelPtShareWithInsShare.Text, out ptShareWithInsShare);
            double ptShareWithoutInsShare = 0.0;
            double.TryParse(ctrl.labelPtShareWithoutInsShare.Text, out ptShareWithoutInsShare);
            double BKGrantWithoutTCard = 0.0;
            double.TryParse(ctrl.labelBKGrantWithoutTCard.Text, out BKGrantWithoutTCard);
            double BKGrantWithTCard = 0.0;
            double.TryParse(ctrl.labelBKGrantWithTCard.Text, out BKGrantWithTCard);
            double GrantFromTCard = 0.0;
            double.TryParse(ctrl.labelGrantFromTCard.Text, out GrantFromTCard);
            double CurrentBalance = 0.0;
            double.TryParse(ctrl.textBoxCurrentbalance.Text, out CurrentBalance);

            return ptShareWithInsShare + ptShareWithoutInsShare + BKGrantWithoutTCard + BKGrantWithTCard + GrantFromTCard -  CurrentBalance;
        }
        #endregion

        #region invoicelistview helper methods
        /// <summary>
        /// Gets the title of the job. Product 1140 gets no title when the last RDU is less than a year before the treatment end.
        /// </summary>
        /// <param name="job">The product.</param>
        /// <param name="lastRDU">The last RDU date.</param>
        /// <param name="treatmentEnd">The treatment end date.</param>
        /// <returns>The job title, or an empty string.</returns>
        private string GetJobTitle(ProductObject job, DateTime lastRDU, DateTime treatmentEnd)
        {
            //returns the job title
            string retVal = string.Empty;
            // Compares ProductId, not the typed code. With the RDU picker unchecked, product 1140
            // gets an empty title and error1140 is left as it was. TimeSpan.Days counts whole days
            // only: 400 days gives the description, while 200 days gives an empty title and sets
            // error1140.
            if (job.ProductId == 1140)
            {
                if (ctrl.dateTimePickerLastRDUDate.Checked)
                {
                    if (treatmentEnd.Subtract(lastRDU).Days < 365)
                    {
                        //disallow!
                        error1140 = true;
                    }
                    else
                    {
                        error1140 = false;
                        retVal = job.Description;
                    }
                }
            }
            else
            {
                retVal = job.Description;
            }
            
            return retVal;
        }
        private void ShowError1140()
        {
            // Shows the warning and writes the flag to the console; it does not change error1140.
            MessageBox.Show("Mindre end 1 år siden sidste RDU. Brug evt. yd. 1170.");
            Console.WriteLine(error1140.ToString());
        }
        /// <summary>
        /// Makes all the subItems in the listview item be merged into a string.
        /// </summary>
        /// <param name="lv">The listview.</param>
        /// <param name="rowNumber">The row number.</param>
        /// <returns>Merge of all values in the row.</returns>
        private string ConcatColumnValues(ref ListViewEx.ListViewEx lv, int rowNumber)
        {
            // The result is only compared with the result of the previous pass in Stabilize, so it
            // serves as a snapshot of the row; empty cells add nothing.
            string str = "";
            for (int i = 0; i < lv.Items[rowNumber].SubItems.Count; i++)
            {
                str += lv.Items[rowNumber].SubItems[i].Text;
            }
            return str;
        }
        #endregion
        #region update other columns in the listview

        private double MaximumPossibleGrantFromTCard()
        {
            // Returns the PatientShare of product code 5005 in the version valid at the treatment
            // end date. UpdateColumns uses it as miscVal, the cap on the T-card grant. When no
            // such product is found, the field keeps its earlier value, which starts at 0.
            if (!_maximumPossibleGrantFromTCardInitialized)
            {
                var product = InvoiceHelper.GetProductByCodeWithHighestVersion("5005", ctrl.dateTimePickerTrmtEnd.Value);
                if (product != null)
                    _maximumPossibleGrantFromTCard = product.PatientShare;
            }
            return _maximumPossibleGrantFromTCard;
        }

        double _maximumPossibleGrantFromTCard = 0;
        bool _maximumPossibleGrantFromTCardInitialized = false;

        private bool ProductPriceCanBeEdited(string productId)
        {
            // Find task productId is an editable product.
            KeywordItem productIdWhereProductPriceIsEditable = null;

            // True only when the keyword PRIDANIAEditPriceForProductId has an item whose Text
            // equals the code exactly. An empty code, a missing keyword or a keyword without items
            // gives false. When true, UpdateColumns keeps a patient share the user typed instead
            // of recomputing it.
            if (!string.IsNullOrEmpty(productId))
            {
                Keyword productIdsWherePriceCanBeEdited = DataManagerFactory.KeywordDataManager.GetKeyword("PRIDANIAEditPriceForProductId");
                if (productIdsWherePriceCanBeEdited != null && productIdsWherePriceCanBeEdited.Items != null)
                    productIdWhereProductPriceIsEditable = productIdsWherePriceCanBeEdited.Items.Find(t => t.Text.Equals(productId));
            }

            return productIdWhereProductPriceIsEditable != null;
        }

        private void ResetInvoiceLine(InvoiceLineHelper line)
        {
            // Empties every cell except the product code. A caller that must keep the count
            // restores it itself, as UpdateColumns does.
            line.Count = "";
            line.ProductDesc = "";
            line.Place = "";
            line.CalculateGrantTCard = "";
            line.LabExpenses = "";
            line.PatientShareWithPubHealthInsuranceGrant = "";
            line.PatientShareWithoutPubHealthInsuranceGrant = "";
            line.PublicHealthInsuranceShare = "";
            line.GrantFromDanmark = "";
            line.BKGrantWithoutTCard = "";
            line.BKGrantWithTCard = "";
            line.MaxGrantFromTCard = "";
            line.MaxGrantFromDanmark = "";
            line.PatientShare_PercentageCoverage_ElderPlan1 = "";
            line.PatientShare_PercentageCoverage_ElderPlan2 = "";
        }

        /// <summary>
        /// Recalculates the dependent columns of a row in the listview.
        /// </summary>
        /// <param name="lv">The listview.</param>
        /// <param name="rowNumber">The row number.</param>
        /// <param name="colNumber">The column that was changed.</param>
        private void UpdateColumns(ref ListViewEx.ListViewEx lv, int rowNumber, int colNumber, ProductObject currJob, double miscVal, bool productPriceIsEditable)
        {
            // Works in one pass over one row. Derived shares, grant caps and grants are written in
            // a fixed order, but each step sees only the cell values present when it runs, and the
            // doubles below are read once at the start. That is why Stabilize calls this until the
            // row stops changing.
            InvoiceLineHelper helperItem = new InvoiceLineHelper(ref lv, rowNumber);

            // True when the edit was in the code or count column. From Stabilize it is always
            // true, which makes the patient share step below recompute those shares.
            bool productDescIsBlank = (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count);

            try
            {
                string productCode = helperItem.ProductCode;
                // A code that is empty or has three characters or fewer clears the row.
                if (productCode != "" && productCode.Length > 3)
                {
                    string inputNum = helperItem.Count;
                    // Without a count the row is cleared, but the code and count are put back, so
                    // the typed code survives.
                    if (inputNum != "")
                    {
                        double count = helperItem.GetFieldAsDouble(InvoiceField.Count);

                        // Get values of product
                        double labExpense = helperItem.GetFieldAsDouble(InvoiceField.LabExpenses);
                        // A snapshot of the row at the start of the pass. Later writes in this
                        // pass do not update these values, except where labExpense and
                        // grantFromDanmark are assigned again.
                        double patientShareWithPubHealthInsuranceGrant = helperItem.GetFieldAsDouble(InvoiceField.PatientShareWithPubHealthInsuranceGrant);
                        double patientShareWithoutPubHealthInsuranceGrant = helperItem.GetFieldAsDouble(InvoiceField.PatientShareWithoutPubHealthInsuranceGrant);
                        double publicHealthInsuranceShare = helperItem.GetFieldAsDouble(InvoiceField.PublicHealthInsuranceShare);
                        double grantFromDanmark = helperItem.GetFieldAsDouble(InvoiceField.GrantFromDanmark);
                        double maxGrantFromTCard = helperItem.GetFieldAsDouble(InvoiceField.MaxGrantFromTCard);
                        double maxGrantFromDanmark = helperItem.GetFieldAsDouble(InvoiceField.MaxGrantFromDanmark);
                        double patientShare_PercentageCoverage_ElderPlan1 = helperItem.GetFieldAsDouble(InvoiceField.PatientShare_PercentageCoverage_ElderPlan1);
                        double patientShare_PercentageCoverage_ElderPlan2 = helperItem.GetFieldAsDouble(InvoiceField.PatientShare_PercentageCoverage_ElderPlan2);

                        ProductObject product = currJob;
                        
                        // When no product version is valid at the treatment end date, the row is
                        // cleared except for the code.
                        if (product!=null)
                        {
                            int prodCode;
                            if (int.TryParse(productCode, out prodCode))
                            {
                                // Products 7000 to 7999 keep a description the user typed and get
                                // the product's description only when the cell is empty. All other
                                // products always get the product description, which GetJobTitle
                                // may leave blank for product 1140.
                                if (!AllowCalc(prodCode))
                                {
                                    if (helperItem.ProductDesc == "")
                                    {
                                        string jobTitle = this.GetJobTitle(product, ctrl.dateTimePickerLastRDUDate.Value, ctrl.dateTimePickerTrmtEnd.Value);
                                        helperItem.ProductDesc = jobTitle;
                                    }
                                }
                                else
                                {
                                    string jobTitle = this.GetJobTitle(product, ctrl.dateTimePickerLastRDUDate.Value, ctrl.dateTimePickerTrmtEnd.Value);
                                    helperItem.ProductDesc = jobTitle;
                                }
                            }

                            // The lab expense times the excess grant percentage of the chosen
                            // group; group text 5 uses the Grp3 fields. Example: a lab expense of
                            // 2000 at 50 percent gives 1000.00. A missing percentage gives zero;
                            // an unlisted group or no lab expense gives an empty cell.
                            if (helperItem.LabExpenses != "")
                            {
                                double labExpenses = double.Parse(helperItem.LabExpenses);
                                switch (ctrl.comboBoxGrpNum.Text)
                                {
                                    case "1":
                                        if (product.Grp1ExcessGrantPerc != null)
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = ((labExpenses * product.Grp1ExcessGrantPerc) / 100).Value.ToString("0.00");
                                        else
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = zeroS;
                                        break;
                                    case "2":
                                        if (product.Grp2ExcessGrantPerc != null)
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = ((labExpenses * product.Grp2ExcessGrantPerc) / 100).Value.ToString("0.00");
                                        else
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = zeroS;
                                        break;
                                    case "5":
                                        if (product.Grp3ExcessGrantPerc != null)
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = ((labExpenses * product.Grp3ExcessGrantPerc) / 100).Value.ToString("0.00");
                                        else
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan1 = zeroS;
                                        break;
                                    default:
                                        helperItem.PatientShare_PercentageCoverage_ElderPlan1 = "";
                                        break;
                                }
                            }
                            else
                            {
                                helperItem.PatientShare_PercentageCoverage_ElderPlan1 = "";
                            }
                            //danmarkgrant start
                            if (helperItem.PatientShareWithPubHealthInsuranceGrant != "")
                            {
                                // Needs both patient share cells filled. While the ElderPlan2 cell
                                // is still empty, it gets the two shares times the group
                                // percentage; once filled, the lab expense is added. Example:
                                // shares of 300 and 200, a lab expense of 500 and 40 percent give
                                // 200.00 first, then 400.00 on the next pass.
                                if (helperItem.PatientShareWithoutPubHealthInsuranceGrant != "")
                                {
                                    switch (ctrl.comboBoxGrpNum.Text)
                                    {
                                        case "":
                                        case "0":
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan2 = zeroS;
                                            break;
                                        case "1":
                                            if (product.Grp1ExcessGrantPerc != null)
                                            {
                                                if (helperItem.PatientShare_PercentageCoverage_ElderPlan2 != "")
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((labExpense + patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp1ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                                else
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp1ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                            }
                                            else
                                            {
                                                helperItem.PatientShare_PercentageCoverage_ElderPlan2 = zeroS;
                                            }
                                            break;
                                        case "2":
                                            if (product.Grp2ExcessGrantPerc != null)
                                            {
                                                if (helperItem.PatientShare_PercentageCoverage_ElderPlan2 != "")
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((labExpense + patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp2ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                                else
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp2ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                            }
                                            else
                                            {
                                                helperItem.PatientShare_PercentageCoverage_ElderPlan2 = zeroS;
                                            }
                                            break;
                                        case "5":
                                            if (product.Grp3ExcessGrantPerc != null)
                                            {
                                                if (helperItem.PatientShare_PercentageCoverage_ElderPlan2 != "")
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((labExpense + patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp3ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                                else
                                                {
                                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = ((patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant) * product.Grp3ExcessGrantPerc / 100).Value.ToString("0.00");
                                                }
                                            }
                                            else
                                            {
                                                helperItem.PatientShare_PercentageCoverage_ElderPlan2 = zeroS;
                                            }
                                            break;
                                        default:
                                            helperItem.PatientShare_PercentageCoverage_ElderPlan2 = zeroS;
                                            break;
                                    }
                                }
                                else
                                {
                                    helperItem.PatientShare_PercentageCoverage_ElderPlan2 = "";
                                }
                            }
                            else
                            {
                                helperItem.PatientShare_PercentageCoverage_ElderPlan2 = "";
                            }

                            if (productCode != "")
                            {
                                // The Danmark cap is the group's grant times the count, or the
                                // grant once for a one-time grant product. Example: a count of 3
                                // and a group grant of 150 give 450.00, or 150.00 when one-time.
                                // Group empty or 0 gives zero; any other unlisted group gives an
                                // empty cell.
                                switch (ctrl.comboBoxGrpNum.Text)
                                {
                                    case "":
                                    case "0":
                                        helperItem.MaxGrantFromDanmark = zeroS;
                                        break;
                                    case "1":
                                        if (product.IsOneTimeGrant)
                                        {
                                            helperItem.MaxGrantFromDanmark = (product.Grp1Grant).ToString("0.00");
                                            break;
                                        }
                                        helperItem.MaxGrantFromDanmark = (count * product.Grp1Grant).ToString("0.00");
                                        break;
                                    case "2":
                                        if (product.IsOneTimeGrant)
                                        {
                                            helperItem.MaxGrantFromDanmark = (product.Grp2Grant).ToString("0.00");
                                            break;
                                        }
                                        helperItem.MaxGrantFromDanmark = (count * product.Grp2Grant).ToString("0.00");
                                        break;
                                    case "5":
                                        if (product.IsOneTimeGrant)
                                        {
                                            helperItem.MaxGrantFromDanmark = (product.Grp3Grant).ToString("0.00");
                                            break;
                                        }
                                        helperItem.MaxGrantFromDanmark = (count * product.Grp3Grant).ToString("0.00");
                                        break;
                                    default:
                                        helperItem.MaxGrantFromDanmark = "";
                                        break;
                                }
                                switch (ctrl.comboBoxElderPlan.Text)
                                {
                                    case "":
                                        // With no plan the Danmark grant is cleared before the BK
                                        // grants are computed, so every BK branch below finds it
                                        // empty and the BK grants end up empty or zero.
                                        helperItem.GrantFromDanmark = "";
                                        if (helperItem.MaxGrantFromTCard != "")
                                        {
                                            if (maxGrantFromTCard == 0)
                                            {
                                                if (helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                                {
                                                    helperItem.BKGrantWithoutTCard = "";
                                                }
                                                else if (helperItem.GrantFromDanmark == "")
                                                {
                                                    helperItem.BKGrantWithoutTCard = "";
                                                }
                                                else if (helperItem.PatientShareWithoutPubHealthInsuranceGrant == "")
                                                {
                                                    helperItem.BKGrantWithoutTCard = (patientShareWithPubHealthInsuranceGrant - maxGrantFromDanmark).ToString("0.00");
                                                }
                                                else
                                                {
                                                    helperItem.BKGrantWithoutTCard = (patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant - maxGrantFromDanmark).ToString("0.00");
                                                }
                                            }
                                            else
                                            {
                                                helperItem.BKGrantWithoutTCard = zeroS;
                                            }
                                            if (maxGrantFromTCard > 0)
                                            {
                                                if (helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                                {
                                                    helperItem.BKGrantWithTCard = "";
                                                }
                                                else
                                                {
                                                    if(helperItem.GrantFromDanmark=="")
                                                        helperItem.BKGrantWithTCard = "";
                                                    else
                                                        helperItem.BKGrantWithTCard = (patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant + labExpense - (grantFromDanmark)).ToString("0.00");
                                                }
                                            }
                                            else
                                            {
                                                helperItem.BKGrantWithTCard = zeroS;
                                            }
                                        }
                                        else
                                        {
                                            helperItem.BKGrantWithoutTCard = zeroS;
                                        }
                                        break;
                                    case "1":
                                        // Plan 1 clears both BK grants. The Danmark grant is the
                                        // smaller of the ElderPlan1 share and the Danmark cap, and
                                        // a zero share means the cap. Example: a share of 1000 and
                                        // a cap of 450 give 450.00, while a share of 300 gives
                                        // 300.00. A missing or zero lab expense gives a zero
                                        // grant.
                                        helperItem.BKGrantWithoutTCard = "";
                                        helperItem.BKGrantWithTCard = "";
                                        if (helperItem.LabExpenses != "")
                                        {
                                            // labExpense is parsed again from the current cell,
                                            // replacing the snapshot for the rest of this pass.
                                            labExpense = double.Parse(helperItem.LabExpenses);
                                            if (labExpense != 0.0)
                                            {
                                                if (helperItem.PatientShare_PercentageCoverage_ElderPlan1 != "" && helperItem.MaxGrantFromDanmark != "")
                                                {
                                                    if (patientShare_PercentageCoverage_ElderPlan1 == 0.0)
                                                    {
                                                        if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                        {
                                                            helperItem.GrantFromDanmark = helperItem.MaxGrantFromDanmark;
                                                        }
                                                    }
                                                    else if (patientShare_PercentageCoverage_ElderPlan1 < maxGrantFromDanmark)
                                                    {
                                                        if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                        {
                                                            helperItem.GrantFromDanmark = helperItem.PatientShare_PercentageCoverage_ElderPlan1;
                                                        }
                                                    }
                                                    else
                                                    {
                                                        if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                        {
                                                            helperItem.GrantFromDanmark = helperItem.MaxGrantFromDanmark;
                                                        }
                                                    }
                                                }
                                            }
                                            else
                                            {
                                                if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                {
                                                    lv.Items[rowNumber].SubItems[(int)InvoiceField.GrantFromDanmark].Text = zeroS;
                                                }
                                            }
                                        }
                                        else
                                        {
                                            if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                            {
                                                lv.Items[rowNumber].SubItems[(int)InvoiceField.GrantFromDanmark].Text = zeroS;
                                            }
                                        }
                                        break;
                                    case "2":
                                    case "3":
                                        // BK grants are filled only when the MaxGrantFromTCard
                                        // cell already has a value. With a zero cap, the first BK
                                        // grant is both patient shares minus the Danmark cap;
                                        // otherwise it is zero. Both BK grants stay empty while
                                        // the share with insurance or the Danmark grant is empty.
                                        if (helperItem.MaxGrantFromTCard != "")
                                        {
                                            if (double.Parse(helperItem.MaxGrantFromTCard) == 0)
                                            {
                                                if (helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                                {
                                                    helperItem.BKGrantWithoutTCard = "";
                                                }
                                                else
                                                {

                                                    if (helperItem.GrantFromDanmark == "")
                                                    {
                                                        helperItem.BKGrantWithoutTCard = "";
                                                    }
                                                    else
                                                    {
                                                        helperItem.BKGrantWithoutTCard = (patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant - maxGrantFromDanmark).ToString("0.00");
                                                    }

                                                }
                                            }
                                            else
                                            {
                                                helperItem.BKGrantWithoutTCard = zeroS;
                                            }
                                            // With a positive T-card cap, the second BK grant is
                                            // both shares plus the lab expense minus the Danmark
                                            // grant; otherwise it is zero. Example: shares of 500
                                            // and 0, a lab expense of 800 and a grant of 450 give
                                            // 850.00.
                                            if (maxGrantFromTCard > 0)
                                            {
                                                if (helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                                    helperItem.BKGrantWithTCard = "";
                                                else
                                                {
                                                    if(helperItem.GrantFromDanmark=="")
                                                        helperItem.BKGrantWithTCard = "";
                                                    else
                                                        helperItem.BKGrantWithTCard = (patientShareWithPubHealthInsuranceGrant + patientShareWithoutPubHealthInsuranceGrant + labExpense - (grantFromDanmark)).ToString("0.00");
                                                }
                                            }
                                            else
                                                helperItem.BKGrantWithTCard = zeroS;
                                            
                                        }
                                        #region productAidSwitchcase
                                        // Patient shares are recomputed only once the public
                                        // insurance share cell is filled. A positive public share
                                        // puts count times the product's PatientShare into the
                                        // share with insurance; for price-editable products this
                                        // happens only while the cell is empty, so a typed price
                                        // survives. Example: a count of 2 and a PatientShare of
                                        // 250 give 500.00 and 0.00, or 0.00 and 500.00 when the
                                        // public share is 0.
                                        if (helperItem.PublicHealthInsuranceShare != "")
                                        {
                                            if (productDescIsBlank || productPriceIsEditable == false)
                                            {
                                                if (publicHealthInsuranceShare > 0)
                                                {
                                                    if (productCode != "")
                                                    {
                                                        if (productPriceIsEditable == false)
                                                        {
                                                            helperItem.PatientShareWithPubHealthInsuranceGrant = (count * currJob.PatientShare).ToString("0.00");
                                                        } 
                                                        else if( productPriceIsEditable == true && helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                                        {
                                                            helperItem.PatientShareWithPubHealthInsuranceGrant = (count * currJob.PatientShare).ToString("0.00");
                                                        }
                                                    }
                                                    else
                                                    {
                                                        helperItem.PatientShareWithPubHealthInsuranceGrant = "";
                                                    }
                                                }
                                                else
                                                {
                                                    helperItem.PatientShareWithPubHealthInsuranceGrant = zeroS;
                                                }
                                            }
                                            else if (colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant )
                                            {
                                                // Reached only for price-editable products edited in
                                                // another column; the typed share is rewritten with
                                                // two decimals.
                                                helperItem.PatientShareWithPubHealthInsuranceGrant = patientShareWithPubHealthInsuranceGrant.ToString("0.00");
                                            }

                                            if (publicHealthInsuranceShare == 0)
                                            {
                                                if (productCode != "")
                                                {
                                                    // Products 7000 to 7999 keep whatever share without
                                                    // insurance the cell already holds.
                                                    if (AllowCalc(prodCode))
                                                    {
                                                        helperItem.PatientShareWithoutPubHealthInsuranceGrant = (count * currJob.PatientShare).ToString("0.00");
                                                    }
                                                    
                                                }
                                                else
                                                {
                                                    helperItem.PatientShareWithoutPubHealthInsuranceGrant = "";
                                                }
                                            }
                                            else
                                            {
                                                helperItem.PatientShareWithoutPubHealthInsuranceGrant = zeroS;
                                            }                                    
                                        }

                                        // Under plans 2 and 3 the Danmark grant follows the same
                                        // smaller-of rule as plan 1, using the ElderPlan2 share.
                                        // When that share or the cap is empty, the grant is
                                        // cleared.
                                        if (helperItem.PatientShare_PercentageCoverage_ElderPlan2 != "" && helperItem.MaxGrantFromDanmark != "")
                                        {
                                            if (patientShare_PercentageCoverage_ElderPlan2 == 0.0)
                                            {
                                                if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                {
                                                    helperItem.GrantFromDanmark = helperItem.MaxGrantFromDanmark;
                                                }
                                            }
                                            else if (patientShare_PercentageCoverage_ElderPlan2 < maxGrantFromDanmark)
                                            {
                                                if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                {
                                                    helperItem.GrantFromDanmark = helperItem.PatientShare_PercentageCoverage_ElderPlan2;
                                                }
                                            }
                                            else
                                            {
                                                if (colNumber == (int)InvoiceField.ProductCode || colNumber == (int)InvoiceField.Count || colNumber == (int)InvoiceField.CalculateGrantTCard || colNumber == (int)InvoiceField.LabExpenses || colNumber == (int)InvoiceField.PatientShareWithPubHealthInsuranceGrant || colNumber == (int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant)
                                                {
                                                    helperItem.GrantFromDanmark = helperItem.MaxGrantFromDanmark;
                                                }
                                            }
                                        }
                                        else
                                        {
                                            helperItem.GrantFromDanmark = "";
                                        }

                                        #endregion
                                        break;
                                    default:
                                        // Any other plan text only zeroes the first BK grant.
                                        helperItem.BKGrantWithoutTCard = zeroS;
                                        break;
                                }

                                // Product 1140 gets no public share when the RDU is checked and
                                // less than 365 days before treatment end. Otherwise the share is
                                // the product's insurance grant: once for a one-time grant, or
                                // times the count. This step runs after the patient share step,
                                // which therefore sees the new value only on the next pass.
                                if (productCode == "1140")
                                {
                                    if (ctrl.dateTimePickerTrmtEnd.Value.Subtract(ctrl.dateTimePickerLastRDUDate.Value).Days < 365 && ctrl.dateTimePickerLastRDUDate.Checked)
                                    {
                                        helperItem.PublicHealthInsuranceShare = zeroS;
                                    }
                                    else if (currJob.IsOneTimeGrant)
                                    {
                                        helperItem.PublicHealthInsuranceShare = currJob.InsuaranceGrant.ToString("0.00");
                                    }
                                    else if (productCode != "")
                                    {
                                        helperItem.PublicHealthInsuranceShare = (count * currJob.InsuaranceGrant).ToString("0.00");
                                    }
                                    else
                                    {
                                        helperItem.PublicHealthInsuranceShare = "";
                                    }
                                }
                                else if (currJob.IsOneTimeGrant)
                                {
                                    helperItem.PublicHealthInsuranceShare = string.Format("{0:0.00}", currJob.InsuaranceGrant);
                                }
                                else if (productCode != "")
                                {
                                    helperItem.PublicHealthInsuranceShare = string.Format("{0:0.00}", count * currJob.InsuaranceGrant);
                                }
                                else
                                {
                                    helperItem.PublicHealthInsuranceShare = "";
                                }
                            }
                            else
                            {
                                helperItem.PatientShareWithPubHealthInsuranceGrant = "";
                                helperItem.PatientShareWithoutPubHealthInsuranceGrant = "";
                                helperItem.PublicHealthInsuranceShare = "";
                                helperItem.GrantFromDanmark = "";
                                helperItem.BKGrantWithoutTCard = "";
                                helperItem.BKGrantWithTCard = "";
                                helperItem.MaxGrantFromTCard="";
                                helperItem.MaxGrantFromDanmark = "";
                            }
                            // The T-card cap is kept only while a Danmark grant exists. It is then
                            // computed net of that grant, which is parsed again from the cell
                            // here.
                            if (lv.Items[rowNumber].SubItems[(int)InvoiceField.GrantFromDanmark].Text == "")
                            {
                                helperItem.MaxGrantFromTCard = "";
                            }
                            else
                            {
                                double _labExpense = 0;
                                double _patientShareWithInsShare = 0; //aka patientShareWithPubHealthInsuranceGrant
                                double _patientShareWoInsShare =0; //aka patientShareWithoutPubHealthInsuranceGrant
                               

                                if(helperItem.LabExpenses != "")
                                    _labExpense = double.Parse(helperItem.LabExpenses);
                                if (helperItem.PatientShareWithPubHealthInsuranceGrant != "")
                                    _patientShareWithInsShare = double.Parse(helperItem.PatientShareWithPubHealthInsuranceGrant);
                                if(helperItem.PatientShareWithoutPubHealthInsuranceGrant!="")
                                    _patientShareWoInsShare = double.Parse(helperItem.PatientShareWithoutPubHealthInsuranceGrant);
                                if(helperItem.GrantFromDanmark != "")
                                    grantFromDanmark = double.Parse(helperItem.GrantFromDanmark);

                                // The grant from Danmark is subtracted from the amount the card can cover.
                                switch (this.ctrl.comboBoxElderPlan.Text)
                                {
                                    case "1":
                                        // Plan 1 bases the cap on the lab expense. With x, it is
                                        // the smaller of the lab expense and miscVal, minus the
                                        // Danmark grant: miscVal 1000, lab 1500 and grant 450 give
                                        // 550.00, and lab 800 gives 350.00. Without x, it is zero
                                        // for products not covered by the card, and otherwise the
                                        // lab expense minus the grant.
                                        if (helperItem.LabExpenses == "")
                                        {
                                            helperItem.MaxGrantFromTCard = "";
                                        }
                                        else if (helperItem.CalculateGrantTCard.ToLower() == "x")
                                        {
                                            if (double.Parse(lv.Items[rowNumber].SubItems[(int)InvoiceField.LabExpenses].Text) >= miscVal)
                                                helperItem.MaxGrantFromTCard = (miscVal - grantFromDanmark).ToString("0.00");
                                            else
                                                helperItem.MaxGrantFromTCard = (_labExpense - grantFromDanmark).ToString("0.00");
                                        }
                                        else if (currJob.IsCoveredWithCard == false)
                                        {
                                            helperItem.MaxGrantFromTCard = zeroS;
                                        }
                                        else
                                        {
                                            helperItem.MaxGrantFromTCard = (_labExpense - grantFromDanmark ).ToString("0.00");
                                        }
                                        break;
                                    case "2":
                                    case "3":
                                        // Plans 2 and 3 base the cap on both patient shares, which
                                        // must be filled. With x, the shares are capped at miscVal
                                        // before the grant is subtracted; without x, covered
                                        // products add the lab expense when one is entered.
                                        // Example: shares 500 and 300, lab 200, grant 450 give
                                        // 550.00 without x, and 150.00 with x and a miscVal of
                                        // 600.
                                        if (helperItem.PatientShareWithPubHealthInsuranceGrant == "")
                                        {
                                            helperItem.MaxGrantFromTCard = "";
                                        }
                                        else if (lv.Items[rowNumber].SubItems[(int)InvoiceField.PatientShareWithoutPubHealthInsuranceGrant].Text == "")
                                        {
                                            helperItem.MaxGrantFromTCard = "";
                                        }
                                        else {
                                            if (helperItem.CalculateGrantTCard.ToLower() == "x")
                                            {
                                                if (_patientShareWithInsShare + _patientShareWoInsShare >= miscVal)
                                                    helperItem.MaxGrantFromTCard = (miscVal - grantFromDanmark).ToString("0.00");
                                                else
                                                    helperItem.MaxGrantFromTCard = (_patientShareWithInsShare + _patientShareWoInsShare - grantFromDanmark).ToString("0.00");
                                            }
                                            else if (currJob.IsCoveredWithCard == false) // Check whether its covered by Tandplejekort.
                                            {
                                                helperItem.MaxGrantFromTCard = zeroS;

                                            }
                                            else if (helperItem.LabExpenses == "")
                                            {
                                                helperItem.MaxGrantFromTCard = (_patientShareWithInsShare + _patientShareWoInsShare - grantFromDanmark  ).ToString("0.00");
                                            } 
                                            else
                                            {
                                                helperItem.MaxGrantFromTCard = (_labExpense + _patientShareWithInsShare + _patientShareWoInsShare - grantFromDanmark ).ToString("0.00"); 
                                            }
                                        }
                                        
                                        break;
                                    default:
                                        break;
                                }
                            }
                        }
                        else
                        {
                            ResetInvoiceLine(helperItem);
                        }
                    }
                    else
                    {
                        ResetInvoiceLine(helperItem);
                        helperItem.ProductCode = productCode;
                        helperItem.Count = inputNum;
                    }
                }
                else
                {
                    ResetInvoiceLine(helperItem);
                }
            }

            #region exception handling
            catch (Exception exp)
            {
                // Any exception ends this pass for the row and leaves the cells written so far;
                // Stabilize still compares the row text and stops once a pass changes nothing.
                Console.WriteLine(exp.Message);
            }
            #endregion
        }

        #endregion
        #region Combobox events
        private void comboBoxElderPlan_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Resets the balance caption and copies the current balance text with two decimals
            // before closing the cell editor.
            ctrl.labelBalCap.Text = "Pt. udlagt før regning";
            ctrl.labelBalVal.Text = double.Parse(ctrl.textBoxCurrentbalance.Text).ToString("0.00");                    
            ChangeFormValues();
        }
        private void checkBoxCountLastYearBalance_CheckedChanged(object sender, EventArgs e)
        {
            // If the invoice is from 100 or 200 then we only can look at the patient record as the calculation source.
            if (invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200)
            {
                // Example: a current balance of 500 and last year's 300 show 800 when the box is
                // checked and 500 when it is not. ToString uses no fixed format here.
                if (ctrl.checkBoxCountLastYearBalance.Checked)
                {
                    ctrl.labelBalanceVal.Text = (patientInfo.CurrentGrantBalance + patientInfo.LastYearGrantBalance).ToString();
                }
                else
                {
                    ctrl.labelBalanceVal.Text = patientInfo.CurrentGrantBalance.ToString();
                }
            }
            else
            {
                // Other statuses show the balance stored with the invoice, so ticking the box
                // changes nothing there.
                ctrl.labelBalanceVal.Text = invoice.BalanceBeforeBill.ToString();
            }
            // in this case we want to show patient balance before the invoice. 
            if (ctrl.labelBalVal.Text != "")
            {
                ctrl.labelBalVal.Text = double.Parse(ctrl.textBoxCurrentbalance.Text).ToString("0.00");
            }
            ChangeFormValues();  
            
        }
        #endregion
        private void AddNoteToJournal(PatientObject patient, string note)
        {
            // Opens the patient's continuation for editing, adds a diagnose item with fixed codes
            // at location 313, puts the note on its status, then commits. Edit comes first and
            // Commit last.
            ContinuationBusinessManager cm = BusinessManagers.continuationBusinessManager(patient);
            cm.Edit();
            PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem ti = cm.createDiagnoseItem("TMTAR02", new LocationReference(313));
            ti.Status.SKScode = "TMTABA01";
            ti.Status.Note = note;
            cm.Commit();
        }
        private void SetNewBalance()
        {
            // Called by SaveInvoice when a save moves the invoice to status 300. Only plans 2 and
            // 3 change the balance: the balance label plus the two BK grant labels, which are
            // negative. Example: 1000 + (-600) + (-400) gives 0. Other plans leave balanceChanged
            // false.
            balanceChanged = false;
            if (ctrl.comboBoxElderPlan.SelectedItem != null)
            {
                if (ctrl.comboBoxElderPlan.SelectedItem.ToString() == "2" || ctrl.comboBoxElderPlan.SelectedItem.ToString() == "3")
                {
                    balanceChanged = true;
                    newBalance = double.Parse(ctrl.labelBalanceVal.Text) + double.Parse(ctrl.labelBKGrantWithoutTCard.Text) + double.Parse(ctrl.labelBKGrantWithTCard.Text);
                }
            }
        }
        #region control events
        private void ctrl_Resize(object sender, EventArgs e)
        {
            #region panel layout
            // Same layout as in OnUIPActivated, repeated on every resize.
            ctrl.panelCent1.Width = ctrl.Width / 2;
            ctrl.panelCent2.Left = ctrl.Width / 3;
            ctrl.panelCent3.Left = (ctrl.Width / 3) * 2;
            ctrl.panelCent4.Left = ctrl.Width / 3;
            ctrl.panelCent5.Left = (ctrl.Width / 3) * 2;
            #endregion
        }

        private bool CheckError1140()
        {
            // Checks every row and stops at the first 1140 row that breaks the RDU rule, showing
            // the warning and returning false. Example: 300 days between RDU and treatment end
            // fails and 365 passes; an RDU after treatment end gives a negative day count and
            // fails too. An unchecked RDU picker always passes.
            bool _continue = true;
            //return 1140 => RDU.
            foreach (ListViewItem lvItem in ctrl.sheet1.Items)
            {
                if (lvItem.SubItems[0].Text.Trim() == "1140")
                {
                    if (ctrl.dateTimePickerTrmtEnd.Value.Subtract(ctrl.dateTimePickerLastRDUDate.Value).Days < 365 && ctrl.dateTimePickerLastRDUDate.Checked)
                    {
                        //disallow!
                        error1140 = true;
                        ShowError1140();
                        _continue = false;
                        break;
                    }
                }
            }

            return _continue;
        }
        // This checks grant eligibility. hard coded.
        private bool CheckError1140(int rowNumber)
        {
            // Same rule for a single row; an index out of range passes.
            bool _continue = true;
            if (rowNumber > -1 && ctrl.sheet1.Items.Count > rowNumber)
            {
                if (ctrl.sheet1.Items[rowNumber].SubItems[0].Text.Trim() == "1140")
                {
                    if (ctrl.dateTimePickerTrmtEnd.Value.Subtract(ctrl.dateTimePickerLastRDUDate.Value).Days < 365 && ctrl.dateTimePickerLastRDUDate.Checked)
                    {
                        //disallow!
                        error1140 = true;
                        ShowError1140();
                        _continue = false;
                    }
                }
            }

            return _continue;
        }
        #endregion
        
        #region savebuttonhandlers
        private void buttonSaveClose_Click(object sender, EventArgs e)
        {
            // Saves with the base data check and, on success, raises function completion.
            this.SaveAndClose(true, true);
        }
        #endregion
        #region saveHelperMethods
        /// <summary>
        /// Checks the data rows from the listview.
        /// </summary>
        /// <returns>
        /// 	<c>true</c> if the invoice can be saved; <c>false</c> otherwise.
        /// </returns>
        private bool CheckInvoiceItems()
        {

            // Rules for each row with a code: the count must be filled, and if it parses as an
            // integer it must be positive, so a count like 1.5 passes here. Products listed in the
            // keyword's isLabExpense value need a lab expense that is filled and, when it parses
            // as an integer, at least 1. Rows without a code are skipped.
            foreach (ListViewItem lvItem in ctrl.sheet1.Items)
            {
                if (lvItem.SubItems[0].Text.Trim() != "")
                {
                    Keyword pridaniaProductRelation = DataManagerFactory.KeywordDataManager.GetKeyword("PridaniaProductRelation");

                    // the keyword exists with two different spellings
                    if (pridaniaProductRelation == null)
                    {
                        pridaniaProductRelation = DataManagerFactory.KeywordDataManager.GetKeyword("PRIDANIAProductRelation");
                    }
                    
                    string prodsWLabExpense = pridaniaProductRelation.GetItemValue("isLabExpense");

                    if (lvItem.SubItems[1].Text.Trim().Equals(""))
                    {
                        MessageBox.Show("Det er ikke tilladt at gemme ydelser uden antal. For at slette ydelsen slet da ydelsesnummeret.");
                        return false;
                    }
                    else {
                        int intval;
                        if (int.TryParse(lvItem.SubItems[1].Text.Trim(), out intval))
                        {
                            if (intval == 0)
                            {
                                MessageBox.Show("Det er ikke tilladt at gemme ydelser med antal 0. For at slette ydelsen slet da ydelsesnummeret.");
                                return false;
                            }
                            else if (intval < 0)
                            {
                                MessageBox.Show("Det er ikke tilladt at gemme ydelser med negativ antal.");
                                return false;
                            }
                        }
                    }

                    // Contains is a substring test on the keyword's value text, so the code only
                    // has to appear somewhere in it.
                    if (prodsWLabExpense.Contains(lvItem.SubItems[0].Text.Trim()))
                    {
                        int tmpVal;
                        if (lvItem.SubItems[5].Text.Trim() == "" || int.TryParse(lvItem.SubItems[5].Text.Trim(), out tmpVal) && tmpVal < 1 )
                        {
                            MessageBox.Show("Det er ikke muligt at gemme denne faktura uden udfyldt lab. udgift.");
                            return false;
                        }
                    }
                }
            }

            // After the row checks, at least one row must have a count; otherwise the invoice is
            // refused.
            foreach (ListViewItem lvItem in ctrl.sheet1.Items)
            {
                if (lvItem.SubItems[1].Text.Trim().Equals(""))
                {
                    //do nothing
                }
                else
                {
                    return true;
                }
            }
            MessageBox.Show("Det er ikke tilladt at gemme en faktura uden ydelser.");
            return false;
        }
        #endregion
        #region save
        /// <summary>
        /// Saves Invoice _first_. after it goes through all possible stopping mechanisms.
        /// </summary>
        /// <param name="close">Boolean that tells the method if it should close the instance of the UIP.</param>
        /// <param name="checkForBaseDataChanges">Indicates that patient info should be rechecked.</param>
        /// <returns>false if the invoice items are not valid or the save failed, otherwise true.</returns>
        private bool SaveAndClose(bool close, bool checkForBaseDataChanges)
        {
            // Steps in order: row checks, the 1140 RDU check, an elder plan, the dependency rules,
            // then SaveInvoice. Each failure returns false before anything is written. After
            // SaveInvoice succeeds, the items, the status combo, the control state and the patient
            // info follow with no further stops.
            if (CheckInvoiceItems())
            {               
                // With status 700 nothing is saved and no message is shown, yet the method still
                // returns true. A failed 1140 check skips saving and returns false.
                if (CheckError1140() && invoice.InvoiceStatus != 700)
                {
                    // check if the elder plan is selected.
                    if (ctrl.comboBoxElderPlan.SelectedItem == null || ctrl.comboBoxElderPlan.SelectedItem.ToString() == "")
                    {
                            if (!fixing)
                            {
                                MessageBox.Show("Udfyld Ældretandplejeordning");
                            }
                            return false;
                    }
                    else
                    {
                        // The open cell editor is closed before the dependency check reads the
                        // grid.
                        this.ctrl.sheet1.CloseEditBox();

                        string depCheck = CheckDependencies();
                        if (depCheck != string.Empty)
                        {
                            if (!fixing)
                            {
                                MessageBox.Show(depCheck);
                            }
                            return false;
                        }
                        else
                        {
                            // oldStatus is taken before SaveInvoice changes the status;
                            // isReversingCharges compares the two.
                            int oldStatus = invoice.InvoiceStatus;
                            if (!SaveInvoice(checkForBaseDataChanges))
                            {
                                return false;
                            }

                            // Items are saved after the invoice, so new items can take the
                            // invoice's id.
                            SaveInvoiceItems();

                            FillInvoiceStatusComboBox();
                            if (invoice != null)
                            {
                                // Items are reloaded so BillItems matches the database, and the
                                // control state follows the new status.
                                DataList dl = DataManagerFactory.invoiceItemDataManager.GetDataList(new SingleFieldFilter("invoiceId", invoice.InvoiceId.ToString()));
                                invoice.BillItems = dl.ToArrayList();
                                if (invoice.InvoiceStatus == 100 || invoice.InvoiceStatus == 200)
                                {
                                    SetControlState(true);
                                }
                                else
                                {
                                    SetControlState(false);
                                }
                            }

                            #region update patient info
                            //update the patientInfo with grants and lastRDU--
                            try
                            {
                                // Patient info is written back when the balance changed, an RDU
                                // date is set, or the save reverses charges.
                                if (balanceChanged || invoice.LastRDU != null || isReversingCharges(oldStatus, invoice))
                                {
                                    if (balanceChanged)
                                    {
                                        // When last year's balance is counted and the new balance
                                        // is above the current grant balance, the difference stays
                                        // as last year's balance; otherwise the current balance
                                        // takes the new value and last year's is cleared. Example:
                                        // current 500, last year 300 and grants of -600 give 200,
                                        // so current becomes 200 and last year 0; grants of -100
                                        // give 700, so last year becomes 200.
                                        if (invoice.ConsiderLastYearBalance)
                                        {
                                            if (patientInfo.CurrentGrantBalance < newBalance)
                                            {
                                                patientInfo.LastYearGrantBalance = newBalance - patientInfo.CurrentGrantBalance;
                                            }
                                            else
                                            {
                                                patientInfo.CurrentGrantBalance = newBalance;
                                                patientInfo.LastYearGrantBalance = 0;
                                            }
                                        }
                                        else
                                        {
                                            patientInfo.CurrentGrantBalance = newBalance;
                                        }
                                    }

                                    #region last rdu
                                    // Only update patient history if the RDU date is bigger than the previous
                                    if (invoice.LastRDU != null)
                                    {
                                        if (patientInfo.LastRDU == null)
                                        {
                                            patientInfo.LastRDU = invoice.LastRDU;
                                        }
                                        else
                                        {
                                            // CompareTo below zero means the invoice's date is
                                            // later, so the patient keeps the latest RDU.
                                            if (patientInfo.LastRDU.Value.CompareTo(invoice.LastRDU.Value) < 0)
                                            {
                                                patientInfo.LastRDU = invoice.LastRDU;
                                            }
                                        }
                                    }
                                    #endregion

                                    // A move from 300 or 400 to 600 gives the grants back. The
                                    // stored grants are negative, so subtracting them raises the
                                    // balance. For example, 500 - (-300) - (-200) = 1000. Only
                                    // plans 2 and 3 without last year's balance took the grants
                                    // from the current balance, so only those give them back.
                                    if (isReversingCharges(oldStatus, invoice) &&
                                        (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3") &&
                                        !invoice.ConsiderLastYearBalance)
                                    {
                                        if (invoice.BkGrantWithoutTCard != null)
                                            patientInfo.CurrentGrantBalance = patientInfo.CurrentGrantBalance - invoice.BkGrantWithoutTCard.Value;
                                        if (invoice.BkGrantWithTCard != null)
                                            patientInfo.CurrentGrantBalance = patientInfo.CurrentGrantBalance - invoice.BkGrantWithTCard.Value;
                                    }

                                    // A failure here is only logged; the invoice and items are
                                    // already saved.
                                    DataManagerFactory.invoicePatientInfoDataManager.Update(patientInfo);
                                }
                            }
                            #region exception handling
                            catch (Exception exp)
                            {
                                log.Error("Unable to save changed patientInfo record due to ", exp);
                            }
                            #endregion
                            #endregion  

                            // After saving, printing is enabled again and saving disabled, the
                            // same state as a freshly opened invoice.
                            this.IsDirty = false;
                            this.ctrl.buttonPrintBill.Enabled = true;
                            ctrl.buttonPrintBillWOGrant.Enabled = true;
                            ctrl.buttonPrintPage.Enabled = true;
                            this.ctrl.buttonSave.Enabled = false;
                            this.ctrl.buttonSaveClose.Enabled = false;
                            // In fixing mode the screen is disposed instead of raising completion,
                            // and close is ignored.
                            if (!fixing)
                            {
                                if (close)
                                {
                                    this.OnFunctionCompletion(this, new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful));                                    
                                }
                            }
                            else
                            {
                                this.Dispose();
                            }
                        }
                    }
                }
                else if (invoice.InvoiceStatus != 700)
                {
                    return false;
                }
            }
            else
            {
                return false;
            }
            return true;
        }
        /// <summary>
        /// Returns true if reversing charges.
        /// </summary>
        /// <param name="oldStatus">Old status which is being changed by the action.</param>
        /// <param name="invoice">The invoice.</param>
        /// <returns>true if the status being changed indicates a reversing charges.</returns>
        private bool isReversingCharges(int oldStatus, InvoiceObject invoice)
        {
            // True only for a move from 300 or 400 to 600. For example, 400 to 600 is a reversal,
            // while 500 to 600 and 300 to 400 are not.
            if (oldStatus == 300 || oldStatus == 400)
            {
                if (invoice.InvoiceStatus == 600)
                    return true;
            }
            return false;
        }

        internal int?  GetComboBoxValue (object cmbSelectedValue)
        {
            // Maps the provider combo value to an id. null, empty text and "-1" give null; any
            // other text must be an integer, or int.Parse throws.
            if (cmbSelectedValue == null)
                return null;
            if (cmbSelectedValue.ToString() == "")
                return null;
            if (cmbSelectedValue.ToString() == "-1")
                return null;
            return int.Parse(cmbSelectedValue.ToString());
        }
        /// <summary>
        /// Fills the Invoice Object with values.
        /// </summary>
        /// <returns></returns>
        private bool FillInvoice()
        {
            #region Invoice status
            // Copies the form into the invoice. Only the status step can stop it: no selection, or
            // an unknown target status, shows a message and returns false. Every amount comes from
            // the on-screen labels, so UpdateSums must already have run, and text that does not
            // parse is stored as 0.0.
            int pendingStatus = getPendingStatus();  //new invoice status

            if (pendingStatus == -1)
            {
                MessageBox.Show("Du skal vælge en fakturastatus før du kan gemme.");
                return false;
            }

                #region adding the right dates on changing invoice statuses helps us calculate average processing time.
            // A status change stamps dates. 300 sets the insurance and economy accepted dates and
            // resets CreatedDate to today; 400 marks Danmark as not accepted with today's date;
            // 600 clears every acceptance flag and date. A target of 100 or 700 is not in the
            // switch and is refused as unknown.
            if (pendingStatus != invoice.InvoiceStatus)
            {
                switch (pendingStatus)
                {
                    case 200: invoice.InvoiceStatus = 200;
                        break;
                    case 300: invoice.InvoiceStatus = 300;
                        invoice.PublicInsAcceptedDate = DateTime.Today;
                        invoice.EconomyAcceptedDate = DateTime.Today;
                        invoice.CreatedDate = DateTime.Today;
                        break;
                    case 400: invoice.InvoiceStatus = 400;
                        invoice.DanmarkAccepted = false;
                        invoice.DanmarkAcceptedDate = DateTime.Today;
                        break;
                    case 500: invoice.InvoiceStatus = 500;
                        break;
                    case 600: invoice.InvoiceStatus = 600;
                        invoice.EconomyAccepted = null;
                        invoice.PublicInsAccepted = null;
                        invoice.DanmarkAccepted = null;
                        invoice.EconomyAcceptedDate = null;
                        invoice.PublicInsAcceptedDate = null;
                        invoice.DanmarkAcceptedDate = null;
                        break;
                    default:
                        MessageBox.Show("Ukendt fakturastatus (" + pendingStatus + ") Vælg venligst en kendt status.");
                        return false;
                }
            }
            #endregion

            #endregion
            #region populate patient info with fields
            if (ctrl.comboBoxElderPlan.SelectedItem != null)
            {
                invoice.ElderCarePlan = ctrl.comboBoxElderPlan.SelectedItem.ToString();
            }

            try
            {
                // A percentage that does not parse is stored as 0.0.
                invoice.HealthInsPerc = (double)double.Parse(ctrl.textBoxHealthInsPerc.Text);
            }
            catch
            {
                invoice.HealthInsPerc = 0.0;
            }

            //combo box
            if (ctrl.comboBoxGrpNum.SelectedItem != null)
            {
                invoice.DanmarkGrp = ctrl.comboBoxGrpNum.SelectedItem.ToString();
            }

            if (ctrl.dateTimePickerLastRDUDate.Checked)// User may leave it empty
            {
                // The picker's Checked flag decides whether a last RDU is stored at all.
                invoice.LastRDU = ctrl.dateTimePickerLastRDUDate.Value;
            }
            else
            {
                invoice.LastRDU = null;
            }

            invoice.TreatmentProviderId = GetComboBoxValue(ctrl.comboBoxTrmtProv.SelectedValue);
            try
            {
                // The status is read from the combo again; a parse failure keeps the value the
                // switch set.
                invoice.InvoiceStatus = int.Parse(this.ctrl.comboBoxInvoiceStatus.SelectedValue.ToString());
            }
            catch ( Exception exp)
            {
                string errMsg = exp.Message;
            }
            
            // The clinic is overwritten only when one is selected; otherwise the stored clinic
            // stays.
            if (ctrl.controlClinicSelector.ClinicSelected)
            {
                invoice.ClinicId = ctrl.controlClinicSelector.Clinic.ClinicId;
            }
            invoice.InvoiceNumLab = ctrl.textBoxInvNrTek.Text;
            
            if (ctrl.comboBoxElderPlan.SelectedItem != null)
            {
                invoice.ElderCarePlan = ctrl.comboBoxElderPlan.SelectedItem.ToString();
            }
            invoice.TreatmentStart = ctrl.dateTimePickerTrmtStart.Value;
            invoice.TreatmentEnd = ctrl.dateTimePickerTrmtEnd.Value;            
            invoice.TreatmentProviderId = GetComboBoxValue(ctrl.comboBoxTrmtProv.SelectedValue);
            
            invoice.Statistic = ctrl.textBoxStats.Text;
            invoice.Comment = ctrl.textBoxComment.Text;
            invoice.ConsiderLastYearBalance = ctrl.checkBoxCountLastYearBalance.Checked;

            invoice.LastUpdateBy = LoggedUserProfile.UserId ;
            invoice.LastUpdatedDate = System.DateTime.Today;
            try {
                // BalanceBeforeBill takes whatever the balance label shows, so ticking last year's
                // balance changes the stored figure.
                invoice.BalanceBeforeBill = Double.Parse(ctrl.labelBalanceVal.Text);
            }
            catch
            {
                invoice.BalanceBeforeBill = 0.0;
            }
            try
            {
                invoice.CurrentShareWithInsShare = double.Parse(ctrl.labelPtShareWithInsShare.Text);
            }
            catch
            {
                invoice.CurrentShareWithInsShare = 0.0;
            }
            try
            {
                invoice.CurrentShareWithoutInsShare = double.Parse(ctrl.labelPtShareWithoutInsShare.Text);
            }
            catch
            {
                invoice.CurrentShareWithoutInsShare = 0.0;
            }
            try
            {
                invoice.BkGrantWithTCard = double.Parse(ctrl.labelBKGrantWithTCard.Text);
            }
            catch
            {
                invoice.BkGrantWithTCard = 0.0;
            }
            try
            {
                invoice.BkGrantWithoutTCard = double.Parse(ctrl.labelBKGrantWithoutTCard.Text);
            }
            catch
            {
                invoice.BkGrantWithoutTCard = 0.0;
            }
            try
            {
                invoice.GrantFromTCard = double.Parse(ctrl.labelGrantFromTCard.Text);
            }
            catch
            {
                invoice.GrantFromTCard = 0.0;
            }
            try
            {
                invoice.Total = double.Parse(ctrl.labelTotal.Text);
            }
            catch
            {
                invoice.Total = 0.0;
            }
            try
            {
                // Val1, the DK column sum, is stored as the expected Danmark subsidy, and Val2,
                // the total minus Val1, as the actual payment.
                invoice.ExpectedDanmarkSubsidy = double.Parse(ctrl.labelVal1.Text);
            }
            catch
            {
                invoice.ExpectedDanmarkSubsidy = 0.0;
            }
            try
            {
                invoice.ActualPayment = double.Parse(ctrl.labelVal2.Text);
            }
            catch
            {
                invoice.ActualPayment = 0.0;
            }
            try
            {
                invoice.CurrentBalance = double.Parse(ctrl.textBoxCurrentbalance.Text);
            }
            catch
            {
                invoice.CurrentBalance = 0.0;
            }
            invoice.Rate = ctrl.checkBoxRate.Checked;
            #endregion
            return true;
        }
        /// <summary>
        /// Gets the pending status of the current invoice from the status combo box.
        /// </summary>
        /// <returns>-1 if no status is currently selected, otherwise the value of the keyword defined value.</returns>
        private int getPendingStatus()
        {
            // Empty value text gives -1; any other text must parse as an integer. FillInvoice
            // treats -1 as no status chosen.
            if (!string.IsNullOrEmpty(this.ctrl.comboBoxInvoiceStatus.SelectedValue.ToString()))
            {
                return int.Parse(this.ctrl.comboBoxInvoiceStatus.SelectedValue.ToString());
            }
            else
            {
                return -1;
            }
        }
        /// <summary>
        /// Saves/updates the Invoice Object.
        /// </summary>
        /// <returns></returns>
        private bool SaveInvoice(bool checkForBaseDataChanges)
        {
            #region Get/check status
            //store the old one, and go get the new one, then compare them.
            int currentStatus = invoice.InvoiceStatus;
            int pendingStatus = getPendingStatus();


            // The base data check runs only when asked for, and only for a move to status 300. A
            // non-empty description from IsPatientInfoChanged blocks the save.
            if (checkForBaseDataChanges && currentStatus != pendingStatus &&  pendingStatus == 300)
            {
                if( !string.IsNullOrEmpty(IsPatientInfoChanged()) ) {
                    MessageBox.Show("Denne Kladde/tilbud kan ikke længere anvendes, da data på økonomistamkortet er ændret.");
                    return false;
                }
            }
            #endregion

            //fill the invoice
            if (!this.FillInvoice())
            {
                MessageBox.Show("Kunne ikke gemme faktura. Genindlæs og prøv igen.");
                return false;
            }

            #region save the invoice
            try
            {
                // The object returned by Create or Update replaces invoice, and SaveInvoiceItems
                // and the number label then read it.
                if (isNew)
                {
                    invoice = DataManagerFactory.invoiceDataManager.Create(invoice) as InvoiceObject;
                    isNew = false;
                }
                else
                {
                    invoice = DataManagerFactory.invoiceDataManager.Update(invoice) as InvoiceObject;
                }

                ctrl.labelInvNrVal.Text = GetInvoiceIdentifier(invoice);
            }
            #region exception handling
            catch (Exception exp)
            {
                // A failed write shows the exception message and returns false, so SaveAndClose
                // writes no items.
                MessageBox.Show("Fejl under gem af faktura (" + exp.Message + "). Genindlæs og prøv igen.");
                log.Error("Error during save of invoice.", exp);
                return false;
            }
            #endregion
            #endregion

            #region statushandling
            int newStatus = invoice.InvoiceStatus;
            // the status has been changed
            if (newStatus != currentStatus)
            {
                // A move to 300 computes the new grant balance that SaveAndClose later writes to
                // the patient.
                if (newStatus == 300)
                {
                    SetNewBalance();
                }

                //Also, add a note to the patients journal
                string notestr = DataManagerFactory.KeywordDataManager.GetKeyword("invoiceStatus").GetItemText(newStatus.ToString());
                // The journal note is the keyword text of the new status followed by the invoice
                // number, or by the proposal number when there is no invoice number yet.
                PatientObject patient = (DataManagerFactory.PatientDataManager.GetObjectByID("" + invoice.PatientId.ToString()) as PatientObject);
                StringBuilder noteText = new StringBuilder();
                noteText.Append("Patient notat : " + notestr + ":");
                noteText.Append(string.IsNullOrEmpty(invoice.InvoiceNumber) ? invoice.ProposalNumber : invoice.InvoiceNumber);
                AddNoteToJournal(patient, noteText.ToString());
            }
            #endregion
            return true;
        }

        /// <summary>
        /// Generates a string representing all dependencies not fulfilled.
        /// </summary>
        /// <returns>empty string if no dependencies fail. "itemnr: failure description".</returns>
        private string CheckDependencies()
        {
            // Reads the Inclusive, Exclusive and LocationExclusive rule lists from the
            // pridaniaProductRelation keyword and splits each on '|' into one Dependency per rule.
            // Each rule is matched against the row codes and the Place column (position 3), each
            // joined with commas and the trailing comma trimmed. Non-blank Results of failing
            // rules are joined line by line, and an empty string means the invoice passes.
            ArrayList lDependencies = new ArrayList();

            string list_Inclusive = DataManagerFactory.KeywordDataManager.GetKeyword("pridaniaProductRelation").GetItemValue("Inclusive");
            string list_Exclusive = DataManagerFactory.KeywordDataManager.GetKeyword("pridaniaProductRelation").GetItemValue("Exclusive");
            string list_LocationExclusive = DataManagerFactory.KeywordDataManager.GetKeyword("pridaniaProductRelation").GetItemValue("LocationExclusive");

            string[] includeLst = list_Inclusive.Split('|');
            string[] exlcudeLst = list_Exclusive.Split('|');
            string[] locationExcludeLst = list_LocationExclusive.Split('|');
            StringBuilder lvPN = new StringBuilder();//listview productnumber
            StringBuilder lvId = new StringBuilder();//listview id

            foreach (ListViewItem lvItem in ctrl.sheet1.Items)
            {
                // Every row is included, blank codes too, so a blank row adds an empty entry
                // between commas.
                lvPN.Append(lvItem.SubItems[0].Text + ",");
                lvId.Append(lvItem.SubItems[3].Text + ",");
            }

            foreach (string str in includeLst)
            {

                Dependency dep = new Dependency();
                dep.Type = DependencyType.inclusive;
                dep.Items = str;
                dep.Match(lvPN.ToString().TrimEnd(','), lvId.ToString().TrimEnd(','));

                lDependencies.Add(dep);
            }

            foreach (string str in exlcudeLst)
            {
                Dependency dep = new Dependency();
                dep.Type = DependencyType.exclusive;
                dep.Items = str;
                dep.Match(lvPN.ToString().TrimEnd(','), lvId.ToString().TrimEnd(','));

                lDependencies.Add(dep);

            }

            foreach (string str in locationExcludeLst)
            {
                Dependency dep = new Dependency();
                dep.Type = DependencyType.locationExclusive;
                dep.Items = str;
                dep.Match(lvPN.ToString().TrimEnd(','), lvId.ToString().TrimEnd(','));

                lDependencies.Add(dep);
            }

            StringBuilder errorSB = new StringBuilder();

            foreach (Dependency dep in lDependencies)
            {
                if (!dep.IsMatch)
                {

                    string val = null;

                    foreach (string item in dep.Results)
                    {
                        val = item.Trim();
                        if (val != "")
                        {
                            errorSB.Append(val + System.Environment.NewLine);
                        }
                    }
                        
                    
                }
            }


            return errorSB.ToString();
               
        }

        /// <summary>
        /// Fills the invoiceItemObject with data from a ListViewItem in the form.
        /// </summary>
        /// <param name="iio">The iio object that needs to be filled with data from the listview item.</param>
        /// <param name="lvi">listviewitem.</param>
        private void FillInvoiceItem(ref InvoiceItemObject iio, ListViewItem lvi)
        {
            // Looks up the product version valid at the treatment end date; an unknown code stores
            // a null ProductId. Cells are read by fixed positions 0 to 15 that match InvoiceField.
            // Numbers that do not parse are stored as 0 or 0.0, so empty cells come back as 0.00
            // on reload, not empty.
            ProductObject product = InvoiceHelper.FindMostRecentProductVersionSpecific(lvi.SubItems[0].Text, ctrl.dateTimePickerTrmtEnd.Value);
            if (product != null)
            {
                iio.ProductId = product.ProductId;
            }
            else
            {
                iio.ProductId = null;
            }

            try
            {
                iio.Amount = int.Parse(lvi.SubItems[1].Text);
            }
            catch
            {
                iio.Amount = 0;
            }

            try
            {
                iio.Description = lvi.SubItems[2].Text;
            }
            catch
            {
            }

            try
            {
                iio.ToothLocation = lvi.SubItems[3].Text;
            }
            catch
            {
            }

            if (lvi.SubItems[4].Text.ToLower() == "x")
            {
                iio.CalcGrantFromTCard = true;
            }
            else
            {
                iio.CalcGrantFromTCard = false;
            }

            try
            {
                
                iio.LabExpenses = double.Parse(lvi.SubItems[5].Text);
            }
            catch
            {
                iio.LabExpenses = 0.0;
            }

            try
            {
                iio.PatientShareWPubIns = double.Parse(lvi.SubItems[6].Text);
            }
            catch
            {
                iio.PatientShareWPubIns = 0.0;
            }

            try
            {
                iio.PatientShareWOPubIns = double.Parse(lvi.SubItems[7].Text);
            }
            catch
            {
                iio.PatientShareWOPubIns = 0.0;
            }

            try
            {
                iio.PublicInsShare = double.Parse(lvi.SubItems[8].Text);
            }
            catch
            {
                iio.PublicInsShare = 0.0;
            }
            try
            {
                iio.DanmarkShare = double.Parse(lvi.SubItems[9].Text);
            }
            catch
            {
                iio.DanmarkShare = 0.0;
            }

            try
            {
                iio.GrantWOTcard = double.Parse(lvi.SubItems[10].Text);
            }
            catch
            {
                iio.GrantWOTcard = 0.0;
            }

            try
            {
                iio.GrantWTCard = double.Parse(lvi.SubItems[11].Text);
            }
            catch
            {
                iio.GrantWTCard = 0.0;
            }

            try
            {
                iio.MaxGrantFromTCard = double.Parse(lvi.SubItems[12].Text);
            }
            catch
            {
                iio.MaxGrantFromTCard = 0.0;
            }

            try
            {
                iio.MaxGrantFromDanmark = double.Parse(lvi.SubItems[13].Text);
            }
            catch
            {
                iio.MaxGrantFromDanmark = 0.0;
            }
            try
            {
                iio.PatientShareMulPercDanmarkSceme1 = double.Parse(lvi.SubItems[14].Text);
            }
            catch
            {
                iio.PatientShareMulPercDanmarkSceme1 = 0.0;
            }

            try
            {
                iio.PatientShareMulPercDanmarkSceme2 = double.Parse(lvi.SubItems[15].Text);
            }
            catch
            {
                iio.PatientShareMulPercDanmarkSceme2 = 0.0;
            }
        }

        /// <summary>
        /// Saves the invoice items.
        /// </summary>
        private void SaveInvoiceItems()
        {
            // A row with a code and a positive integer count is updated through its Tag or
            // created, and a created object is kept in Tag so the next save updates it. A row
            // without a code deletes its stored item and leaves the sheet. A coded row whose count
            // is not a positive integer is neither saved nor deleted.
            foreach (ListViewItem lvItem in ctrl.sheet1.Items)
            {
                if (lvItem.SubItems[0].Text.Trim() != "")
                {
                    int amount;
                    if (lvItem.SubItems[1].Text.Trim() != "" && int.TryParse(lvItem.SubItems[1].Text.Trim(), out amount) && amount > 0 )
                    {
                        if (lvItem.Tag != null)
                        {
                            InvoiceItemObject iio = lvItem.Tag as InvoiceItemObject;
                            FillInvoiceItem(ref iio, lvItem);
                            DataManagerFactory.invoiceItemDataManager.Update(iio);
                        }
                        else
                        {
                            InvoiceItemObject iio = new InvoiceItemObject();
                            FillInvoiceItem(ref iio, lvItem);
                            iio.InvoiceId = invoice.InvoiceId;
                            lvItem.Tag = DataManagerFactory.invoiceItemDataManager.Create(iio) as InvoiceItemObject;
                        }
                    }
                }
                else
                {
                    if (lvItem.Tag != null)
                    {
                        InvoiceItemObject iio = lvItem.Tag as InvoiceItemObject;
                        DataManagerFactory.invoiceItemDataManager.Remove(iio);
                    }
                    lvItem.Remove();
                }
            }
        }
        #endregion
        #region detail person methods
        /// <summary>
        /// This fills the available status options according to lamda logic in a situation where an invoice is eksisting.
        /// </summary>
        private void FillInvoiceStatusComboBox()
        {
            #region geat the old status, and then remove datasource in favour of custom attrubutes for combobox.
            // The data source is dropped first so the list can be rebuilt after every save.
            // Allowed targets by current status: 100 and 200 can pick 100, 200, 300 or 500; 300
            // can pick 300, 400, 500 or 600; 400 can pick 400, 500 or 600; 500, 600 and 700 can
            // pick only themselves, with the combo disabled. Any other status leaves the list
            // empty.
            ctrl.comboBoxInvoiceStatus.DataSource = null;
            ctrl.comboBoxInvoiceStatus.Items.Clear();
            #endregion
            if (invoice != null)
            {
                // Keyword item values must be integer text, or int.Parse throws below.
                Keyword invoiceStatus = DataManagerFactory.KeywordDataManager.GetKeyword("invoiceStatus");

                ctrl.comboBoxInvoiceStatus.ValueMember = "Value";
                ctrl.comboBoxInvoiceStatus.DisplayMember = "Text";

                if (invoice.InvoiceStatus == 100) // kladde
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 100 || int.Parse(row.Value) == 200 || int.Parse(row.Value) == 300 || int.Parse(row.Value) == 500)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "100";
                }
                else if (invoice.InvoiceStatus == 200)//tilbud
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 100 || int.Parse(row.Value) == 200 || int.Parse(row.Value) == 300 || int.Parse(row.Value) == 500)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "200";
                }
                else if (invoice.InvoiceStatus == 300) //Faktura
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 300 || int.Parse(row.Value) == 400 || int.Parse(row.Value) == 500 || int.Parse(row.Value) == 600)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "300";
                }
                else if (invoice.InvoiceStatus == 400) //Skyldnerforlig
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 400 || int.Parse(row.Value) == 500 || int.Parse(row.Value) == 600)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "400";
                }
                else if (invoice.InvoiceStatus == 500) //GK1
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 500)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "500";
                    ctrl.comboBoxInvoiceStatus.Enabled = false;
                }
                else if (invoice.InvoiceStatus == 600) //Kreditnota
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 600)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "600";
                    ctrl.comboBoxInvoiceStatus.Enabled = false;
                }
                else if (invoice.InvoiceStatus == 700)
                {
                    ArrayList al = new ArrayList();
                    foreach (KeywordItem row in invoiceStatus.Items)
                    {
                        if (int.Parse(row.Value) == 700)
                        {
                            al.Add(row);
                        }
                    }
                    ctrl.comboBoxInvoiceStatus.DataSource = al;
                    ctrl.comboBoxInvoiceStatus.SelectedValue = "700";
                    ctrl.comboBoxInvoiceStatus.Enabled = false;
                }
			}
		}
        #endregion
        #region report new informatoin from person_master into the invoice
        /// <summary>
        /// Determines whether P.Master information has been changed since the creation of this invoice.
        /// </summary>
        /// <returns>
        /// 	A description of the changes; empty if nothing has changed.
        /// </returns>
        private string IsPatientInfoChanged() {
            // An empty string means nothing changed; SaveInvoice treats any other text as a block.
            return InvoiceHelper.GetBasicDataChangedSinceInvoiceCreation(invoice);
        }
        #endregion
        #region enable disable controls
        /// <summary>
        /// Enables the control.
        /// </summary>
        /// <param name="enable">if set to <c>true</c> [enable].</param>
        private void SetControlState(bool enable)
        {
            // The elder plan, percentage, group and status combos are not set here; startFunction
            // and FillInvoiceStatusComboBox handle them.
            ctrl.controlClinicSelector.Enabled = enable;
            ctrl.comboBoxTrmtProv.Enabled = enable;
            ctrl.textBoxComment.Enabled = enable;
            ctrl.textBoxInvNrTek.Enabled = enable;
            ctrl.textBoxStats.Enabled = enable;
            ctrl.dateTimePickerLastRDUDate.Enabled = enable;
            ctrl.dateTimePickerTrmtEnd.Enabled = enable;
            ctrl.dateTimePickerTrmtStart.Enabled = enable;
            ctrl.checkBoxCountLastYearBalance.Enabled = enable;
            ctrl.textBoxCurrentbalance.Enabled = enable;
            ctrl.checkBoxRate.Enabled = enable;
            // DisableControl takes the inverse flag.
            ctrl.sheet1.DisableControl(!enable);
        }
        #endregion
        #region print function
        private void buttonPrintBill_Click(object sender, EventArgs e)
        {
            PrintBill(true);
        }

        private void buttonPrintBillWOGrant_Click(object sender, EventArgs e)
        {
            this.PrintBill(false);
        }

        private void PrintBill(bool grant)
        {
            // Needs an elder plan, then copies the on-screen labels into the print container and
            // launches function M0040 with it and the invoice. The print buttons are turned off
            // while changes are unsaved.
            if (ctrl.comboBoxElderPlan.SelectedItem == null || ctrl.comboBoxElderPlan.SelectedItem.ToString() == "")
            {
                MessageBox.Show("Udfyld Ældretandplejeordning");
                return;
            }
            FunctionArguments args = new FunctionArguments();

            args["invoiceObject"] = invoice;

            InvoiceHelper.PrintInvoiceContainer printContainer = new InvoiceHelper.PrintInvoiceContainer();
            args["printInvoiceContainer"] = printContainer;
            printContainer.patientShareWithInsuranceSubsidy = Double.Parse(ctrl.labelPtShareWithInsShare.Text);
            printContainer.toothAccountBalanceOld = Double.Parse(ctrl.labelBalanceVal.Text);

            printContainer.patientShareWithoutInsuranceSubsidy = Double.Parse(ctrl.labelPtShareWithoutInsShare.Text);
            // toothAccountBalanceNew takes the first BK grant label, and
            // subsidyFromYourToothAccount takes the second.
            printContainer.toothAccountBalanceNew = Double.Parse(ctrl.labelBKGrantWithoutTCard.Text);
            printContainer.subsidyFromYourToothAccount = Double.Parse(ctrl.labelBKGrantWithTCard.Text);
            printContainer.subsidyFromTilskudskort = Double.Parse(ctrl.labelGrantFromTCard.Text);
            printContainer.totalAmountToPayByPatient = Double.Parse(ctrl.labelTotal.Text);
            printContainer.predictedSubsidyFromDanmark = Double.Parse(ctrl.labelVal1.Text);
            try
            {
                // When last year's balance is counted, the two nullable balances are added, and a
                // null in either leaves balance unset. Otherwise .Value on a null current balance
                // throws, and the catch leaves balance unset as well.
                if (invoice.ConsiderLastYearBalance)
                {
                    double? balance = invoice.CurrentGrantBalance + invoice.LastYearGrantBalance;

                    if (balance != null)
                        printContainer.balance = balance.Value;
                }
                else
                {
                    printContainer.balance = invoice.CurrentGrantBalance.Value;
                }
            }
            catch
            {

            }
            printContainer.patientExpenditureBeforeInvoiceDescription = ctrl.labelBalCap.Text;

            printContainer.patientExpenditureBeforeInvoiceAmount = invoice.CurrentBalance;
            // withoutGrant is the inverse of the argument, so buttonPrintBillWOGrant, which passes
            // false, prints without the grant.
            printContainer.withoutGrant = !grant;
            this.OnFunctionLaunchRequest(this, new LaunchFunctionEventAgrs("M0040", args));
        }
        #endregion

        private void comboBoxGrpNum_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The group drives the Danmark caps and ElderPlan shares in UpdateColumns; this
            // handler itself only calls ChangeFormValues.
            ChangeFormValues();
        }

        private void guiWatcher_ContentChanged(object sender, EventArgs e)
        {
            // Any content change marks the invoice dirty, turns printing off and saving on; a
            // successful save reverses this.
            IsDirty = true;
            ctrl.buttonPrintBill.Enabled = false;
            ctrl.buttonPrintBillWOGrant.Enabled = false;
            ctrl.buttonPrintPage.Enabled = false;
            ctrl.buttonSaveClose.Enabled = true;
            ctrl.buttonSave.Enabled = true;
        }

        private void dateTimePickerLastRDUDate_ValueChanged(object sender, EventArgs e)
        {
            // Like the two date handlers and the percentage handler below, this only closes the
            // cell editor and updates the sheet's list through ChangeFormValues.
            ChangeFormValues();
        }
        private void dateTimePickerTrmtEnd_ValueChanged(object sender, EventArgs e)
        {
            ChangeFormValues();
        }
        private void dateTimePickerTrmtStart_ValueChanged(object sender, EventArgs e)
        {
            ChangeFormValues();
        }
        private void textBoxHealthInsPerc_TextChanged(object sender, EventArgs e)
        {
            ChangeFormValues();
        }
    }
}
