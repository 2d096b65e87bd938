/*
 * Shows a form for creating a class record, prefilled from optional function arguments, and
 * reports the result through the function-completion event. startFunction builds the control
 * disabled, fills the healthcare-person combo box and text fields, then starts a worker thread.
 * That thread runs prepareData, which hands dataReady to the control's GUI thread to attach the
 * Create and Cancel handlers and enable the form. On Create, ctrl_Create validates the class
 * level, stores a new active class and completes the function, returning the created object only
 * when the caller asked for a callback.
 */
using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;


namespace PrireRel.ObdeRa.Class.UI.CreateClass
{
    /// <summary>
    ///	UIP class for the class GUI
    /// </summary>
    public class CreateClassUIP : BaseUIP
    {
        /// <summary>
        /// Signature used to pass dataReady to Invoke so it runs on the control's GUI thread.
        /// </summary>
        private delegate void DataReadyFunc();

        private ctrlCreateClass _ctrl;

        /// <summary>
        /// constructor
        /// </summary>
        public CreateClassUIP()
        {
            FunctionID = "F14100";
            FunctionName = "Klasseoprettelse";
        }

        /// <summary>
        /// Entry point of the worker thread started by startFunction; it only marshals the call, so
        /// the handlers are never attached off the GUI thread.
        /// </summary>
        private void prepareData()
        {
            var c = (ISynchronizeInvoke)_ctrl;

            // test to see if we have to switch threads (e.g. if a different thread called this method (a non-gui thread))
            if (c.InvokeRequired)
            {
                // pass a delegate that references the method you want to run on the GUI thread, plus the parameter arguments
                // to the Invoke method on the controls object
                c.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
            {
                dataReady();
            }

        }


        /// <summary>
        /// Until this runs, the control stays disabled from startFunction, so Create and Cancel
        /// cannot fire before the handlers are in place.
        /// </summary>
        private void dataReady()
        {
            _ctrl.Create += ctrl_Create;
            _ctrl.Cancel += ctrl_Cancel;

            _ctrl.Enabled = true;
        }


        /// <summary>
        /// start the function
        /// </summary>
        /// <param name="args">optional arguments prefilling the class fields</param>
        public override void startFunction(FunctionArguments args)
        {
            _ctrl = new ctrlCreateClass();
            _ctrl.Enabled = false;

            MainControl = _ctrl;

            // Fills the combo box with active persons shown by Name, with "-" passed as well;
            // ctrl_Create treats index 0 as no person chosen.
            DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(_ctrl.ComboBoxCreateClassHealthVisitor, "Name", "-");

            if (args != null)
            {
                if (args.Contains("schoolname"))
                {
                    _ctrl.TextBoxCreateClassSchoolName.Text = args["schoolname"].ToString();
                }

                if (args.Contains("schoolcode"))
                {
                    _ctrl.TextBoxCreateClassSchoolCode.Text = args["schoolcode"].ToString();
                }

                if (args.Contains("classid"))
                {
                    _ctrl.TextBoxClassId.Text = args["classid"].ToString();
                }

                if (args.Contains("classlevel"))
                {
                    _ctrl.TextBoxCreateClassClassLevel.Text = args["classlevel"].ToString();
                }
                if (args.Contains("classbranch"))
                {
                    _ctrl.textBoxClassBranch.Text = args["classbranch"].ToString();
                }
                // The person is preselected only when an item equal to the argument is already in
                // the list filled above; otherwise the selection is left as it is.
                if (args.Contains("person") && _ctrl.ComboBoxCreateClassHealthVisitor.Items.Contains(args["person"]))
                {
                    _ctrl.ComboBoxCreateClassHealthVisitor.SelectedItem = args["person"];
                }
            }

            // The thread only calls prepareData, which then switches back to the GUI thread.
            Thread thread = new Thread(prepareData);
            thread.Start();
        }


        public override void startFunction()
        {
            this.startFunction(null);
        }


        private void ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
            eventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, eventArgs);
        }


        /// <summary>
        /// Stops with a message and creates nothing if the level text is not a whole number.
        /// Otherwise the new class is saved as active and with EditedSinceCreation cleared, and the
        /// function completes as successful.
        /// </summary>
        private void ctrl_Create(object sender, EventArgs e)
        {
            ClassObject o = new ClassObject();
            o.ClassIdentifier = _ctrl.TextBoxClassId.Text;
            // An empty level is stored as -10, which the edit screen treats as a union class. Any
            // other text must be a whole number, otherwise the class is not created.
            int classLevel = -10;
            // Example: "" keeps -10; "3" gives 3; "3a" shows the message and returns before
            // anything is stored.
            if (_ctrl.TextBoxCreateClassClassLevel.Text != "" && !int.TryParse(_ctrl.TextBoxCreateClassClassLevel.Text, out classLevel))
            {
                MessageBox.Show("Klassetrin skal være et heltal.");
                return;
            }
            o.ClassLevel = classLevel;
            o.ClassBranch = _ctrl.textBoxClassBranch.Text;
            o.SchoolCode = _ctrl.TextBoxCreateClassSchoolCode.Text;
            o.School = _ctrl.TextBoxCreateClassSchoolName.Text;
            o.IsActive = true;

            // Index 0 is the "-" entry, so HealthcarePerson1 is left unset when it is selected.
            if (_ctrl.ComboBoxCreateClassHealthVisitor.SelectedIndex > 0)
            {
                o.HealthcarePerson1 = ((ObdeRa.Person.DL.PersonObject)_ctrl.ComboBoxCreateClassHealthVisitor.SelectedItem).DentistId;
            }

            // The object returned by Create replaces the local one, so the callback receives the
            // stored version.
            o = (ClassObject)DataManagerFactory.classDataManager.Create(o);
            o.EditedSinceCreation = false;

            // Only a caller that asked for a callback gets the created class under the key
            // "classObject".
            if (IsCallbackRequired)
            {
                FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
                eventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                eventArgs.ReturnValues["classObject"] = o;
                OnFunctionCompletion(this, eventArgs);
            }
            else
            {
                FunctionCompleteEventArgs eventArgs = new FunctionCompleteEventArgs();
                eventArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, eventArgs);
            }
        }
    }
}
