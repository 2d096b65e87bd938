/*
 * Shows and edits a patient's invoice data card: patient status, preferred clinic, primary
 * dentist, latest RDU date, grant balances, health insurance percentage and group, plus a change
 * history. startFunction requires an InvoicePatientInfoObject under "invoicePatientInfoObject". It
 * fills the combo boxes, loads the history and control values, then subscribes to the object's
 * Changed event. Edits reported by the watcher or the clinic selector set IsDirty and enable Save.
 * buttonSave_Click writes the patient fields through PatientDataManager and the rest into the
 * shared object, then clears IsDirty. QueryClose and Dispose rely on that flag and on detaching
 * the Changed handler.
 */
using log4net;
using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.General.Dentist;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Invoice.UI.InvoiceOverview;
using PrireRel.CybeTor.Patient.DL;
using ClinicObject = PrireRel.CybeTor.Clinic.DL.ClinicObject;
using PropertySort = PrireRel.Framework.PropertySort;


namespace PrireRel.CybeTor.Invoice.UI.PatientDataCard {


    public class PatientDataCardUIP : ToolContextUIPBase {

        private ctrlPatientDataCard ctrl;
        /// <summary>
        /// The invoice patient record passed in by the caller. Balances, RDU date, insurance data
        /// and group are read from it and saved into it, and its Changed event drives ipio_Changed.
        /// </summary>
        private InvoicePatientInfoObject ipio;
        /// <summary>
        /// Built with the history filter on the first RefreshHistory call and only refreshed on
        /// later calls.
        /// </summary>
        private DataList historyDataList;

        public PatientDataCardUIP() {
            FunctionID = "M0010";
            FunctionName = "Stamkort - Faneblad: PRIDANIA økonomi";
            this.setModalLevel(enumWindowModal.None);
        }

        public override Size MaximumSize {
            get {
                return new Size(601, 401);
            }
        }

        public override void startFunction() {
            // Passes null, which makes the overload below throw, so this card can only be started
            // with arguments.
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args) {
            base.startFunction(args);
            // The key must be present and its value non-null; otherwise this throws before any
            // control is built.
            if (args != null && args.Contains("invoicePatientInfoObject") && args["invoicePatientInfoObject"] != null) {
                ipio = (InvoicePatientInfoObject)args["invoicePatientInfoObject"];
            } else {
                throw new ArgumentNullException("invoicePatientInfoObject", "M0010 expects an InvoicePatientInfoObject to be passed in. But it was either null or not supplied.");
            }

            ctrl = new ctrlPatientDataCard();
            this.MainControl = this.ctrl;

            // Only the key's presence matters, not its value; it hides the button that opens the
            // invoice overview.
            if (args.Contains("stamkort")) {
                this.ctrl.buttonInvOverview.Visible = false;
            }

            ctrl.guiWatcher.ContentChanged += new EventHandler(guiWatcher_ContentChanged);
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            ctrl.buttonSave.Click += new EventHandler(buttonSave_Click);
            ctrl.controlClinicSelector.ClinicChanged += new PrireRel.CybeTor.Controls.ClinicSelector.ClinicChangedEventHandler(controlClinicSelector_ClinicChanged);
            ctrl.checkBoxPatientClinicRegLocked.CheckedChanged += new EventHandler(checkBoxPatientClinicRegLocked_CheckedChanged);
            ctrl.buttonCalcBalance.Click += new EventHandler(buttonCalcBalance_Click);
            ctrl.buttonResetBalance.Click += new EventHandler(buttonResetBalance_Click);
            ctrl.buttonInvOverview.Click += new EventHandler(buttonInvOverview_Click);
            ctrl.buttonInvOverview.Enabled = true;


            this.MenuItemEscapeKey = new CommandBase();
            this.MenuItemEscapeKey.Click += new EventHandler(this.buttonCancel_Click);

            this.MenuItemCancel = null;
            this.MenuItemApply = null;
            this.MenuItemOK = null;

            // The combo boxes are filled before InitControlValues so that its SelectedValue
            // assignments have items to match.
            DataManagerFactory.KeywordDataManager.Populate("patientStatus", this.ctrl.comboBoxPatientStatus, "");
            DataManagerFactory.DentistDataManager.GetDataList().Populate(this.ctrl.comboBoxPriTreatProv, "Name", "(ingen valgt)");

            RefreshHistory();

            InitControlValues();

            // Subscribed only after InitControlValues, so the Update made there does not reach
            // ipio_Changed.
            ipio.Changed += new EventHandler<DataObjectChangedEventArgs>(ipio_Changed);

            // Reset last so that values set while loading do not count as an edit.
            IsDirty = false;
            ctrl.buttonSave.Enabled = false;

        }

        private void RefreshHistory() {
            // Emptied first, so when no history rows exist the box stays blank.
            ctrl.textBoxHistory.Clear();
            if (ipio != null) {
                if (historyDataList == null) {
                    DataFilterList filters = new DataFilterList();
                    filters.Add(new SingleFieldFilter("entityId", ipio.PatientId.ToString()));
                    filters.Add(new SingleFieldFilter("entityType", 12));
                    historyDataList = DataManagerFactory.HistoryDataManager.GetDataList(filters);
                } else {
                    historyDataList.Refresh();
                }
                if (historyDataList.Count > 0) {
                    ArrayList history = historyDataList.ToArrayList();
                    history.Sort(new PropertySort("ChangeDate"));
                    // Each entry becomes one line, 'yyyy-MM-dd HH:mm:ss Label : Value [user]',
                    // with newlines only between entries and none trailing.
                    StringBuilder historyBuilder = new StringBuilder();
                    foreach (HistoryObject t in history) {
                        if (historyBuilder.Length > 0) {
                            historyBuilder.Append(Environment.NewLine);
                        }
                        historyBuilder.Append(t.ChangeDate.ToString("yyyy-MM-dd HH:mm:ss"));
                        historyBuilder.Append(" ");
                        historyBuilder.Append(t.PropertyLabel);
                        historyBuilder.Append(" : ");
                        historyBuilder.Append(t.Value);
                        historyBuilder.Append(" ");
                        historyBuilder.Append("[" + t.UserId + "]");
                    }
                    ctrl.textBoxHistory.Text = historyBuilder.ToString();
                    // Scrolled so that the last line written is visible.
                    ctrl.textBoxHistory.ScrollToBottom();
                }
            }
        }

        private void ipio_Changed(Object sender, DataObjectChangedEventArgs args) {
            // Only UPDATE events rewrite the balance boxes, but every change type refreshes the
            // history below.
            if (args.Type == DataObjectChangedTypes.UPDATE) {
                try {
                    if (ipio.CurrentGrantBalance != null) {
                        // A null balance leaves the box's current text untouched rather than
                        // clearing it.
                        ctrl.textBoxBalance.Text = ipio.CurrentGrantBalance.Value.ToString("0.00");
                    }
                    if (ipio.LastYearGrantBalance != null) {
                        ctrl.textBoxBalanceLastYr.Text = ipio.LastYearGrantBalance.Value.ToString("0.00");
                    }
                } catch (Exception ex) {
                    // A failure while updating the boxes is logged rather than rethrown, so the
                    // history refresh below still runs.
                    log.Error("Unable to update UI from eventhandler", ex);
                }
            }
            RefreshHistory();
        }

        public override Boolean ShowButtonsPanel => false;

        private void buttonCancel_Click(Object sender, EventArgs e) {
            if (QueryClose()) {
                Close();
            }
        }

        /// <summary>
        /// Yes saves and then allows closing unless the save was refused, No closes without saving,
        /// and Cancel or closing the box keeps the card open. When nothing is dirty, the base class
        /// decides.
        /// </summary>
        public override Boolean QueryClose() {
            if (this.IsDirty) {
                DialogResult result = MessageBox.Show("Skal ændringen gemmes?", "", MessageBoxButtons.YesNoCancel);
                if (result == DialogResult.Yes) {
                    this.buttonSave_Click(this, null);
                    // buttonSave_Click returns before clearing IsDirty when validation fails, so a
                    // refused save keeps the card open.
                    return !this.IsDirty;
                } else if (result == DialogResult.No) {
                    return true;
                } else {
                    return false;
                }
            }
            return base.QueryClose();
        }

        private void controlClinicSelector_ClinicChanged(
                Object sender, PrireRel.CybeTor.Controls.ClinicChangedEventArgs args) {

            // Changing clinic counts as an edit and also reloads the dentist list with only that
            // clinic's dentists.
            IsDirty = true;
            ctrl.buttonSave.Enabled = true;

            this.BindDentists(args.Clinic, this.ctrl.comboBoxPriTreatProv);
        }

        private void BindDentists(ClinicObject Clinic, PrireRel.Controls.ComboBox ComboBox) {
            // A null clinic leaves the dentist combo holding whatever list it already has.
            if (Clinic != null) {
                DentistClinicFilter dentistClinicFilter = new DentistClinicFilter(Clinic.ClinicId);
                DataList dentistObjectList = DataManagerFactory.DentistDataManager.GetDataList(dentistClinicFilter);
                dentistObjectList.Populate(ComboBox, "Name", "(ingen valgt)");
            }
        }

        private void checkBoxPatientClinicRegLocked_CheckedChanged(
                Object sender, EventArgs e) {

        }

        private void InitControlValues() {
            // Name, CPR, status, clinic and dentist come from the patient record looked up by
            // PatientId, while the remaining fields come from ipio.
            PatientObject patientObject = (PatientObject)DataManagerFactory.PatientDataManager.GetObjectByID(ipio.PatientId.ToString());
            ctrl.labelNavnVal.Text = patientObject.FullName;
            ctrl.labelCprVal.Text = patientObject.Cpr;

            if (patientObject.PatientStatus == null) {
                // A patient without a status falls back to the first entry of the status list.
                ctrl.comboBoxPatientStatus.SelectedIndex = 0;
            } else {
                ctrl.comboBoxPatientStatus.SelectedValue = patientObject.PatientStatus.Value.ToString();
            }

            if (patientObject.PreferredDentalClinicid != null) {
                ctrl.controlClinicSelector.ClinicId = patientObject.PreferredDentalClinicid.Value;
            }

            if (patientObject.Dentistid != null) {
                ctrl.comboBoxPriTreatProv.SelectedValue = patientObject.Dentistid.Value.ToString();
            } else {
                // No stored dentist selects the first entry of the list.
                ctrl.comboBoxPriTreatProv.SelectedIndex = 0;
            }


            if (ipio.LastRDU != null) {
                // The picker's checked state stands for whether a date exists; unchecked means
                // there is no latest RDU.
                ctrl.dateTimePickerLatestRDU.Value = DateTime.Parse(ipio.LastRDU.ToString());
                ctrl.dateTimePickerLatestRDU.Checked = true;
            } else {
                ctrl.dateTimePickerLatestRDU.Checked = false;
            }


            if (ipio.CurrentGrantBalance != null) {
                // Balances are shown with two decimals, so 1500 shows as 1500.00, with the
                // culture's decimal separator.
                ctrl.textBoxBalance.Text = ipio.CurrentGrantBalance.Value.ToString("0.00");
            }
            if (ipio.LastYearGrantBalance != null) {
                ctrl.textBoxBalanceLastYr.Text = ipio.LastYearGrantBalance.Value.ToString("0.00");
            }
            if (ipio.HealthInsPerc != null) {
                ctrl.textBoxHealthInsPerc.Text = ipio.HealthInsPerc.Value.ToString();
            }
            if (!String.IsNullOrEmpty(ipio.DanmarkGrp)) {
                // IndexOf gives -1 when the stored group is not among the combo's items, and index
                // -1 leaves nothing selected.
                ctrl.comboBoxGrpNum.SelectedIndex = ctrl.comboBoxGrpNum.Items.IndexOf(ipio.DanmarkGrp);
            }

            DataManagerFactory.invoicePatientInfoDataManager.Update(ipio);

        }

        private void buttonCalcBalance_Click(Object sender, EventArgs e) {
            // The current box texts go to M0010_B as strings; OnM0010_BReturn writes its results
            // back when that function completes.
            var arguments = new FunctionArguments();
            arguments["currYearBalance"] = ctrl.textBoxBalance.Text;
            arguments["lastYearBalance"] = ctrl.textBoxBalanceLastYr.Text;
            var fcea = new LaunchFunctionEventAgrs("M0010_B", true, new UIPCallBackDelegate(OnM0010_BReturn), arguments);
            this.OnFunctionLaunchRequest(this, fcea);
        }

        private void OnM0010_BReturn(FunctionCompleteEventArgs returnValues) {

            if (returnValues.ReturnValues["currYearBalance"] != null) {
                // Each non-null returned value is parsed and rewritten with two decimals, so
                // 1234.5 shows as 1234.50; a null value leaves that box unchanged.
                ctrl.textBoxBalance.Text = Double.Parse(returnValues.ReturnValues["currYearBalance"].ToString()).ToString("0.00");
            }
            if (returnValues.ReturnValues["lastYearBalance"] != null) {
                ctrl.textBoxBalanceLastYr.Text = Double.Parse(returnValues.ReturnValues["lastYearBalance"].ToString()).ToString("0.00");
            }
        }

        private void buttonResetBalance_Click(Object sender, EventArgs e) {
            // Last year's balance is reset to 0.00 whether or not an RDU date is set.
            Double lastYearBalance = 0;
            this.ctrl.textBoxBalanceLastYr.Text = lastYearBalance.ToString("0.00");

            String maxKeyword = DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings").GetItemValue("TandkontoMaxbeløb");
            // Used as the yearly maximum when the keyword is empty. A value that fails TryParse
            // sets maxBalance to 0, which makes the balance 0.00.
            Double maxBalance = 1.00;
            if (maxKeyword != "") {
                if (!Double.TryParse(maxKeyword, out maxBalance)) {
                    log.Warn("Keyword : GlobalSettings/TandkontoMaxbeløb contained a value that failed to be converted to a double. Value in keyword : " + maxKeyword);
                }
            }
            if (this.ctrl.dateTimePickerLatestRDU.Checked) {

                // The maximum is prorated by the months left after the RDU month. March with a
                // maximum of 12000 gives (12 - 3) / 12 * 12000 = 9000.00, and December gives 0.00.
                // An unchecked picker leaves the current balance text alone.
                this.ctrl.textBoxBalance.Text = ((12.0 - this.ctrl.dateTimePickerLatestRDU.Value.Month) / 12.0 * maxBalance).ToString("0.00");

            }
        }

        private void buttonInvOverview_Click(Object sender, EventArgs e) {
            FunctionArguments arguments = new FunctionArguments();
            // The overview receives the same ipio instance that this card edits.
            arguments["invoicePatientInfoObject"] = this.ipio;
            var launchEvent = new LaunchFunctionEventAgrs("M0020", arguments);
            OnFunctionLaunchRequest(this, launchEvent);
        }


        /// <summary>
        /// Maps a combo's SelectedValue to an id. Null, empty text and -1 give null; anything else
        /// goes through Int32.Parse, so "7" gives 7 and non-numeric text throws.
        /// </summary>
        internal Int32? GetComboBoxValue(Object cmbSelectedValue) {
            return cmbSelectedValue == null
          ? ((Int32?)null)
          : ((cmbSelectedValue.ToString() == "")
            ? ((Int32?)null)
            : ((cmbSelectedValue.ToString() == "-1")
              ? ((Int32?)null)
              : ((Int32?)Int32.Parse(cmbSelectedValue.ToString()))));
        }


        private void buttonSave_Click(Object sender, EventArgs e) {

            // A balance or percentage that is no number is marked on its box and nothing is saved.
            if (!ctrl.guiValidator.IsValid(true)) return;
            DataList patientDataList;
            // The patient is found again by the CPR shown on the card, and only the first match is
            // updated. With no match the patient fields are skipped, but ipio is still saved.
            patientDataList = DataManagerFactory.PatientDataManager.GetDataList(new SingleFieldFilter("cpr", ctrl.labelCprVal.Text));
            if (patientDataList.Count > 0) {

                var patientObj = (patientDataList.First) as PatientObject;

                patientObj.PatientStatus = GetComboBoxValue(this.ctrl.comboBoxPatientStatus.SelectedValue);

                // Without a selected clinic, the stored preferred clinic is kept as it is.
                if (ctrl.controlClinicSelector.ClinicSelected) {
                    patientObj.PreferredDentalClinicid = ctrl.controlClinicSelector.Clinic.ClinicId;
                }
                patientObj.Dentistid = GetComboBoxValue(this.ctrl.comboBoxPriTreatProv.SelectedValue);

                DataManagerFactory.PatientDataManager.Update(patientObj);
            }


            if (ctrl.dateTimePickerLatestRDU.Checked) {
                ipio.LastRDU = ctrl.dateTimePickerLatestRDU.Value;
            } else {
                // An unchecked picker clears the stored date.
                ipio.LastRDU = null;
            }


            try {
                // Text that fails to parse leaves the previous value on ipio, and the same holds
                // for both balances below.
                ipio.HealthInsPerc = Double.Parse(this.ctrl.textBoxHealthInsPerc.Text, NumberStyles.Number, CultureInfo.CurrentCulture);
            } catch {

            }

            // The group is taken from the combo's text rather than from its selected item.
            ipio.DanmarkGrp = this.ctrl.comboBoxGrpNum.Text;

            try {
                ipio.CurrentGrantBalance = Double.Parse(ctrl.textBoxBalance.Text, NumberStyles.Number, CultureInfo.CurrentCulture);
            } catch {

            }
            try {
                ipio.LastYearGrantBalance = Double.Parse(ctrl.textBoxBalanceLastYr.Text, NumberStyles.Number, CultureInfo.CurrentCulture);
            } catch {

            }
            // Detached during Update so that a Changed event raised by the save does not rewrite
            // the boxes midway. The finally block reattaches it even if Update throws, and the
            // history is refreshed explicitly below.
            ipio.Changed -= new EventHandler<DataObjectChangedEventArgs>(ipio_Changed);
            try {
                DataManagerFactory.invoicePatientInfoDataManager.Update(ipio);
            } finally {
                ipio.Changed += new EventHandler<DataObjectChangedEventArgs>(ipio_Changed);
            }

            // Save is disabled and the dirty flag cleared only after both stores return. An
            // exception from either leaves the card dirty.
            ctrl.buttonSave.Enabled = false;

            IsDirty = false;

            RefreshHistory();
        }

        private void guiWatcher_ContentChanged(Object sender, EventArgs e) {
            // Any watched content change marks the card dirty, which makes QueryClose ask before
            // closing.
            IsDirty = true;
            ctrl.buttonSave.Enabled = true;
        }

        public override void Dispose() {
            // Detaching the handler keeps the caller's ipio from holding on to this disposed card
            // through its Changed event.
            ipio.Changed -= new EventHandler<DataObjectChangedEventArgs>(ipio_Changed);
            base.Dispose();
        }


        /// <summary>
        /// Shared logger used by ipio_Changed and buttonResetBalance_Click.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
