/*
 * Runs the create-group function. startFunction builds the form, fills the person and type lists,
 * pre-fills fields from optional arguments and wires the control's Create and Cancel events.
 * ctrl_Create builds a GroupObject from the form, creates it through the group data manager and
 * reports completion; ctrl_Cancel reports cancellation. The control stays disabled until the lists
 * are filled and the handlers are attached.
 */
using System;
using System.Windows.Forms;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Group.UI.CreateGroup
{
    public class CreateGroupUIP: BaseUIP
    {
        ctrlCreateGroup ctrl;

        public CreateGroupUIP()
        {
            this.FunctionID = "F8100";
            this.FunctionName = "Opret gruppe";
        }

        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlCreateGroup();
            ctrl.Enabled = false;
            this.MainControl = ctrl;

            // Lists only persons whose isActive field is true, shown by Name, with "-" passed as
            // the text for no person.
            DataManagerFactory.personDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("isActive", true)).Populate(this.ctrl.ComboBoxCreateGroupeHealthVisitor, "Name", "-");
            
            DataManagerFactory.keywordManager.Populate("groupType", this.ctrl.ComboBoxCreateGroupType);

            if (args != null)
            {
                if (args.Contains("name"))
                {
                    this.ctrl.textBoxCreateGroupeNamee.Text = args["name"].ToString();
                }
                if (args.Contains("id"))
                {
                    this.ctrl.textBoxId.Text = args["id"].ToString();
                }
                if (args.Contains("person"))
                {
                    // The person is selected only if that object is already among the listed
                    // items; otherwise the selection is left as populated.
                    if (ctrl.ComboBoxCreateGroupeHealthVisitor.Items.Contains(args["person"]))
                    {
                        this.ctrl.ComboBoxCreateGroupeHealthVisitor.SelectedItem = args["person"];
                    }
                }
                if (args.Contains("type"))
                {
                    this.ctrl.ComboBoxCreateGroupType.SelectedValue = args["type"];
                }
            }



            this.ctrl.Create += new EventHandler(ctrl_Create);
            this.ctrl.Cancel += new EventHandler(ctrl_Cancel);


            this.ctrl.Enabled = true;

        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        private void ctrl_Create(object sender, EventArgs e)
        {


            GroupObject groupObject = new GroupObject();
            groupObject.Identifier = this.ctrl.textBoxId.Text;
            // When no type is selected the user is told so and no group is created.
            if (ctrl.ComboBoxCreateGroupType.SelectedValue == null)
            {
                MessageBox.Show("Vælg en gruppetype.", this.FunctionName);
                return;
            }
            // Expects the type value to be a string of digits. The cast throws if the value is of
            // another type, and int.Parse throws on non-numeric text.
            groupObject.GroupType = int.Parse((string)ctrl.ComboBoxCreateGroupType.SelectedValue);
            groupObject.Name = this.ctrl.textBoxCreateGroupeNamee.Text;
            // we should not do simple null-checks, since the combobox might not be null, but -, which does not make sense with an int.
            if (ctrl.ComboBoxCreateGroupeHealthVisitor.SelectedIndex > 0)
            {
                groupObject.HealthcarePerson1 = ((PrireRel.ObdeRa.Person.DL.PersonObject)ctrl.ComboBoxCreateGroupeHealthVisitor.SelectedItem).DentistId;
            }
            else
            {
                groupObject.HealthcarePerson1 = null;
            }

            // A new group starts with status 0 and a status date of the current local time.
            groupObject.Status = 0;
            groupObject.StatusDate = DateTime.Now;

            // The object returned by Create replaces the form-built one, so the caller receives
            // what the data manager returned.
            groupObject = (GroupObject)DataManagerFactory.groupDataManager.Create(groupObject);

            // This is set on the returned object after Create, so it is not part of the data sent
            // to Create.
            groupObject.EditedSinceCreation = false;

            // When a callback is required, the created group is returned under "groupObject"; both
            // branches report Successful.
            if (IsCallbackRequired)
            {
                FunctionCompleteEventArgs fcArgs = new FunctionCompleteEventArgs();
                fcArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                fcArgs.ReturnValues["groupObject"] = groupObject;
                OnFunctionCompletion(this, fcArgs);
            }
            else
            {
                FunctionCompleteEventArgs fcArgs = new FunctionCompleteEventArgs();
                fcArgs.CompletionStatus = enumFunctionCompletionStatus.Successful;
                OnFunctionCompletion(this, fcArgs);
            }
       }

        private void ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
            fcea.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcea);
            
        }
    }
}
