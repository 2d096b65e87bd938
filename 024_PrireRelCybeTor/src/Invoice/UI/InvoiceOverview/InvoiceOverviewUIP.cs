/*
 * Shows a searchable list of invoices, with column sums, and lets the user open, create, print and
 * copy invoices and change their status. startFunction builds the control and wires its buttons
 * and menu items. It then seeds the search fields from an optional patient record and runs the
 * first search. FillList turns the search fields into a DataFilterList, binds the result and
 * recalculates the sums. The patientInfo field is shared state: it comes from the launch arguments
 * or a successful CPR search, it is passed on when invoices are opened or created, and marking an
 * invoice sent, cancelled or regretted can change its grant balance and save it. Opening, creating
 * and printing are requested from other functions through OnFunctionLaunchRequest, and several
 * status changes also add a note to the patient's journal once the invoice update succeeds.
 */
using System;
using System.Windows.Forms;
using System.Text;
using System.IO;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Framework;

using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.Framework;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Invoice.UI.InvoiceOverview
{
    /// <summary>
    /// The constructor only sets the function ID, name and modal level. The control exists only
    /// after startFunction has run, so every handler that reads ctrl relies on that call having
    /// come first.
    /// </summary>
    public class InvoiceOverviewUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Created in startFunction and set as MainControl; all search fields, sum labels, menu
        /// items and the invoice list view are reached through it.
        /// </summary>
        private ctrlInvoiceOverview ctrl;

        /// <summary>
        /// Patient whose grant balance this view maintains. It is set from the
        /// "invoicePatientInfoObject" launch argument, replaced by a successful CPR search and
        /// cleared when the searched CPR is not valid. Null means there is no current patient;
        /// grant reversals and SetNewBalance then leave all balances untouched.
        /// </summary>
        private InvoicePatientInfoObject patientInfo;

        /// <summary>
        /// Set from the "copied" return value in OnCopyInvoiceReturn.
        /// </summary>
        private bool invoiceCopied = false;

        /// <summary>
        /// Lets OnUIPActivated maximize the wrapper window only on the first activation, so a size
        /// the user picks later is kept when the view is activated again.
        /// </summary>
        private bool isMaximizedOnce = false;

        /// <summary>
        /// Written by each SetNewBalance call before that call reads it: true for elder care plans
        /// "2" and "3", false otherwise. Only when it is true is the patient's balance written
        /// back.
        /// </summary>
        private bool balanceChanged = false;


        public InvoiceOverviewUIP()
        {            
            FunctionID = "M0020";
            FunctionName = "Faktura Oversigt";
            setModalLevel(enumWindowModal.None);
        }


        /// <summary>
        /// The order of steps matters: the keyword combo boxes are filled before InitControlValues,
        /// which sets SelectedValue on the patient status combo and needs its items to exist, and
        /// InitControlValues runs before FillList so that the first search already uses the
        /// patient's CPR and date range.
        /// </summary>
        public override void startFunction()
		{
			base.startFunction();

			ctrl = new ctrlInvoiceOverview();
			MainControl = ctrl;

            // UpdateSums finds two sum columns by their header text and menuItemCopy reads the
            // first 15 subitems of each row, so both depend on the columns this format produces.
            ctrl.listViewInvoices.ListViewFormat = new InvoiceListViewFormat();
            ctrl.listViewInvoices.LoadColumnConfig();
            
            // With Apply and OK set to null, Cancel is the only standard button wired by this
            // view.
            MenuItemApply = null;
			MenuItemOK = null;
            
            DataManagerFactory.KeywordDataManager.Populate("patientStatus", ctrl.comboBoxPatientStatus, "");
            DataManagerFactory.KeywordDataManager.Populate("invoiceStatus", ctrl.comboBoxInvStatus, "");

			// Cancel closes the view only when QueryClose returns true.
			MenuItemCancel.Click += new EventHandler(buttonCancel_Click);

		    ctrl.buttonResetSearch.Click += new EventHandler(buttonResetSearch_Click);
			ctrl.buttonSearch.Click += new EventHandler(buttonSearch_Click);

            ctrl.menuItemOpenInvoice.Click += new EventHandler(menuItemOpenInvoice_Click);
            ctrl.menuItemCreateInvoice.Click += new EventHandler(menuItemCreateInvoice_Click);
            ctrl.menuItemPrintInvoice.Click += new EventHandler(menuItemPrintInvoice_Click);
			ctrl.menuItemPrintList.Click += new EventHandler(menuItemPrintList_Click);
            ctrl.menuItemCopy.Click += new EventHandler(menuItemCopy_Click);

            // The context menu's enabled states depend on the current selection and CPR text, so
            // ContextMenu_Popup recomputes them every time the menu opens.
            ctrl.listViewInvoices.ContextMenu.Popup += new EventHandler(ContextMenu_Popup);
            ctrl.listViewInvoices.ItemActivate += new EventHandler(listViewInvoices_ItemActivate);

            // The six status items map in order to draft, proposal, invoiceSent, invoicePaid,
            // invoiceCancelled and regretInvoice; SetChangeStatusItems decides which of them are
            // enabled.
            ctrl.menuItem100.Click += new EventHandler(menuItem100_Click);
            ctrl.menuItem200.Click += new EventHandler(menuItem200_Click);
            ctrl.menuItem300.Click += new EventHandler(menuItem300_Click);
            ctrl.menuItem400.Click += new EventHandler(menuItem400_Click);
            ctrl.menuItem500.Click += new EventHandler(menuItem500_Click);
            ctrl.menuItem600.Click += new EventHandler(menuItem600_Click);
			
			InitControlValues();
            FillList();
        }

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			if (QueryClose())
			{
				Close();
			}
		}

        /// <summary>
        /// patientInfo must be assigned before the parameterless startFunction runs, because
        /// InitControlValues and FillList read it. With null arguments or no
        /// "invoicePatientInfoObject" entry, the field keeps its previous value.
        /// </summary>
        public override void startFunction( FunctionArguments args )
        {
            if (args != null && args["invoicePatientInfoObject"] != null)
            {
                patientInfo = (InvoicePatientInfoObject)args["invoicePatientInfoObject"];
            }

            startFunction();
        }

        /// <summary>
        /// The wrapper window is maximized only on the first activation; isMaximizedOnce blocks
        /// this on later activations.
        /// </summary>
        public override void OnUIPActivated()
        {
            base.OnUIPActivated();

            if (!isMaximizedOnce)
            {
                WrapperWindow.WindowState = FormWindowState.Maximized;
                isMaximizedOnce = true;
            }
        }

       /// <summary>
       /// Fills the dentist combo with "(ingen valgt)" as its first entry. With a patient, it
       /// copies the CPR and any non-null status, preferred clinic and dentist from the patient
       /// record into the search fields, and sets the from date to 1900-01-01 so that in practice
       /// all of that patient's invoices fall in the range. Without a patient, the range starts on
       /// the first day of the current month: searching on the 17th lists invoices created from the
       /// 1st of that month on.
       /// </summary>
       private void InitControlValues()
		{
            DataManagerFactory.DentistDataManager.GetDataList().Populate(ctrl.comboBoxPriTreatProv, "Name", "(ingen valgt)");

            if (patientInfo != null)
            {
                PatientObject patient = (PatientObject) DataManagerFactory.PatientDataManager.GetObjectByID(patientInfo.PatientId.ToString());

                ctrl.textBoxCpr.Text =
                    PrireRel.Framework.Formatter.MassageCPRString(patient.Cpr); ;
                if (patient.PatientStatus != null)
                {
                    ctrl.comboBoxPatientStatus.SelectedValue = patient.PatientStatus.Value.ToString();
                }
                if (patient.PreferredDentalClinicid != null)
                {
                    ctrl.controlClinicSelector.ClinicId = patient.PreferredDentalClinicid.Value;
                }
                if (patient.Dentistid != null)
                {
                    ctrl.comboBoxPriTreatProv.SelectedValue = patient.Dentistid.Value.ToString();
                }

                ctrl.dateTimePickerFrom.Value = new DateTime(1900, 1, 1);
            }
            else
            {
                ctrl.dateTimePickerFrom.Value = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1);
            }
		}

		/// <summary>
		/// Puts each combo back on its first item, clears the clinic, CPR and invoice number, and
		/// sets the from date the same way as InitControlValues. patientInfo is kept, so its CPR is
		/// filled in again. Unlike InitControlValues, it does not restore the patient's status,
		/// clinic or dentist. No search is run; the list changes only when Search is pressed.
		/// </summary>
		private void ResetControls()
		{
            ctrl.textBoxCpr.ResetText();
            ctrl.textBoxInvNr.ResetText();

            if (ctrl.comboBoxPriTreatProv.Items.Count > 0)
            {
                ctrl.comboBoxPriTreatProv.SelectedIndex = 0;
            }
            if (ctrl.comboBoxInvStatus.Items.Count > 0)
            {
                ctrl.comboBoxInvStatus.SelectedIndex = 0;
            }
            if (ctrl.comboBoxPatientStatus.Items.Count > 0)
            {
                ctrl.comboBoxPatientStatus.SelectedIndex = 0;
            }
            ctrl.controlClinicSelector.ClinicId = null;

            ctrl.dateTimePickerTo.ResetText();

            if (patientInfo != null)
            {
                PatientObject patient = (PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(patientInfo.PatientId.ToString());
                ctrl.textBoxCpr.Text =
                    PrireRel.Framework.Formatter.MassageCPRString(patient.Cpr); ;
                ctrl.dateTimePickerFrom.Value = new DateTime(1900, 1, 1);
            }
            else
            {
                ctrl.dateTimePickerFrom.Value = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1);
            }
         }


        public override bool ShowButtonsPanel
        {
            get
            {
                return base.ShowButtonsPanel;
            }
        }

        private void buttonResetSearch_Click(object sender, EventArgs e)
        {
            ResetControls();
        }
        /// <summary>
        /// The CPR is trimmed and has its dashes removed before validation, so "010190-1234" is
        /// checked as "0101901234". A valid CPR that matches a patient replaces patientInfo and
        /// refills the list. A valid CPR with no match shows a message from
        /// GetPatientInfoObjectByCpr and leaves the list empty while patientInfo keeps its old
        /// value. Text that is not a valid CPR, including empty text, clears patientInfo, and
        /// FillList then uses that text as a CPR prefix filter.
        /// </summary>
        private void buttonSearch_Click(object sender, EventArgs e)
        {
            ctrl.listViewInvoices.Items.Clear();
            string cpr = ctrl.textBoxCpr.Text.Trim().Replace("-", "");
            if (PrireRel.Controls.Validators.IsValidCPR(cpr))
            {
                InvoicePatientInfoObject inv = GetPatientInfoObjectByCpr(cpr);
                if (inv != null)
                {
                    patientInfo = inv;
                    FillList();
                }
            }
            else
            {
                patientInfo = null;
                FillList();
            }
        }
       
        /// <summary>
        /// Turns a combo box's selected value into a filter value. Null, "" and "-1" all mean no
        /// selection and give null; any other value must parse as an int, so "3" gives 3 and a
        /// value that is not numeric throws a FormatException.
        /// </summary>
        internal int? GetComboBoxValue(object cmbSelectedValue)
        {
            if (cmbSelectedValue == null) return null;
            if (cmbSelectedValue.ToString() == "") return null;
            if (cmbSelectedValue.ToString() == "-1") return null;
            return int.Parse(cmbSelectedValue.ToString());
        }

        /// <summary>
        /// Builds a filter from every search field that holds a value and binds the matching
        /// invoices. An invoice number starting with "T" (in either case) filters on
        /// proposalNumber, and one starting with "F" filters on invoiceNumber, with the trimmed
        /// text as typed, so "f123" is matched as "f123". Any other prefix adds no filter. The
        /// created-date range is always applied. patientInfo is not used here; patient selection
        /// works only through the CPR text.
        /// </summary>
        private void FillList()
        {
            ctrl.listViewInvoices.DataList = null;
            DataFilterList filters = new DataFilterList();

            if (ctrl.textBoxInvNr.Text.Trim() != string.Empty)
            {
                if (ctrl.textBoxInvNr.Text.Trim().ToUpper().StartsWith("T"))
                {
                    filters.Add(new SingleFieldFilter("proposalNumber", ctrl.textBoxInvNr.Text.Trim()));
                }
                else if (ctrl.textBoxInvNr.Text.Trim().ToUpper().StartsWith("F"))
                {
                    filters.Add(new SingleFieldFilter("invoiceNumber", ctrl.textBoxInvNr.Text.Trim()));
                }
            }
            if (GetComboBoxValue(ctrl.comboBoxPriTreatProv.SelectedValue).HasValue)
            {
                filters.Add(new SingleFieldFilter("treatmentProviderId", GetComboBoxValue(ctrl.comboBoxPriTreatProv.SelectedValue)));
            }
            if (GetComboBoxValue(ctrl.comboBoxInvStatus.SelectedValue).HasValue)
            {
                filters.Add(new SingleFieldFilter("invoiceStatus", GetComboBoxValue(ctrl.comboBoxInvStatus.SelectedValue)));
            }


            if (ctrl.controlClinicSelector.ClinicSelected)
            {
                filters.Add(new SingleFieldFilter("clinicId", ctrl.controlClinicSelector.Clinic.ClinicId));
            }                          

            filters.Add(new SingleFieldDateRangeFilter("createdDate", ctrl.dateTimePickerFrom.Value, ctrl.dateTimePickerTo.Value));

            // The CPR filter is a prefix match on the digits only, so "010190" lists every patient
            // whose CPR starts with those six digits.
            if (ctrl.textBoxCpr.Text.Trim() != string.Empty && ctrl.textBoxCpr.Text.Trim() != "")
            {
                string cpr = ctrl.textBoxCpr.Text.Trim().Replace("-", "");
                filters.Add(new SingleFieldStartsWithFilter("patientCpr", cpr));
            }

            if (GetComboBoxValue(ctrl.comboBoxPatientStatus.SelectedValue).HasValue)
            {
                filters.Add(new SingleFieldFilter("patientStatus", GetComboBoxValue(ctrl.comboBoxPatientStatus.SelectedValue).Value));
            }
            
            // UpdateSums reads the text of the bound list view rows for two of its sums, so it has
            // to run after Bind.
            DataList dl = DataManagerFactory.invoiceDataManager.GetDataList(filters);
            ctrl.listViewInvoices.Bind(dl);
            UpdateSums(dl);
        }

        /// <summary>
        /// The labels are first set to 0.00 and then filled with the totals. Sums 1, 3 and 4 come
        /// from the invoice objects; an invoice whose value is null throws on .Value, and the empty
        /// catch makes it add nothing. Sums 2 and 5 are parsed from the displayed text of the
        /// columns headed "S.S. andel" and "BK Tilskud"; if a header is missing, that sum stays 0,
        /// and cells that fail to parse with the current culture are skipped. For example, totals
        /// of 100.5, null and 200 give sum 1 as 300.50, shown with the culture's decimal separator.
        /// </summary>
        private void UpdateSums(DataList dl)
        {
            double  sum1 = 0, sum2 = 0, sum3 = 0, sum4 = 0, sum5 = 0;

            ctrl.labelSum1.Text = sum1.ToString("0.00");
            ctrl.labelSum2.Text = sum2.ToString("0.00");
            ctrl.labelSum3.Text = sum3.ToString("0.00");
            ctrl.labelSum4.Text = sum4.ToString("0.00");
            ctrl.labelSum5.Text = sum5.ToString("0.00");

            foreach (InvoiceObject invObject in dl)
            {
                try { sum1 += invObject.Total.Value; }
                catch { }
                try { sum3 += invObject.GrantFromTCard.Value; }
                catch { }
                try { sum4 += invObject.ExpectedDanmarkSubsidy.Value; }
                catch { }
            }

            foreach (ColumnHeader ch in ctrl.listViewInvoices.Columns)
            {
                if (ch.Text == "S.S. andel")
                {
                    foreach (ListViewItem lvitem in ctrl.listViewInvoices.Items)
                    {
                        try
                        {
                            sum2 += double.Parse(lvitem.SubItems[ch.Index].Text);
                        }
                        catch { }
                    }
                }

                if (ch.Text == "BK Tilskud")
                {
                    foreach (ListViewItem lvitem in ctrl.listViewInvoices.Items)
                    {
                        try
                        {
                            sum5 += double.Parse(lvitem.SubItems[ch.Index].Text);
                        }
                        catch { }
                    }
                }                
            }

            ctrl.labelSum1.Text = sum1.ToString("0.00");
            ctrl.labelSum2.Text = sum2.ToString("0.00");
            ctrl.labelSum3.Text = sum3.ToString("0.00");
            ctrl.labelSum4.Text = sum4.ToString("0.00");
            ctrl.labelSum5.Text = sum5.ToString("0.00");

        }

        /// <summary>
        /// Every status item is disabled first, and items are enabled only for invoices whose
        /// ExportBatchId is null or 0. Draft allows proposal, sent and cancelled. Proposal allows
        /// draft, sent and cancelled. Sent allows paid, cancelled and regret. Paid allows cancelled
        /// and regret. Cancelled and regretted invoices allow no change. The parent
        /// menuItemChangeStatus is enabled only when the selected row carries an InvoiceObject; if
        /// it does not, every item keeps its previous state.
        /// </summary>
        private void SetChangeStatusItems()
        {
            if (ctrl.listViewInvoices.SelectedItems.Count > 0)
            {
                InvoiceObject invoice = ctrl.listViewInvoices.SelectedItems[0].Tag as InvoiceObject;
                if (invoice != null)
                {
                    ctrl.menuItemChangeStatus.Enabled = true;
                    ctrl.menuItem100.Enabled = false;
                    ctrl.menuItem200.Enabled = false;
                    ctrl.menuItem300.Enabled = false;
                    ctrl.menuItem400.Enabled = false;
                    ctrl.menuItem500.Enabled = false;
                    ctrl.menuItem600.Enabled = false;

                    if (invoice.ExportBatchId == null || invoice.ExportBatchId.Value == 0)
                    {
                        if (invoice.InvoiceStatus == (int) InvoiceStatus.draft)
                        {
                            ctrl.menuItem200.Enabled = true;
                            ctrl.menuItem300.Enabled = true;
                            ctrl.menuItem500.Enabled = true;
                        }
                        else if (invoice.InvoiceStatus == (int) InvoiceStatus.proposal)
                        {
                            ctrl.menuItem100.Enabled = true;
                            ctrl.menuItem300.Enabled = true;
                            ctrl.menuItem500.Enabled = true;
                        }
                        else if (invoice.InvoiceStatus == (int) InvoiceStatus.invoiceSent)
                        {
                            ctrl.menuItem400.Enabled = true;
                            ctrl.menuItem500.Enabled = true;
                            ctrl.menuItem600.Enabled = true;
                        }
                        else if (invoice.InvoiceStatus == (int) InvoiceStatus.invoicePaid)
                        {
                            ctrl.menuItem500.Enabled = true;
                            ctrl.menuItem600.Enabled = true;
                        }
                    }
                }
            }
            else
            {
                ctrl.menuItem100.Enabled = false;
                ctrl.menuItem200.Enabled = false;
                ctrl.menuItem300.Enabled = false;
                ctrl.menuItem400.Enabled = false;
                ctrl.menuItem500.Enabled = false;
                ctrl.menuItem600.Enabled = false;
            }
        }


        /// <summary>
        /// Sends the current patientInfo, which may be null, together with the first selected
        /// invoice, or null when no row is selected, to function M0030. Both the Open menu item and
        /// activating a list row come here.
        /// </summary>
        private void OpenInvoice()
        {
            FunctionArguments args = new FunctionArguments();
            args["invoicePatientInfoObject"] = patientInfo;

            if (ctrl.listViewInvoices.SelectedItems.Count > 0)
            {
                InvoiceObject invoice = ctrl.listViewInvoices.SelectedItems[0].Tag as InvoiceObject;
                args["invoiceObject"] = invoice;
            }
            else
            {
                args["invoiceObject"] = null;
            }

            LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(
                "M0030", args);

            OnFunctionLaunchRequest(this, eventArgs);
        }

        private void menuItemOpenInvoice_Click(object sender, EventArgs e)
        {
            OpenInvoice();
        }

        /// <summary>
        /// Looks the patient up by an exact CPR match and uses the first result. An existing
        /// invoice patient info record is returned as it is. Otherwise a new record with zero
        /// balances, empty group and plan and no LastRDU is created and the created object is
        /// returned, so even a plain search can add a record. When no patient matches, the user is
        /// told and null is returned. Callers remove the dashes from the CPR first.
        /// </summary>
        public static InvoicePatientInfoObject GetPatientInfoObjectByCpr(string cpr)
        {
            DataList dl = DataManagerFactory.PatientDataManager.GetDataList(
                new SingleFieldFilter("cpr", cpr));

            if (dl.Count > 0)
            {
                PatientObject patient = (PatientObject) dl.First;

                InvoicePatientInfoObject co = null;

                co =
                    DataManagerFactory.invoicePatientInfoDataManager.GetObjectByID(patient.PatientId.ToString()) as
                    InvoicePatientInfoObject;

                if (co != null)
                    return co;

                co = new InvoicePatientInfoObject();
                co.PatientId = patient.PatientId;
                co.LastRDU = null;
                co.HealthInsPerc = 0;

                co.DanmarkGrp = "";

                co.CurrentGrantBalance = 0;
                co.LastYearGrantBalance = 0;
                co.ElderPlan = "";

                return
                    (InvoicePatientInfoObject)
                    DataManagerFactory.invoicePatientInfoDataManager.Create(co);
            }
            else
            {
                MessageBox.Show("Patienten med det valgte cpr nummer findes ikke", "Åbn patient",
                                MessageBoxButtons.OK, MessageBoxIcon.Information);
                return null;
            }

        }

        /// <summary>
        /// When patientInfo's stored CPR matches the CPR box once dashes are removed from both,
        /// invoice creation starts for that patient. Otherwise the patient is looked up from the
        /// box's CPR and passed on, and the patientInfo field itself is left unchanged. If the
        /// lookup returns null, nothing is launched, because GetPatientInfoObjectByCpr has already
        /// shown its message.
        /// </summary>
        private void menuItemCreateInvoice_Click(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();

            if (patientInfo != null)
            {
                if (((PatientObject) DataManagerFactory.PatientDataManager.GetObjectByID(patientInfo.PatientId.ToString()))
                    .Cpr.Replace("-", "").Equals(ctrl.textBoxCpr.Text.Replace("-", "")))
                {
                    args["invoicePatientInfoObject"] = patientInfo;

                    LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(
                        "M0030", args);

                    OnFunctionLaunchRequest(this, eventArgs);
                }
                else
                {
                    // As in the branch below, dashes are removed here before the lookup, so the
                    // exact CPR filter gets the digits only.
                    InvoicePatientInfoObject tempPatientObject =
                        GetPatientInfoObjectByCpr(ctrl.textBoxCpr.Text.Replace("-", ""));
                    if (tempPatientObject != null)
                    {
                        args["invoicePatientInfoObject"] = tempPatientObject;

                        LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(
                            "M0030", args);

                        OnFunctionLaunchRequest(this, eventArgs);
                    }
                }
            }
            else
            {
                InvoicePatientInfoObject patient =
                    GetPatientInfoObjectByCpr(ctrl.textBoxCpr.Text.Replace("-", ""));

                if (patient != null)
                {
                    args["invoicePatientInfoObject"] = patient;

                    LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(
                        "M0030", args);

                    OnFunctionLaunchRequest(this, eventArgs);
                }
            }
        }

        /// <summary>
        /// Open, Copy and Print Invoice need a selected row. Create Invoice is enabled when there
        /// is a current patient, or when the CPR box holds text that IsValidCPR accepts as typed.
        /// </summary>
        private void ContextMenu_Popup(object sender, EventArgs e)
        {
            if (ctrl.listViewInvoices.SelectedItems.Count > 0)
            {
                ctrl.menuItemOpenInvoice.Enabled = true;
                ctrl.menuItemCopy.Enabled = true;
                ctrl.menuItemPrintInvoice.Enabled = true;
            }
            else
            {
                ctrl.menuItemOpenInvoice.Enabled = false;
                ctrl.menuItemCopy.Enabled = false;
                ctrl.menuItemPrintInvoice.Enabled = false;
            }

            if (patientInfo == null)
            {
                ctrl.menuItemCreateInvoice.Enabled = false;
            }
            else
            {
                ctrl.menuItemCreateInvoice.Enabled = true;
            }

            if (ctrl.textBoxCpr.Text != "")
            {
                if (PrireRel.Controls.Validators.IsValidCPR(ctrl.textBoxCpr.Text))
                {
                    ctrl.menuItemCreateInvoice.Enabled = true;
                }
            }

            SetChangeStatusItems();
        }

        /// <summary>
        /// The clipboard is emptied first, then every selected row becomes one line with subitems 0
        /// to 14 joined by commas. An empty selection leaves an empty clipboard.
        /// </summary>
        private void menuItemCopy_Click(object sender, EventArgs e)
        {
            Clipboard.SetDataObject(string.Empty);
            StringBuilder sb = new StringBuilder();

            foreach (ListViewItem lvitem in ctrl.listViewInvoices.SelectedItems)
            {
                sb.Append(lvitem.SubItems[0].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[1].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[2].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[3].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[4].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[5].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[6].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[7].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[8].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[9].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[10].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[11].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[12].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[13].Text);
                sb.Append(",");
                sb.Append(lvitem.SubItems[14].Text);
                sb.Append(Environment.NewLine);
            }

            Clipboard.SetDataObject(sb.ToString());
        }

        /// <summary>
        /// Prints the whole wrapper window with the shared style sheet; when there is no wrapper
        /// window, nothing is printed.
        /// </summary>
        private void menuItemPrintList_Click(object sender, EventArgs e)
		{
			Form PrintForm = WrapperWindow;
			if (PrintForm != null)
			{
                PrireRel.Framework.PrintTools.PrintForm(PrintForm, Statics.StyleSheetFileName);
			}
		}

        private void menuItem100_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.draft);
        }
        private void menuItem200_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.proposal);
        }
        private void menuItem300_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.invoiceSent);
        }
        private void menuItem400_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.invoicePaid);
        }
        private void menuItem500_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.invoiceCancelled);
        }
        private void menuItem600_Click(object sender, EventArgs e)
        {
            ChangeIvoiceStatus(InvoiceStatus.regretInvoice);
        }

        /// <summary>
        /// The diagnose item has to be created and filled in between Edit and Commit; Commit saves
        /// the note to the patient's journal.
        /// </summary>
        private void AddNoteToJournal(PatientObject patient, string note)
        {
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(patient);
            cbm.Edit();

            DiagnoseItem item = cbm.createDiagnoseItem("TMTAR02", new LocationReference(313));
            item.Status.SKScode = "TMTABA01";
            item.Status.Note = note;

            cbm.Commit();
        }

        /// <summary>
        /// Uses the first selected row. The status menu items that call this method are enabled
        /// only when a row holding an invoice is selected. Each branch sets the new status, saves
        /// it with Update and keeps the returned object. Journal notes and balance changes come
        /// only after a successful save, and any failure is swallowed by the empty catches, so the
        /// user gets no message. The list is not searched again here.
        /// </summary>
        private void ChangeIvoiceStatus(InvoiceStatus newStatus)
        {
            InvoiceObject invoice = ctrl.listViewInvoices.SelectedItems[0].Tag as InvoiceObject;

            try
            {
                if (invoice != null)
                {
                    // The journal note for a proposal uses ProposalNumber; the sent and regret
                    // notes use InvoiceNumber.
                    if (newStatus == InvoiceStatus.proposal)
                    {
                        invoice.InvoiceStatus = (int)newStatus;
                        try
                        {
                            invoice = (InvoiceObject)DataManagerFactory.invoiceDataManager.Update(invoice);

                            string invText = DataManagerFactory.KeywordDataManager.GetKeyword ("invoiceStatus").GetItemText(((int)InvoiceStatus.proposal).ToString());
                            PatientObject patient = DataManagerFactory.PatientDataManager.GetObjectByID(invoice.PatientId.ToString()) as PatientObject;
                            string note = "Patient notat : " + invText + ":" + invoice.ProposalNumber;
                            AddNoteToJournal(patient, note);
                        }
                        catch { }
                    }
                    else if (newStatus == InvoiceStatus.invoiceSent)
                    {
                        // IsPatientInfoChanged returns a non-empty text when the patient's basic
                        // data changed after the invoice was created; the invoice is then refused
                        // before anything is modified. Marking an invoice sent also resets
                        // CreatedDate to today, which moves it into the current month's default
                        // date range.
                        if (!string.IsNullOrEmpty(IsPatientInfoChanged(invoice)))
                        {
                            MessageBox.Show("Denne Kladde/tilbud kan ikke længere anvendes, da data på økonomistamkortet er ændret.");
                            return;
                        }

                        invoice.InvoiceStatus = (int)InvoiceStatus.invoiceSent;
                        invoice.PublicInsAcceptedDate = System.DateTime.Today;
                        invoice.EconomyAcceptedDate = System.DateTime.Today;
                        invoice.CreatedDate = System.DateTime.Today;

                        try
                        {
                            invoice = (InvoiceObject)DataManagerFactory.invoiceDataManager.Update(invoice);

                            string invText = DataManagerFactory.KeywordDataManager.GetKeyword ("invoiceStatus").GetItemText(((int)InvoiceStatus.invoiceSent).ToString());
                            PatientObject patient = DataManagerFactory.PatientDataManager.GetObjectByID(invoice.PatientId.ToString()) as PatientObject;
                            string note = "Patient notat : " + invText + ":" + invoice.InvoiceNumber;
                            AddNoteToJournal(patient, note);

                            SetNewBalance(invoice);
                        }
                        catch { }
                    }
                    else if (newStatus == InvoiceStatus.invoicePaid)
                    {
                        // Marking an invoice paid writes no journal note and leaves the grant
                        // balance alone.
                        invoice.InvoiceStatus = (int)InvoiceStatus.invoicePaid;
                        invoice.DanmarkAccepted = false;


                        invoice.DanmarkAcceptedDate = System.DateTime.Today;

                        try
                        {
                            invoice = (InvoiceObject) DataManagerFactory.invoiceDataManager.Update(invoice);
                        }
                        catch
                        {
                        }
                    }
                    else if (newStatus == InvoiceStatus.regretInvoice)
                    {
                        // Regretting a sent or paid invoice subtracts both grant amounts from the
                        // patient's current balance once the invoice is saved. A draft or proposal
                        // never changed the balance, so nothing is subtracted for it. Only plans
                        // "2" and "3" without last year's balance added the grants to the current
                        // balance, so only those are subtracted.
                        bool reverseGrants = (invoice.InvoiceStatus == (int)InvoiceStatus.invoiceSent ||
                            invoice.InvoiceStatus == (int)InvoiceStatus.invoicePaid) &&
                            (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3") &&
                            !invoice.ConsiderLastYearBalance;

                        // The old status has already been read into reverseGrants above, so it can
                        // be overwritten now. All acceptance flags and dates are cleared.
                        invoice.InvoiceStatus = (int)InvoiceStatus.regretInvoice;


                        invoice.EconomyAccepted = null;
                        invoice.PublicInsAccepted = null;
                        invoice.DanmarkAccepted = null;

                        invoice.EconomyAcceptedDate = null;
                        invoice.PublicInsAcceptedDate = null;
                        invoice.DanmarkAcceptedDate = null;

                        try
                        {
                            invoice = (InvoiceObject) DataManagerFactory.invoiceDataManager.Update(invoice);

                            // For example, a current balance of 1000 with grants of 300 without
                            // and 200 with the T card leaves 500. Unlike SetNewBalance, the result
                            // is not raised to 0 when it goes negative.
                            if (reverseGrants)
                            {
                                if (patientInfo != null)
                                {
                                    if (invoice.BkGrantWithoutTCard != null)
                                    {
                                        patientInfo.CurrentGrantBalance -= invoice.BkGrantWithoutTCard;
                                    }
                                    if (invoice.BkGrantWithTCard != null)
                                    {
                                        patientInfo.CurrentGrantBalance -= invoice.BkGrantWithTCard;
                                    }
                                    try
                                    {
                                        DataManagerFactory.invoicePatientInfoDataManager.Update(patientInfo);
                                    }
                                    catch { }
                                }
                            }

                            string invText = DataManagerFactory.KeywordDataManager.GetKeyword ("invoiceStatus").GetItemText(((int)InvoiceStatus.regretInvoice).ToString());
                            PatientObject patient = DataManagerFactory.PatientDataManager.GetObjectByID(invoice.PatientId.ToString()) as PatientObject;
                            string note = "Patient notat : " + invText + ":" + invoice.InvoiceNumber;
                            AddNoteToJournal(patient, note);
                        }
                        catch { }
                    }
                    else if (newStatus == InvoiceStatus.invoiceCancelled)
                    {
                        // This must be worked out before the status is overwritten two statements
                        // below, because it reads the old status. It uses the same rule as the
                        // regret branch, but cancelling writes no journal note.
                        bool reverseGrants = (invoice.InvoiceStatus == (int)InvoiceStatus.invoiceSent ||
                            invoice.InvoiceStatus == (int)InvoiceStatus.invoicePaid) &&
                            (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3") &&
                            !invoice.ConsiderLastYearBalance;

                        invoice.InvoiceStatus = (int)newStatus;
                        try
                        {
                            invoice = (InvoiceObject)DataManagerFactory.invoiceDataManager.Update(invoice);

                            if (reverseGrants)
                            {
                                if (patientInfo != null)
                                {
                                    if (invoice.BkGrantWithoutTCard != null)
                                    {
                                        patientInfo.CurrentGrantBalance -= invoice.BkGrantWithoutTCard;
                                    }
                                    if (invoice.BkGrantWithTCard != null)
                                    {
                                        patientInfo.CurrentGrantBalance -= invoice.BkGrantWithTCard;
                                    }
                                    try
                                    {
                                        DataManagerFactory.invoicePatientInfoDataManager.Update(patientInfo);
                                    }
                                    catch { }
                                }
                            }
                        }
                        catch { }
                    }
                    else
                    {
                        // Only the move from proposal back to draft ends up here: the status is
                        // saved with no note and no balance change.
                        invoice.InvoiceStatus = (int)newStatus;
                        try
                        {
                            invoice = (InvoiceObject)DataManagerFactory.invoiceDataManager.Update(invoice);
                        }
                        catch { }
                    }
                }

            }
            catch 
            {
            }
        }
        
        /// <summary>
        /// Both flags are read with Boolean.Parse on the returned values' text. When "changeStatus"
        /// is true, the returned invoice is marked sent with today's dates, as in the sent branch
        /// of ChangeIvoiceStatus, but without checking whether the patient's basic data has
        /// changed.
        /// </summary>
        private void OnCopyInvoiceReturn(FunctionCompleteEventArgs returnValues)
        {

            invoiceCopied = Boolean.Parse(returnValues.ReturnValues["copied"].ToString());

            if (Boolean.Parse(returnValues.ReturnValues["changeStatus"].ToString()))
            {
                InvoiceObject invoice = returnValues.ReturnValues["invoiceObject"] as InvoiceObject;
                invoice.InvoiceStatus = (int)InvoiceStatus.invoiceSent;
                invoice.PublicInsAcceptedDate = System.DateTime.Today;
                invoice.EconomyAcceptedDate = System.DateTime.Today;
                invoice.CreatedDate = System.DateTime.Today;
                try
                {
                    invoice = (InvoiceObject)DataManagerFactory.invoiceDataManager.Update(invoice);
                    // As in ChangeIvoiceStatus, the balance is set only after the invoice update
                    // succeeds, so a failed update leaves the balance unchanged.
                    SetNewBalance(invoice);
                    string invText = DataManagerFactory.KeywordDataManager.GetKeyword ("invoiceStatus").GetItemText(((int)InvoiceStatus.invoiceSent).ToString());
                    PatientObject patient = DataManagerFactory.PatientDataManager.GetObjectByID(invoice.PatientId.ToString()) as PatientObject;
                    string note = "Patient notat : " + invText + ":" + invoice.InvoiceNumber;
                    AddNoteToJournal(patient, note);

                }
                catch { }
            }
        }

        /// <summary>
        /// Works only for elder care plans "2" and "3". The starting point is the patient's current
        /// balance, plus last year's balance when ConsiderLastYearBalance is set, and it is counted
        /// only if BalanceBeforeBill and patientInfo are non-null; both grant amounts are then
        /// added. For example, current 1000 plus grants 300 and 200 gives 1500, which is stored as
        /// the current balance. With last year's balance of 400, the new value is 1900, and since
        /// 1000 is less than that, LastYearGrantBalance becomes 900 while the current balance stays
        /// 1000. Negative results are set to 0 before saving.
        /// </summary>
        private void SetNewBalance(InvoiceObject invoice)
        {
            double newBalance = 0;

            if (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3")
            {
                balanceChanged = true;
                if (invoice.ConsiderLastYearBalance)
                {
                    if (invoice.BalanceBeforeBill != null && patientInfo != null)
                    {
                        newBalance = newBalance + (patientInfo.CurrentGrantBalance.Value + patientInfo.LastYearGrantBalance.Value);
                    }
                }
                else
                {
                    if (invoice.BalanceBeforeBill != null && patientInfo != null)
                    {
                        newBalance = newBalance + patientInfo.CurrentGrantBalance.Value;
                    }
                }

                if (invoice.BkGrantWithoutTCard != null)
                {
                    newBalance = newBalance + invoice.BkGrantWithoutTCard.Value;
                }

                if (invoice.BkGrantWithTCard != null)
                {
                    newBalance = newBalance + invoice.BkGrantWithTCard.Value;
                }

            }
            else
            {
                balanceChanged = false;
            }

            // Rounded to two decimals with midpoints away from zero, so 1499.999 becomes 1500.00.
            newBalance = Math.Round(newBalance, 2, MidpointRounding.AwayFromZero);

            if (patientInfo != null)
            {
                if (balanceChanged)
                {
                    if (invoice.ConsiderLastYearBalance)
                    {
                        if (patientInfo.CurrentGrantBalance < newBalance)
                        {
                            patientInfo.LastYearGrantBalance = (newBalance - patientInfo.CurrentGrantBalance);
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

                    if (patientInfo.CurrentGrantBalance != null)
                    {
                        if (patientInfo.CurrentGrantBalance.Value < 0)
                        {
                            patientInfo.CurrentGrantBalance = 0;
                        }
                    }


                    if (patientInfo.LastYearGrantBalance != null)
                    {
                        if (patientInfo.LastYearGrantBalance.Value < 0)
                        {
                            patientInfo.LastYearGrantBalance = 0;
                        }
                    }

                    // This Update is not inside its own try, so a failure goes up to the caller's
                    // catch.
                    DataManagerFactory.invoicePatientInfoDataManager.Update(patientInfo);
                }
            }
        }

        /// <summary>
        /// Passes on the helper's text unchanged; callers treat any non-empty text as changed data.
        /// </summary>
        private string IsPatientInfoChanged(InvoiceObject invoice)
        {
            return InvoiceHelper.GetBasicDataChangedSinceInvoiceCreation(invoice);
        }

        /// <summary>
        /// Sends the selected invoice and its amounts, as strings, to function M0040; a null amount
        /// becomes an empty string through Nullable's ToString. With ConsiderLastYearBalance, the
        /// balance is the sum of both grant balances, and if either is null the sum is null and
        /// prints empty. Plans "2" and "3" also get the "a26" label text. Nothing happens without a
        /// selection.
        /// </summary>
        private void menuItemPrintInvoice_Click(object sender, EventArgs e)
        {
            if (ctrl.listViewInvoices.SelectedItems.Count > 0)
            {
                InvoiceObject invoice = ctrl.listViewInvoices.SelectedItems[0].Tag as InvoiceObject;

                FunctionArguments args = new FunctionArguments();
                args["invoiceObject"] = invoice;

                args["val1"] = invoice.BalanceBeforeBill.ToString();
                args["val2"] = invoice.CurrentShareWithInsShare.ToString();
                args["val3"] = invoice.CurrentShareWithoutInsShare.ToString();
                args["val4"] = invoice.BkGrantWithoutTCard.ToString();
                args["val5"] = invoice.BkGrantWithTCard.ToString();
                args["val6"] = invoice.GrantFromTCard.ToString();
                args["val7"] = invoice.Total.ToString();
                args["val8"] = invoice.ExpectedDanmarkSubsidy.ToString();

                try
                {
                    if (invoice.ConsiderLastYearBalance)
                    {
                        args["balance"] =
                            (invoice.CurrentGrantBalance + invoice.LastYearGrantBalance).ToString();
                    }
                    else
                    {
                        args["balance"] = invoice.CurrentGrantBalance.ToString();
                    }

                }
                catch { }

                if (invoice.ElderCarePlan == "2" || invoice.ElderCarePlan == "3")
                {
                    args["a26"] = "Pt. udlagt før regning";
                }
                else
                {
                    args["a26"] = "";
                }


                args["i5"] = invoice.CurrentBalance.ToString();

                args["wogrant"] = false;

                LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs(
                    "M0040", args);

                OnFunctionLaunchRequest(this, eventArgs);
            }
        }

        /// <summary>
        /// Activating a row opens it the same way as the Open menu item.
        /// </summary>
        private void listViewInvoices_ItemActivate(object sender, EventArgs e)
        {
            OpenInvoice();
        }
    }
}
