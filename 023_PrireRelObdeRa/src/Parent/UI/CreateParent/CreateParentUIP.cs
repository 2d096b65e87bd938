/*
 * Shows a form for entering a new parent record and handles its Save and Cancel buttons. Save is
 * enabled only while the form's validator reports valid input. On save, the entered values are
 * copied into a new ParentObject and checked against stored records with the same trimmed cpr. If
 * there is no match, the record is created, function F2100 is requested for it and completion is
 * raised. If there is a match, the user is asked a Yes/No question, and Yes leads to the same
 * launch and completion for the existing record. startFunction must run first because it builds
 * the control and wires every handler.
 */
using System;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Parent.UI.CreateParent
{
    public class CreateParentUIP : BaseUIP
    {
        #region Member fields

        /// <summary>
        /// Set only in startFunction, so every handler depends on it having run.
        /// </summary>
        private CreateParentControl ctrl;
        /// <summary>
        /// Rebuilt on each Save click; after a successful create it holds the object Create
        /// returned.
        /// </summary>
        private ParentObject p;

        #endregion

        #region Constructor
        /// <summary>
        /// Constructor
        /// </summary>
        public CreateParentUIP()
        {
            this.FunctionID = "F2000";
            this.FunctionName = "Creates a new parent record.";
        }

        #endregion

        #region Private methods

        /// <summary>
        /// Only Cpr is trimmed. int.Parse throws on an empty or non-numeric zip, which ends
        /// saveParent before any lookup or create.
        /// </summary>
        private void fillParentObject()
        {
            p.Cpr = ctrl.textBoxId.Text.Trim();
            p.FirstName = ctrl.textBoxFirstName.Text;
            p.LastName = ctrl.textBoxLastName.Text;
            p.Address = ctrl.textBoxAddress.Text;
            p.Zip = int.Parse(ctrl.textBoxZip.Text);
        }

        /// <summary>
        /// Builds a one-field filter on "cpr" and returns the first item of the result; saveParent
        /// reads null as "no such parent yet".
        /// </summary>
        private static ParentObject FindByCpr(string cpr)
        {
            DataFilterList filterList = new DataFilterList();
            filterList.Add(new SingleFieldFilter("cpr", cpr.Trim()));
            return (ParentObject)DataManagerFactory.parentDataManager.GetDataList(filterList).First;
        }

        private void saveParent(object sender, EventArgs e)
        {
            // A fresh object per click, so values from an earlier attempt are never carried over.
            p = new ParentObject();
            fillParentObject();

            ParentObject matchingParent = FindByCpr(p.Cpr);

            if (matchingParent == null)
            {
                // The returned object replaces p, so the launch and the callback below carry what
                // Create returned.
                p = (ParentObject)DataManagerFactory.parentDataManager.Create(p);

                FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
                eventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;

                // Return values are filled in only when the caller asked for a callback;
                // completion is raised either way.
                if (this.IsCallbackRequired)
                {
                    eventArgs.ReturnValues["parentObject"] = p;
                }

                LaunchFunctionEventAgrs laas = new LaunchFunctionEventAgrs("F2100");
                laas.FuncArgs["parentObject"] = p;
                laas.ViewPort = ViewPortProvider.getNewViewPort(p.Cpr, false);
                base.OnFunctionLaunchRequest(this, laas);

                OnFunctionCompletion(this, eventArgs);
            }
            else
            {
                DialogResult result = MessageBox.Show(ctrl,
                     "Forældren '" + matchingParent.Cpr + "' findes allerede i systemet, og kan ikke oprettes igen. Vil du åbne den eksisterende forælders stamkort?",
                     "Forældre-validering",
                     MessageBoxButtons.YesNo,
                     MessageBoxIcon.Question);
                // On No, nothing is raised and the form stays open for editing.
                if (result == DialogResult.Yes)
                {
                    FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
                    eventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;

                    if (this.IsCallbackRequired)
                    {
                        eventArgs.ReturnValues["parentObject"] = matchingParent;
                    }

                    LaunchFunctionEventAgrs laas = new LaunchFunctionEventAgrs("F2100");
                    laas.FuncArgs["parentObject"] = matchingParent;
                    laas.ViewPort = ViewPortProvider.getNewViewPort(matchingParent.Cpr, true, true);

                    // When no viewport is returned, the launch is skipped but completion is still
                    // raised.
                    if (laas.ViewPort != null)
                    {
                        base.OnFunctionLaunchRequest(this, laas);
                    }
                    OnFunctionCompletion(this, eventArgs);
                }
            }
        }

        #endregion

        #region Interface methods for IFunction

        /// <summary>
        /// Starts the function.
        /// </summary>
        /// <param name="args">Arguments for the function. Can be null.</param>
        public override void startFunction(FunctionArguments args)
        {
            // A new control is built on every start; args is not read.
            ctrl = new CreateParentControl();
            this.MainControl = ctrl;

            ctrl.buttonSave.Click += saveParent;
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            // Stays disabled until the validator's first status change reports valid input.
            ctrl.buttonSave.Enabled = false;
            ctrl.guiValidator1.StatusChanged += new EventHandler(guiValidator1_StatusChanged);
        }

        public override void startFunction()
        {
            startFunction(null);
        }


        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
            eventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, eventArgs);
        }

        private void guiValidator1_StatusChanged(object sender, EventArgs e)
        {
            ctrl.buttonSave.Enabled = ctrl.guiValidator1.IsValid(false, true);
        }

        #endregion
    }
}
