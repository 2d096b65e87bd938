/*
 * Hosts a patient-scoped history list as a UIP function that must be started with
 * FunctionArguments. The start reads an optional property filter, builds ctrlHistory through Init,
 * applies an optional list configuration name, sets the patient wrapping context and takes the
 * patient from the arguments. PrepareData then loads history rows filtered by that patient's
 * entity id, and also by property id when a filter was given. The control's print menu item is
 * wired back here and prints the list headed with the patient's formatted CPR.
 */
using System;
using System.Windows.Forms;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Framework;
using PrireRel.Framework;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.History.UI
{
	public class HistoryUIP : PatientContextUIPBase
	{
		private ctrlHistory controlHistory;
		private DataList dl;
		private IPatient patient;
		/// <summary>
		/// Stays null when no filter argument is passed; the same value decides both the control
		/// layout in Init and the extra property filter in GetDataList.
		/// </summary>
		private string filterHistoryPropertyId;

		#region constructor
		public HistoryUIP()
		{
			this.FunctionID = "M650";
			this.FunctionName = "History";
		}
		#endregion

		/// <summary>
		/// Must run before anything touches controlHistory, since the control is created here; it
		/// also resets IsDirty and hooks the print handler to this instance.
		/// </summary>
		private void Init(string filter)
		{
			this.IsDirty = false;
			this.controlHistory = new ctrlHistory(filter);
			this.MainControl = controlHistory;

			//If there is a filter passed in the arguments the history control will occipy the
			//whole user control and not just the top part.
			if (filter != null)
			{
				this.controlHistory.Dock = DockStyle.Fill; 
			}

			// Register event handlers
			this.controlHistory.menuItemPrint.Click +=new System.EventHandler(this.menuItemPrint_Click);
		}

		#region UIPBase overrides
		public override void startFunction()
		{
			// The parameterless start is refused because the patient and options reach this
			// function only through FunctionArguments.
			throw new UnableToStartUIPException("parameters required for M650");
		}

		public override void startFunction(FunctionArguments args)
		{
			if(args.Contains("filterHistoryPropertyId"))
			{
				this.filterHistoryPropertyId = (string)args["filterHistoryPropertyId"];
			}

			// Initialize UI
			Init(this.filterHistoryPropertyId);

            // Runs after Init because clvHistory belongs to the control that Init creates.
            if (args.Contains("LV.ConfigName"))
            {
                controlHistory.clvHistory.ConfigName = args["LV.ConfigName"].ToString();
            }

			//Set new context wrapper
			this.setContextWrapper(enumUIPContext.Patient);

			// We should fill in values from the case the function was started from
			if (args.Contains("patientObject"))
			{
				// GetDataList reads patient.EntityId and the print handler reads
				// patient.PersonCpr, so both rely on patientObject having been supplied.
				this.patient = (IPatient) args["patientObject"];
			}

			// Called last so that the filter and the patient are both set before the query is
			// built.
			this.PrepareData();
		}

		public override void Dispose()
		{
			// The history control is disposed first, then the base UIP.
			this.controlHistory.Dispose();
			base.Dispose();
		}

		#endregion
        
		internal void setContextWrapper(enumUIPContext context)
		{
			this.setWrappingContext(context);
		}
  
		public void PrepareData()
		{
			// HistoryViewFormat maps each column header text to a HistoryObject field; the fetched
			// list is kept in dl and bound to the list view.
			this.controlHistory.clvHistory.ListViewFormat = new HistoryViewFormat();
			this.dl = this.GetDataList();
			this.controlHistory.clvHistory.DataList = this.dl;
		}

		internal DataList GetDataList()
		{
			// Builds the patient filter: entity id from the patient, entity type fixed at 1, plus
			// property id only when a filter was given, so an unfiltered start returns every
			// history row for the patient.
			DataFilterList dflist = new DataFilterList();
			dflist.Add(new SingleFieldFilter("entityId", this.patient.EntityId));
			dflist.Add(new SingleFieldFilter("entityType", 1));
			if(this.filterHistoryPropertyId != null)
			{
				dflist.Add(new SingleFieldFilter("propertyId", this.filterHistoryPropertyId));
			}
			return DataManagerFactory.HistoryDataManager.GetDataList(dflist);
		}

		#region EventHandlers

		/// <summary>
		/// Returns false only when IsDirty is true and the user answers anything but Yes; otherwise
		/// closing goes ahead without a prompt.
		/// </summary>
		public override bool QueryClose()
		{
			// Prompt to confirm close if data has changed on the screen
			if ((this.IsDirty == true)
				&& (MessageBox.Show(this.WrapperWindow, "Close without saving?", "Confirmation",
				MessageBoxButtons.YesNo) != DialogResult.Yes))
			{
				return false;
			}

			return true;
		}

		private void menuItemPrint_Click(object sender, System.EventArgs e)
		{
			// Patient Information
			string userDescription = "CPR: " + Formatter.MassageCPRString(this.patient.PersonCpr);
			// Passes the logged-in user name, this function's name and the CPR line to the list's
			// own print routine.
			this.controlHistory.clvHistory.Print(this.LoggedUserProfile.UserName, 
				this.FunctionName, userDescription, true, true); 
		}
		#endregion
	}
}
