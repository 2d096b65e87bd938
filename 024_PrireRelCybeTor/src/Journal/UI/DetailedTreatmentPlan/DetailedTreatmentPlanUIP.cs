/*
 * Runs a detailed treatment plan screen that needs a patient and an intervention in its start
 * arguments. startFunction(args) reads both values, builds the control and then launches two child
 * functions, M70 and M51_B, into the control's two viewports. Outside the test environment it
 * keeps M70's UIP and copies most of that child's menu commands, plus its save item, into its own
 * menu, so saving happens through the child. Closing depends on whether M70 reports unsaved
 * changes. A continuation business manager is created on first use and then shared by the edit,
 * commit and cancel helpers, which each check InEditMode before acting.
 */
using System;
using System.Collections;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.Journal.UI.DetailedTreatmentPlan
{
    public class DetailedTreatmentPlanUIP : ToolContextUIPBase
    {
        /// <summary>
        /// One logger serves every instance; the business manager helpers use it to trace edit,
        /// commit and cancel.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private ctrlDetailedTreatmentPlanUI ctrl;

        /// <summary>
        /// _objIntervention and _objPatient are set by extractInputParameters and are non-null
        /// after a successful startFunction(args).
        /// </summary>
        private InterventionItem _objIntervention;
        private IPatient _objPatient;

        /// <summary>
        /// Assigned only outside the test environment, and QueryClose reads it under the same
        /// condition.
        /// </summary>
        private IUIProcess _uipM70;
        /// <summary>
        /// Created on first use by getCBMInstance; read it through that method rather than
        /// directly.
        /// </summary>
        private ContinuationBusinessManager cbm;


        internal ArrayList _arlInterventions;

        /// <summary>
        /// This is the single close command, and it also serves as the Escape key action.
        /// </summary>
        private CommandBase _cmdClose;

        public DetailedTreatmentPlanUIP()
        {
            FunctionID = "M570";
            FunctionName = "Detaljeret behandlings plan";
        }

        /// <summary>
        /// Starting without arguments only runs the base start: no patient or intervention is read
        /// and no control is built.
        /// </summary>
        public override void startFunction()
        {
            base.startFunction();
        }

        public override void startFunction(FunctionArguments args)
        {
            // Arguments must be extracted before InitUIP, because InitUIP reads
            // _objIntervention.Term and passes the patient and intervention on to the child
            // functions.
            base.startFunction(args);
            this.extractInputParameters(args);
            this.InitUIP();
        }

        #region Private Methods

        private void InitUIP()
        {
            // The control is created first, because launchChildModules takes its viewports from
            // it.
            this.MainControl = this.ctrl = new ctrlDetailedTreatmentPlanUI();

            this.ctrl.InterventionTerm = _objIntervention.Term;
            this._arlInterventions = new ArrayList();

            // The standard OK, Cancel and Apply items are cleared, and the Close command below
            // replaces them.
            this.MenuItemOK = null;
            this.MenuItemCancel = null;
            this.MenuItemApply = null;

            this.launchChildModules();

            this._cmdClose = new PrireRel.CybeTor.Framework.CommandBase("&Luk");
            // Close goes through QueryClose and then Close. It does not cancel pending business
            // manager changes the way cancelAndCloseUIP does.
            this._cmdClose.Click += new EventHandler(this.OkButtonEventHandler);

            this.AddDynamicMenuItem(this._cmdClose);

            // Escape triggers the same command, so pressing Escape behaves exactly like choosing
            // Close.
            this.MenuItemEscapeKey = this._cmdClose;
        }

        private void CancelButtonEventHandler(object sender, EventArgs e)
        {
            this.cancelAndCloseUIP();
        }

        /// <summary>
        /// The first call asks BusinessManagers for the patient's manager; later calls return the
        /// cached instance. The method is virtual so a subclass can supply another manager.
        /// </summary>
        protected virtual ContinuationBusinessManager getCBMInstance()
        {
            if (this.cbm == null)
            {
                this.cbm = BusinessManagers.continuationBusinessManager(this._objPatient);
            }
            return this.cbm;
        }

        /// <summary>
        /// Outside the test environment, if the M70 child is dirty the user gets a Yes/No prompt:
        /// Yes allows closing and No keeps the screen open. In every other case the decision goes
        /// to the base class.
        /// </summary>
        public override bool QueryClose()
        {
            if (!this.IsInTestEnv && this._uipM70.IsDirty)
            {
                if (base.DisplayUserMessage(Resources.InputParserQueryClose, System.Windows.Forms.MessageBoxButtons.YesNo) == System.Windows.Forms.DialogResult.Yes)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
            return base.QueryClose();
        }

        /// <summary>
        /// Calls Edit only when the manager is not already in edit mode, so repeated calls never
        /// enter edit twice.
        /// </summary>
        protected virtual void editCBM()
        {
            log.Debug(string.Format("Attempting to put CBM of [{0}] in edit mode...", this._objPatient.PersonCpr));
            if (!this.getCBMInstance().InEditMode)
            {
                this.getCBMInstance().Edit();
                log.Debug(string.Format("CBM of [{0}] is changed in to edit mode...", this._objPatient.PersonCpr));
            }
            else
            {
                log.Debug(string.Format("CBM of [{0}] is already in edit mode...", this._objPatient.PersonCpr));
            }
        }

        /// <summary>
        /// Commits only when in edit mode; otherwise it just logs that nothing was committed.
        /// </summary>
        protected virtual void commitCBM()
        {
            log.Debug(string.Format("Attempting to commit CBM of [{0}]...", this._objPatient.PersonCpr));
            if (this.getCBMInstance().InEditMode)
            {
                this.getCBMInstance().Commit();
                log.Debug(string.Format("Commited the CBM of [{0}]...", this._objPatient.PersonCpr));
            }
            else
            {
                log.Debug(string.Format("Unable to Commit CBM of [{0}]..., it's not in edit mode.", this._objPatient.PersonCpr));
            }
        }

        /// <summary>
        /// After the user confirms, pending business manager changes are dropped and completion is
        /// reported with status Canceled.
        /// </summary>
        protected void cancelAndCloseUIP()
        {
            if (this.QueryClose())
            {
                this.cancelCBM();
                FunctionCompleteEventArgs args =
                    new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Canceled);
                this.OnFunctionCompletion(this, args);
            }
        }

        /// <summary>
        /// Cancel is called only while in edit mode, so calling this with nothing pending only
        /// logs.
        /// </summary>
        protected virtual void cancelCBM()
        {
            log.Debug(string.Format("Canceling the changes in CBM of [{0}]...", _objPatient.PersonCpr));
            if (this.getCBMInstance().InEditMode)
            {
                this.getCBMInstance().Cancel();
                log.Debug(string.Format("Changes in CBM of [{0}] are canceled.", _objPatient.PersonCpr));
            }
            else
            {
                log.Debug(string.Format("Unable to Cancel changes in CBM of [{0}], its not in edit mode.", _objPatient.PersonCpr));
            }
        }

        /// <summary>
        /// Both keys must be present and non-null, or an ArgumentException naming the key is
        /// thrown. The patient is checked first, so if both are missing the error names
        /// patientObject.
        /// </summary>
        private void extractInputParameters(FunctionArguments args)
        {
            if (args.Contains("patientObject"))
            {
                this._objPatient = (IPatient)(args["patientObject"]);
            }
            else
            {
                throw new ArgumentException(
                    "M570 requires a patient object as an input argument.", "patientObject");
            }


            if (this._objPatient == null)
            {
                throw new ArgumentException(
                    "M570 requires a patient object as an input argument.", "patientObject");
            }


            if (args.Contains("interventionItem"))
            {
                this._objIntervention = (InterventionItem)(args["interventionItem"]);
            }
            else
            {
                throw new ArgumentException(
                    "M570 requires a intervention object as an input argument.", "interventionItem");
            }

            if (_objIntervention == null)
            {
                throw new ArgumentException(
                    "Intervention object passed into M570 was null.", "interventionItem");
            }
        }

        /// <summary>
        /// The M70 input child goes into the bottom input viewport, with its own buttons hidden.
        /// The M51_B phase list goes into the list viewport.
        /// </summary>
        private void launchChildModules()
        {
            FunctionArguments childFuncArgs = new FunctionArguments();
            childFuncArgs.Add("patientObject", this._objPatient);
            childFuncArgs.Add("masterIntervention", this._objIntervention);
            childFuncArgs.Add("hidebuttons", true);

            LaunchFunctionEventAgrs launchFuncArgs =
                new LaunchFunctionEventAgrs("M70", false, null, childFuncArgs);
            launchFuncArgs.ViewPort = this.ctrl.InputFieldViewPort;
            this.OnFunctionLaunchRequest(this, launchFuncArgs);

            if (!this.IsInTestEnv)
            {
                // LaunchedGuid is read after OnFunctionLaunchRequest, which is expected to fill it
                // in, and is then used to look up the child's UIP.
                this._uipM70 = this.UIController.GetUIP(launchFuncArgs.LaunchedGuid);

                // Every child command is copied except two. For example, a child menu of
                // "&Begreber", "&Fraser" and "&Gem" adds only "&Gem" here.
                foreach (ICommand cmd in ((IPatientContextUIP)this._uipM70).DynamicMenu)
                {
                    if (cmd.Text != "&Begreber"
                        && cmd.Text != "&Fraser")
                    {
                        this.AddDynamicMenuItem(cmd);
                    }

                }

                this.AddDynamicMenuItem(((IPatientContextUIP)this._uipM70).MenuItemSave);
            }


            // A fresh argument set is built so the hidebuttons flag meant for M70 is not passed to
            // M51_B.
            childFuncArgs = new FunctionArguments();
            childFuncArgs.Add("masterIntervention", this._objIntervention);
            childFuncArgs.Add("patientObject", this._objPatient);

            launchFuncArgs = new LaunchFunctionEventAgrs("M51_B", false, null, childFuncArgs);
            launchFuncArgs.ViewPort = this.ctrl.PhasesListViewPort;
            this.OnFunctionLaunchRequest(this, launchFuncArgs);
        }

        #endregion

        #region Event Handler Methods
        /// <summary>
        /// This handles the Close command: the screen closes only if QueryClose allows it.
        /// </summary>
        private void OkButtonEventHandler(object sender, EventArgs e)
        {
            if (this.QueryClose())
            {
                this.Close();
            }
        }
        #endregion
    }
}
