/*
 * Extends the input field UI process so that Save, after validation, parses the entered text and
 * pushes the diagnoses, interventions and materials as named arguments to the Tobasco destination
 * through OnObjectPush. A parse failure is logged, cancelCBM runs and the exception is rethrown,
 * so nothing is pushed.
 */
using System;
using System.Reflection;
using log4net;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.UI.InputField;

namespace PrireRel.CybeTor.Journal.UI.InputFieldEx
{
    public class InputFieldExUIP : InputFieldUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public InputFieldExUIP()
        {
            FunctionID = "M70EX";
            FunctionName = "Input field extended version";
        }

        public override void startFunction()
        {
            base.startFunction();
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
        }

        /// <summary>
        /// This override does not call the base handler, so saving here consists only of validating
        /// and notifying.
        /// </summary>
        protected override void buttonSave_Click(object sender, EventArgs e)
        {
            // Invalid input ends the click silently, without parsing or pushing.
            if (IsInputValid())
            {
                SendNotification();
            }
        }

        protected virtual void SendNotification()
        {
            log.Debug("Sending notifications to listners.");

            ParsedObjectModel item = null;

            try
            {
                // getCBMInstance comes before parsing, and cancelCBM in the catch block is its
                // counterpart when either step throws.
                getCBMInstance();
                item = ParseInputString();

                //Clear the input feild.
                clearInputField();
            }
            catch (Exception ex)
            {
                log.Fatal("Unable to parse journal entries", ex);
                cancelCBM();
                throw;
            }

            //Create the argument to send
            FunctionArguments arguments = new FunctionArguments();
            // Receivers look up the lists by these key strings, so renaming a key breaks them.
            arguments.Add("diagnoses", item.Diagnoses);
            arguments.Add("interventions", item.Interventions);
            arguments.Add("materials", item.Materials);
            OnObjectPush(this, new ObjectPushEventArgs((int)PushDestination.Tobasco, arguments));
        }
    }
}
