/*
 * Runs the create-institution function. startFunction builds a disabled ctrlCreateInstitution,
 * fills its combos and any prefill arguments, then starts a worker thread for PrepareData.
 * PrepareData loads the institution-type keyword and marshals DataReady onto the control's thread,
 * where the Create and Cancel handlers are attached and the control is enabled. Create stores a
 * new InstitutionObject through the institution data manager and reports Successful completion,
 * returning the stored object only when a callback is required. Cancel reports Canceled.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Threading;

using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Institution.DL;


namespace PrireRel.ObdeRa.Institution.UI.CreateInstitution
{
    public class CreateInstitutionUIP : BaseUIP
    {
        /// <summary>
        /// Parameterless delegate that lets PrepareData pass DataReady to
        /// ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void DataReadyFunc();

        /// <summary>
        /// Created anew by each startFunction call; PrepareData and the event handlers all work on
        /// this instance.
        /// </summary>
        ctrlCreateInstitution ctrl;
        PrireRel.General.Keyword institutionType;

        public CreateInstitutionUIP()
        {
            this.FunctionID = "F15100";
            this.FunctionName = "Institutionsoprettelse";
        }

        private void PrepareData()
        {
            // The control is the invoker, so DataReady runs on the thread that created it.
            ISynchronizeInvoke _Invoker = ctrl;
            // do the operation
            this.institutionType = DataManagerFactory.keywordManager.GetKeyword("institutionType");

            if (_Invoker.InvokeRequired)
            {
                _Invoker.Invoke(new DataReadyFunc(DataReady), null);
            }
            else
            {
                this.DataReady();
            }
        }

        /// <summary>
        /// Runs on the control's thread. Attaching the handlers here rather than in startFunction
        /// means Create and Cancel are handled only after PrepareData has finished.
        /// </summary>
        private void DataReady()
        {
            ctrl.Create += new System.EventHandler(ctrl_Create);
            ctrl.Cancel += new System.EventHandler(ctrl_Cancel);
            ctrl.Enabled = true;
        }

        #region BaseUIP members

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlCreateInstitution();
            ctrl.Enabled = false;
            this.MainControl = ctrl;

            DataManagerFactory.personDataManager.GetDataList().Populate(ctrl.ComboBoxCreateInstitutionHealthVisitor, "Name", "-");
            DataManagerFactory.keywordManager.Populate("institutionType", ctrl.ComboBoxCreateInstitutionType, null);

            // Prefill is optional; with null args, as from the parameterless overload, every field
            // stays empty.
            if (args != null)
            {
                if (args.Contains("code"))
                    ctrl.textBoxCreateInstitutionCode.Text = args["code"].ToString();
                if (args.Contains("name"))
                    ctrl.textBoxCreateInstitutionNamee.Text = args["name"].ToString();
                // The person is selected only when it is already one of the combo's items, so a
                // person absent from the list is ignored.
                if (args.Contains("person"))
                    if (ctrl.ComboBoxCreateInstitutionHealthVisitor.Items.Contains(args["person"]))
                        ctrl.ComboBoxCreateInstitutionHealthVisitor.SelectedItem = args["person"];
                if (args.Contains("type"))
                    ctrl.ComboBoxCreateInstitutionType.SelectedValue = args["type"];
            }
            // Create and Cancel are wired up on the control's thread once PrepareData finishes;
            // until then the control stays disabled.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = ctrl.Handle;
            Thread bw = new Thread(new ThreadStart(PrepareData));
            bw.Start();
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        #endregion

        #region User interaces operations

        private void ctrl_Create(object sender, System.EventArgs e)
        {
            InstitutionObject institution = new InstitutionObject();
            institution.Name = ctrl.textBoxCreateInstitutionNamee.Text;
            institution.InstitutionCode = ctrl.textBoxCreateInstitutionCode.Text;
            // A type must be selected, because a null SelectedValue cannot be parsed.
            if (ctrl.ComboBoxCreateInstitutionType.SelectedValue == null)
            {
                MessageBox.Show("Vælg en institutionstype.", this.FunctionName);
                return;
            }
            institution.InstitutionType = int.Parse((string)ctrl.ComboBoxCreateInstitutionType.SelectedValue);
            // Index 0 is treated as no health visitor, which leaves HealthcarePerson1 unset.
            if (ctrl.ComboBoxCreateInstitutionHealthVisitor.SelectedIndex > 0)
                institution.HealthcarePerson1 = ((Person.DL.PersonObject)ctrl.ComboBoxCreateInstitutionHealthVisitor.SelectedItem).DentistId;
            // The object returned by Create replaces the local one, and it is what the callback
            // receives.
            institution = ((InstitutionObject)DataManagerFactory.institutionDataManager.Create(institution));
            // Set only on the returned object after Create; InstitutionUIP.Save sets it to true
            // before its Update.
            institution.EditedSinceCreation = false;

            // Only a callback caller gets the new institution, under the key "institutionObject",
            // the same key InstitutionUIP.startFunction requires.
            if (this.IsCallbackRequired)
            {
                FunctionCompleteEventArgs e1 = new FunctionCompleteEventArgs();
                e1.CompletionStatus = enumFunctionCompletionStatus.Successful;
                e1.ReturnValues["institutionObject"] = institution;
                this.OnFunctionCompletion(this, e1);
            }
            else
            {
                FunctionCompleteEventArgs e2 = new FunctionCompleteEventArgs();
                e2.CompletionStatus = enumFunctionCompletionStatus.Successful;
                this.OnFunctionCompletion(this, e2);
            }
        }

        /// <summary>
        /// Reports Canceled without storing anything.
        /// </summary>
        private void ctrl_Cancel(object sender, System.EventArgs e)
        {
            FunctionCompleteEventArgs completionEventArgs = new FunctionCompleteEventArgs();
            completionEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            this.OnFunctionCompletion(this, completionEventArgs);
        }

        #endregion

    }
}
