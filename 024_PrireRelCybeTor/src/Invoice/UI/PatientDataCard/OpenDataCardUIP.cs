/*
 * Collects a CPR number in a small dialog and, when a matching invoice patient record is found,
 * finishes successfully while asking for function M0010 to follow with that record. startFunction
 * builds the control and wires its events, so it must run before activation or any handler. Each
 * validity change of the CPR box decides whether Open is enabled. Open or Enter then runs
 * PerformSearch, which stores its result in patientInfo, and only a non-null result completes the
 * function. Cancel and Escape complete it as canceled.
 */
using log4net;
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.CybeTor.Invoice.UI.InvoiceOverview;
using PrireRel.CybeTor.Patient.DL;
using Validators = PrireRel.CybeTor.Controls.Validators;


namespace PrireRel.CybeTor.Invoice.UI.PatientDataCard {
    public class OpenDataCardUIP : ToolContextUIPBase {

        private ctrlOpenDataCard ctrl;
        private InvoicePatientInfoObject patientInfo;


        public OpenDataCardUIP() {
            FunctionID = "M0010_A";
            FunctionName = "ÅBN PATIENT";

            this.setModalLevel(enumWindowModal.None);
            this.IsDirty = false;
        }

        public override Size MaximumSize => new Size(251, 121);
        public override Boolean ShowButtonsPanel => false;

        public override void startFunction() {
            base.startFunction();
            
            // The constructor leaves the window non-modal; it becomes application-modal only once
            // the function actually starts.
            setModalLevel(enumWindowModal.Application);
            IsDirty = false;

            // Cleared so that a record found in an earlier run of this instance is not returned
            // again.
            patientInfo = null;

            this.ctrl = new ctrlOpenDataCard();
            this.MainControl = this.ctrl;

            this.ctrl.ValidStateChanged += new EventHandler(ctrl_ValidStateChanged);
            this.ctrl.buttonCancel.Click += new EventHandler(this.buttonCancel_Click);
            this.ctrl.buttonOpen.Click += new EventHandler(this.buttonOpen_Click);
            this.ctrl.textBoxCPR.KeyPress += new KeyPressEventHandler(textBoxCPR_KeyPress);

            this.MenuItemEscapeKey = new CommandBase();
            this.MenuItemEscapeKey.Click += new EventHandler(this.buttonCancel_Click);

            // With these menu items dropped, the dialog finishes through its own Cancel and Open
            // buttons, Enter and Escape.
            this.MenuItemCancel = null;
            this.MenuItemApply = null;
            this.MenuItemOK = null;

            // Open starts disabled and is enabled only by ctrl_ValidStateChanged once the CPR
            // validates.
            ctrl.buttonOpen.Enabled = false;

        }

        public override void startFunction(FunctionArguments args) {
            startFunction();
        }

        /// <summary>
        /// Overwrites patientInfo on every call, so an unknown CPR leaves it null; both callers
        /// then do nothing and the dialog stays open.
        /// </summary>
        internal void PerformSearch() {
            var invoicePatientInfoObject = InvoiceOverviewUIP.GetPatientInfoObjectByCpr(ctrl.textBoxCPR.Text);
            patientInfo = invoicePatientInfoObject;
        }

        private void ctrl_ValidStateChanged(Object sender, EventArgs e) {
            String CPR = ctrl.CPRnr;
            // Disabled up front so that every branch below that does not explicitly enable it
            // leaves Open off.
            ctrl.buttonOpen.Enabled = false;

            if (Validators.IsValidPartialCPR(CPR)) {

                if (CPR.Length == 10) {
                    // A 10-character entry with a hyphen after the sixth character, such as
                    // 123456-789, is still one digit short, so Open stays off and no error is
                    // shown yet.
                    if (CPR.IndexOf("-") == 6) {
                        ctrl.buttonOpen.Enabled = false;
                        ctrl.guiValidator1.ClearErrors();
                        return;
                    }
                    // Ten characters without that hyphen, like eleven characters below, count as a
                    // complete entry, and the validator's result, with errors shown, decides Open.
                    ctrl.buttonOpen.Enabled = ctrl.guiValidator1.IsValid(true);
                } else if (CPR.Length == 11) {
                    ctrl.buttonOpen.Enabled = ctrl.guiValidator1.IsValid(true); 
                } else {
                    //invalid CPR
                    ctrl.guiValidator1.ClearErrors();

                }
            } else {
                //invalid CPR
                ctrl.guiValidator1.IsValid(true);
            }
        }

        public override void OnUIPActivated() {
            // Focus goes to the CPR box so the user can type at once.
            this.ctrl.textBoxCPR.Focus();
            base.OnUIPActivated();
        }

        private void buttonCancel_Click(Object sender, EventArgs e) {
            var completeEvent = new FunctionCompleteEventArgs();
            completeEvent.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            OnFunctionCompletion(this, completeEvent);
        }

        private void buttonOpen_Click(Object sender, EventArgs e) {

            PerformSearch();
            if (patientInfo != null) {
                var completeEvent = new FunctionCompleteEventArgs();
                completeEvent.CompletionStatus = enumFunctionCompletionStatus.Successful;
                completeEvent.LaunchSuccessor = true;
                completeEvent.SuccessorId = "M0010";
                // M0010 is PatientDataCardUIP, whose startFunction reads the record under this
                // same key and throws if it is missing or null.
                completeEvent.ReturnValues["invoicePatientInfoObject"] = patientInfo;

                OnFunctionCompletion(this, completeEvent);
            }
        }


        private void textBoxCPR_KeyPress(Object sender, KeyPressEventArgs e) {
            // ENTER trigger initiation of OPEN
            if (ctrl.buttonOpen.Enabled && e.KeyChar == '\r') {
                // Enter repeats the Open click path, but only while Open is enabled, so an
                // incomplete or invalid CPR cannot be submitted from the keyboard either.
                PerformSearch();
                if (patientInfo != null) {
                    var completeEvent = new FunctionCompleteEventArgs();
                    completeEvent.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    completeEvent.LaunchSuccessor = true;
                    completeEvent.SuccessorId = "M0010";
                    completeEvent.ReturnValues["invoicePatientInfoObject"] = patientInfo;

                    OnFunctionCompletion(this, completeEvent);
                }
            }
        }
    }
}
