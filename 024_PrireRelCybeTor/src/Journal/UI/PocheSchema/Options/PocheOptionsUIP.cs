/*
 * Tool-context function M4006 that shows a ctrlPocheOptions control for a patient. It can only
 * start through the overload with arguments, which needs a non-null "patientObject" entry before
 * it builds the control and hooks the menu items. OK reports a Successful completion with empty
 * arguments when a callback is required and then closes; Cancel just closes.
 */
using System;

using PrireRel.CybeTor.Framework;

using PrireRel.CybeTor.Patient.DL;
namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Options
{
	public class PocheOptionsUIP : ToolContextUIPBase
	{
		private ctrlPocheOptions ctrl;
		private PatientObject _patient;
		public PocheOptionsUIP()
		{
			FunctionID = "M4006";
			FunctionName = "View Options";			
			setWrappingContext(enumUIPContext.Tool);
		}
		public override void startFunction()
		{
			base.startFunction ();
			// Without arguments there is no patient, so this overload always fails after the base
			// start.
			throw new UnableToStartUIPException(this, "M4006 requires a PatientObject");
		}

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);

			// The direct cast fails with InvalidCastException if the entry holds another type;
			// only a null value reaches the check below.
			_patient = (PatientObject)args["patientObject"];
			if (_patient == null)
			{
				throw new UnableToStartUIPException(this, "M4006 requires a PatientObject");
			}
			InitUIP(args);
		}

		private void InitUIP(FunctionArguments args)
		{
			ctrl = new ctrlPocheOptions();

			MainControl = ctrl;

			MenuItemApply = null;

			MenuItemOK.Click += new EventHandler(OnOKClick);
			MenuItemCancel.Click += new EventHandler(OnCancelClick);


		}
    

		private void OnCancelClick(object sender, EventArgs e)
		{
			Close();
		}


		private void OnOKClick(object sender, EventArgs e)
		{
			if (IsCallbackRequired)
			{
				
				FunctionArguments fargs = new FunctionArguments();

				FunctionCompleteEventArgs ea = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful,fargs);

				// The completion is raised before Close, so the caller is told before the function
				// shuts down.
				base.OnFunctionCompletion(this, ea);
			}
			Close();
		}
	}
}
