/*
 * Lets the user choose persons from a list passed in through the function arguments.
 * startFunction(args) checks the "persons" entry, builds the selector control, fills its list view
 * through PersonSelectorViewFormat and checks every row. OK completes as successful with the
 * checked persons under "result"; Cancel completes as canceled with no result. In both cases the
 * original arguments are returned under "RETURNED_FUNCTION_ARGS" when the caller passed a
 * "PLEASE_RETURN_FUNCTION_ARGS" key.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
    public class PersonSelectorViewFormat : ListViewFormat
    {
        public PersonSelectorViewFormat() : base() { }
        public override void Populate(CleverListViewItem CLVI)
        {
            var person = CLVI.Tag as IPerson;
            var columns = new List<string>();
            var objs = new List<object>();

            foreach(ColumnHeader column in this.ColumnHeaders)
            {
                // Columns are matched by their lowercased header text; unmatched headers show a
                // question mark, so every header gets one cell.
                switch (column.Text.ToLower())
                {
                    case "cpr":
                        columns.Add(Formatter.MassageCPRString(person.PersonCpr));
                        objs.Add(Formatter.MassageCPRString(person.PersonCpr));
                        break;
                    case "navn":
                        columns.Add(person.PersonFirstName + " " + person.PersonLastName);
                        objs.Add(person.PersonFirstName + " " + person.PersonLastName);
                        break;
                    default:
                        columns.Add("?");
                        objs.Add("?");
                        break;
                }
            }


            CLVI.Populate(columns, objs);
        }
    }


    public class PersonSelectorUIP : BaseUIP
    {
        private ctrlPersonSelector ctrl;
        private FunctionArguments fargs;

        public PersonSelectorUIP()
        {
            this.FunctionID = "F6110";
            this.FunctionName = "Vælg personer";
        }

        public override void startFunction(FunctionArguments args)
        {
            this.fargs = args;

            // Any IEnumerable is accepted; a missing entry or a value of another type fails here.
            var personsObj = fargs["persons"] as IEnumerable;
            if(personsObj == null)
            {
                throw new ApplicationException("Can not select from a non-existent list of persons!");
            }
            // OfType drops entries that are not IPerson, nulls included, so a list holding no
            // persons fails the emptiness check below.
            var persons = personsObj.OfType<IPerson>();
            if(!persons.Any())
            {
                throw new ApplicationException("Can not select from an empty list of persons!");
            }

            // A string title is passed to the control; otherwise the control's parameterless
            // constructor is used.
            var title = fargs["title"] as string;
            if(title != null)
            {
                this.ctrl = new ctrlPersonSelector(title);
            } else
            {
                this.ctrl = new ctrlPersonSelector();
            }
            this.MainControl = this.ctrl;
            
            this.ctrl.listViewPersons.ListViewFormat = new PersonSelectorViewFormat();
            this.ctrl.listViewPersons.Populate(persons);

            this.ctrl.buttonCancel.Click += buttonCancel_Click;
            this.ctrl.buttonOK.Click += buttonOK_Click;

            // Every person starts out checked, so pressing OK straight away returns the whole
            // list.
            this.ctrl.listViewPersons.CheckAllItems();
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            // Reads the data objects of the rows that are checked now, so the result reflects the
            // user's changes rather than the input list.
            var checkedPersons = ctrl.listViewPersons.CheckedDataObjects.OfType<IPerson>().ToList();
            args.ReturnValues.Add("result", checkedPersons);

            if (fargs.Contains("PLEASE_RETURN_FUNCTION_ARGS"))
            {
                args.ReturnValues["RETURNED_FUNCTION_ARGS"] = fargs;
            }

            OnFunctionCompletion(this, args);
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;

            if (fargs.Contains("PLEASE_RETURN_FUNCTION_ARGS"))
            {
                args.ReturnValues["RETURNED_FUNCTION_ARGS"] = fargs;
            }

            OnFunctionCompletion(this, args);
        }

        /// <summary>
        /// Creates only an empty control: no list is filled and no button handlers are attached, so
        /// neither completion path can fire.
        /// </summary>
        public override void startFunction()
        {
            this.ctrl = new ctrlPersonSelector();
            this.MainControl = this.ctrl;
        }
    }
}
