using System;
using System.Windows.Forms;

using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.Interfaces;
using PrireRel.Controls;
using PrireRel.Framework;
using Statics = PrireRel.CybeTor.Framework.Statics;

namespace PrireRel.CybeTor.Medicine.UI.MedicineOverview
{
	/// <summary>
	/// This UI Processor of the Medicine Overview Module
	/// </summary>
	public class MedicineOverviewUIP : PatientContextUIPBase
	{
		/// <summary>
		/// The overview shows no data of its own. It hosts the two child functions M160A and M160B
		/// inside the panels of this control.
		/// </summary>
		private ctrlMedicineOverview ctrl;
		/// <summary>
		/// Guid of the M160A instance this overview launched, taken from LaunchedGuid after the
		/// launch request.
		/// </summary>
		private Guid GUIDm160A;
		private Guid GUIDm160B;

		#region Constructor

		/// <summary>
		/// Basic Constructor
		/// </summary>
		public MedicineOverviewUIP()
		{
			// M160B receives this ID as "fromModule", so it can tell it was opened from the
			// overview.
			FunctionID = "M160";
			FunctionName = "Medicinoversigt";
		}

		#endregion

		#region IUIProcessor Members

		/// <summary>
		/// Close this UIP
		/// </summary>
		public override void Close()
		{
			base.Close();
		}

		/// <summary>
		/// Dispose this UIP
		/// </summary>
		public override void Dispose()
		{
			Dispose(true);
		}

		/// <summary>
		/// Dispose with flag
		/// </summary>
		/// <param name="disposing"></param>
		public override void Dispose(bool disposing)
		{
			base.Dispose(disposing);
		}
		
		/// <summary>
		/// Start this UIP function
		/// </summary>
		public override void startFunction()
		{
			//Do Nothing
		}

		/// <summary>
		/// Start this UIP function with args.
		/// Note: the Patient object is required within the args
		/// </summary>
		/// <param name="args"></param>
		public override void startFunction(FunctionArguments args)
		{
			//Check required args
			if (args.Contains("patientObject") == false)
			{
				// The check runs before base.startFunction, so nothing is set up when the patient
				// is missing.
				throw new NotSupportedException("Medicin oversigt cannot be invoked without a PatientObject");
			}

			//Get required args
			IPatient tempObj = args["patientObject"] as IPatient;

			//Move logic from base class
			base.startFunction(args);
			
			this.IsDirty = false;

			// create the UI instance
			ctrl = new ctrlMedicineOverview();
			// MainControl is set before the children are launched, because their viewports are
			// panels of this control.
			MainControl = ctrl;
			setWrappingContext(enumUIPContext.Patient);

			// M160A is launched into the upper panel and receives the same patient object as this
			// overview.
			LaunchFunctionEventAgrs args1 = new LaunchFunctionEventAgrs("M160A", false, null, null);
			args1.ViewPort = ctrl.panelM160A;//subscribe to get the data.
			args1.FuncArgs["patientObject"] = tempObj;
			OnFunctionLaunchRequest(this, args1);
			GUIDm160A = args1.LaunchedGuid;

			LaunchFunctionEventAgrs args2 = new LaunchFunctionEventAgrs("M160B", false, null, null);
			args2.ViewPort = ctrl.panelM160B;//subscribe to get the data.
			args2.FuncArgs["patientObject"] = tempObj;
			// Only M160B gets "fromModule". Its value is "M160".
			args2.FuncArgs["fromModule"] = this.FunctionID;
			OnFunctionLaunchRequest(this, args2);
			GUIDm160B = args2.LaunchedGuid;

			//Setup the menu items
			MenuItemPrint.Click	+= new EventHandler(OnPrint);


			//Do not have these UI components
			MenuItemSave.Enabled = false;
			// This screen has nothing to save, delete or create, so printing is its only active
			// menu action.
			MenuItemDelete.Enabled = false;
			MenuItemCreate.Enabled = false;
		}

		/// <summary>
		/// Allow the UIP to do anything before closing.
		/// </summary>
		/// <returns></returns>
		public override bool QueryClose()
		{
			return true;
		}

		/// <summary>
		/// Do something with the activation of this UIP
		/// </summary>
		public override void OnUIPActivated()
		{
			base.OnUIPActivated();
		}

		#endregion

		#region Menu events

		private void OnPrint(object sender, EventArgs e)
		{
			// Get the active form

			Form activeForm = this.WrapperWindow;//Find the form;
			// With no wrapper window there is nothing to print, and the click does nothing.
			if (activeForm != null)  
			{  
                PrintTools.PrintForm(activeForm, Statics.StyleSheetFileName);
			}

		}
		#endregion
	}

}//end Namespace
