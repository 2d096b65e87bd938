/*
 * Shows a patient's prescriptions in a list and lets the user open, reuse or approve them.
 * startFunction requires a "patientObject" argument, builds the ctrlPrescriptionHistory control
 * and may narrow the list to one ordination. InitUIP then wires the control's events, and
 * InitUserControls fills the list and disables every action until something is selected. The
 * nested PrescriptionCLVFormat turns each PrescriptionObject into row text by matching column
 * header texts. Selection changes set which actions are enabled from the selection count, the
 * approval state and the user's roles. Open and reuse both launch the same editor function with
 * the selected prescription and the current patient.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using NullableTypes;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Drug.DL;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Medicine.UI.PrescriptionHistory
{
	public class PrescriptionHistoryUIP : PatientContextUIPBase
	{
    /// <summary>
    /// Created in startFunction and null before it, so InitUIP and every handler rely on
    /// startFunction having run with a patient argument.
    /// </summary>
    internal ctrlPrescriptionHistory userCtrl;

    private IPatient currPatient;

    /// <summary>
    /// When set, PopulateTheListView shows only the prescriptions linked to this ordination; null
    /// means the patient's whole history.
    /// </summary>
    private OrdinationObject currOrdination;

		public PrescriptionHistoryUIP()
		{
			this.FunctionID = "M160B";
			this.FunctionName = "Recept historik";
			this.userCtrl = null;
		}
		public override bool QueryClose()
		{
			return true;
		}
		public override void Dispose()
		{
			this.Dispose(true);
		}

    public override void OnUIPActivated()
    {
    }

    public override void startFunction()
    {
      // The history needs a patient, so the entry point without arguments always throws.
      throw new NotSupportedException("Recept historik cannot be invoked without arguments");
    }

    public override void startFunction(FunctionArguments args)
    {
      base.startFunction(args);

      // Config name for the list's column layout. With FunctionID "M160B", a "fromModule" value of
      // "ABC" gives "ABCM160B"; without that key the empty string is passed to the control
      // constructor.
      string lvsCSVconfigName = string.Empty;
      if (args.Contains("fromModule"))
      {
        lvsCSVconfigName = args["fromModule"].ToString() + base.FunctionID;
      }

      if (args.Contains("patientObject"))
      {
        // The control constructor stores the config name on the list and loads its column
        // configuration before the list is filled.
        this.userCtrl = new ctrlPrescriptionHistory(lvsCSVconfigName);
        this.MainControl = userCtrl;
        this.setWrappingContext(enumUIPContext.Patient);

        userCtrl.handOutButton.Visible = false;

        this.currPatient = args["patientObject"] as IPatient;

        if (args.Contains("ordinationObject"))
        {
          this.currOrdination = args["ordinationObject"] as OrdinationObject;

          // A "Header" argument replaces the group box title and hides both action buttons; it is
          // read only when an ordination was given.
          if (args.Contains("Header"))
          {
            this.userCtrl.groupBox1.Text = args["Header"] as string;
            this.userCtrl.handOutButton.Visible = false;
            this.userCtrl.reusePrescriptionButton.Visible = false;
          }
        }
        else
        {
          // Reset so a start without an ordination shows the full history even if an earlier start
          // set one.
          currOrdination = null;
        }

        // Runs last so the handlers and the list see the control, patient and ordination set
        // above.
        this.InitUIP();
      }
      else
      {
        throw new NotSupportedException("Recept historik cannot be invoked without a PatientObject");
      }
    }

    private void InitUIP()
    {

      // Provide the delegate for the eventhandlers
      userCtrl.handOutButton.Click += new EventHandler(this.OnHandOutInvoked);
      userCtrl.reusePrescriptionButton.Click += new EventHandler(this.OnReusePrescription);
      // The context menu item and row activation both go to OnShowPrescription.
      userCtrl.menuShowPrescription.Click += new EventHandler(this.OnShowPrescription);
      userCtrl.prescriptionHistoryCLV.ItemActivate += new EventHandler(this.OnShowPrescription);
      userCtrl.menuItemApprove.Click += new EventHandler(this.OnApproval);
      // Selection changes drive which actions are enabled; see OnSelectedIndexChange.
      userCtrl.prescriptionHistoryCLV.SelectedIndexChanged += new EventHandler(this.OnSelectedIndexChange);
      

      this.InitUserControls();
    }
    private void InitUserControls()
    {
      // The list is filled first, then all actions are disabled because nothing is selected yet.
      this.PopulateTheListView();
      userCtrl.handOutButton.Enabled = false;
      userCtrl.reusePrescriptionButton.Enabled = false;
      userCtrl.menuShowPrescription.Enabled = false;
      userCtrl.menuItemApprove.Enabled = false;
    }
    private void PopulateTheListView()
    {
      // Populate CLV with prescriptions for patient.
      userCtrl.prescriptionHistoryCLV.LoadColumnConfig();

      // Without an ordination, the data manager's list is bound directly. With one, a filtered
      // ArrayList is built and passed to Populate instead.
      if (currOrdination == null)
      {
        DataList prescriptionList = PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.GetDataList(new SingleFieldFilter("patientId", currPatient.EntityId));
        userCtrl.prescriptionHistoryCLV.Bind(prescriptionList, new PrescriptionCLVFormat());
      }
      else
      {
        ArrayList list = new ArrayList();
        // Filters by the ordination's PatientId rather than currPatient, and makes one extra
        // FindPrescriptionsOrdinations query per prescription.
        foreach (PrescriptionObject prescription in PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.GetDataList(new SingleFieldFilter("patientId", currOrdination.PatientId) ))
        {
          ArrayList ordList = PrireRel.CybeTor.Data.DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(prescription.Id);
          foreach (PrireRel.CybeTor.Drug.DL.OrdinationObject ord in ordList)
          {
            // A prescription is kept when any of its ordinations has the current ordination's Id;
            // break ends the scan so it is added at most once.
            if (ord.Id == this.currOrdination.Id)
            {
              list.Add(prescription);
              break;
            }
          }
        }
        userCtrl.prescriptionHistoryCLV.Populate(list, new PrescriptionCLVFormat());
      }
    }

    /// <summary>
    /// Row formatter; each data-manager lookup it makes runs once per row for each matching column.
    /// </summary>
    private class PrescriptionCLVFormat : ListViewFormat
    {
      #region GUIHelper functions
      /// <summary>
      /// Counts the ordinations linked to the prescription; three linked ordinations give "3".
      /// </summary>
      private string GetDrugTypesInPrescription(PrescriptionObject prescObj)
      {
        return DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(prescObj.Id).Count.ToString();
      }
      private string GetDrugsInPrescription(PrescriptionObject prescObj)
      {
        ArrayList ordinations = DataManagerFactory.PrescriptionDataManager.FindPrescriptionsOrdinations(prescObj.Id);

        string drugs = string.Empty;
        // Each new name goes in front, so ordinations A, B, C give "C,B,A"; no ordinations give
        // the empty string.
        foreach (OrdinationObject ordination in ordinations)
        {
          if (drugs != string.Empty)
          {
            drugs = ordination.DrugName + "," + drugs;
          }
          else
          {
            drugs = ordination.DrugName;
          }
        }
        return drugs;
      }
      private string GetLastEditedDentist(int dentistID)
      {
        // Looks the dentist up by the id converted to text; the direct cast requires the result to
        // be a DentistObject.
        DentistObject DentistObj = (DentistObject)(DataManagerFactory.DentistDataManager.GetObjectByID(dentistID.ToString()));
        return DentistObj.Initials;
      }
      private string GetMedcomStatus(PrescriptionObject prescObj)
      {
        Nullable<int> medcomID = prescObj.MedComId;
        return (medcomID.HasValue ? String.Empty : String.Empty);
      }
      private string GetPrescriptionApproverName(int? dentistID)
      {
        // The int? becomes text via ToString; the only caller passes it after checking that
        // ApprovedBy is not null.
        DentistObject DentistObj = DataManagerFactory.DentistDataManager.GetObjectByID(dentistID.ToString()) as DentistObject;

        return DentistObj.Name;
      }
      #endregion
      public override void Populate(CleverListViewItem CLVI)
      {
        PrescriptionObject prescObj = (PrescriptionObject)CLVI.Tag;
        System.Collections.ArrayList strList = new System.Collections.ArrayList();
        // Cells follow the order of the ListView's columns, matched case-insensitively by header
        // text; header "Modtager Apotek" lowers to "modtager apotek".
        foreach (System.Windows.Forms.ColumnHeader Col in this.ListView.Columns)
        {
          switch (Col.Text.ToLower())
          {
            case "recept dato":
              strList.Add(prescObj.Documented.ToShortDateString());
              break;
            case "modtager apotek":
              strList.Add(prescObj.PharmacyName);
              break;
            case "antal præparater":
              strList.Add(GetDrugTypesInPrescription(prescObj));
              break;
            case "præparatliste":
              strList.Add(GetDrugsInPrescription(prescObj));
              break;
            case "medcom":
              strList.Add(GetMedcomStatus(prescObj));
              break;
            case "printet":
              // "Ja" when Printed is set, otherwise "Nej".
              strList.Add(prescObj.Printed != null ? "Ja" : "Nej");
              break;
            case "rettet":
              strList.Add(prescObj.Documented.ToShortDateString());
              break;
            case "rettet af":
              strList.Add(GetLastEditedDentist(prescObj.DocumentedBy));
              break;
            case "godkendt":
              // Empty cell when not approved; otherwise the approval value's default string form.
              if (prescObj.Approved != null)
              {
                strList.Add(prescObj.Approved.ToString());
              }
              else
              {
                strList.Add(string.Empty);
                
              }
              break;
            default:
              // Headers "Behandler ID" and "Godkendt af" both show the approver's name; any other
              // unmatched header adds no cell.
              if (Col.Text.ToLower() == "Behandler ID".ToLower() || Col.Text.ToLower() == "Godkendt af".ToLower())
              {
                if (prescObj.ApprovedBy != null)
                {
                  strList.Add(GetPrescriptionApproverName(prescObj.ApprovedBy));                  
                }
                else
                {
                  strList.Add(string.Empty);
                }
              }
              break;
          }
        }
        CLVI.Populate(strList);
      }
    }

    private void OnSelectedIndexChange(object sender, System.EventArgs e)
    {
      // enable if the right index count is selected
      if (userCtrl.prescriptionHistoryCLV.SelectedItems.Count == 1)
      {
        userCtrl.menuShowPrescription.Enabled = true;
        userCtrl.handOutButton.Enabled = true;
        userCtrl.reusePrescriptionButton.Enabled = true;
      }
      else
      {
        userCtrl.menuShowPrescription.Enabled = false;
        userCtrl.handOutButton.Enabled = false;
        userCtrl.reusePrescriptionButton.Enabled = false;
      }

      //accounting, Admin and assistant should be allowed to do approval
      bool bDisable = false;

      // For these roles, the approve item is enabled only when at least one item is selected and
      // no selected item already has an Approved date.
      if (this.LoggedUserProfile.IsInRole(enumUserRoles.Admin) ||
        this.LoggedUserProfile.IsInRole(enumUserRoles.Accounting) ||
        this.LoggedUserProfile.IsInRole(enumUserRoles.Assistant) ||
        this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
      {
        // bDisable starts true when nothing is selected, and the loop sets it true at the first
        // approved item.
        bDisable = userCtrl.prescriptionHistoryCLV.SelectedItems.Count > 0 ? false : true;
        foreach (ListViewItem selectedItemInTheList in userCtrl.prescriptionHistoryCLV.SelectedItems)
        {
          Nullable<DateTime> nullableDateTime = (selectedItemInTheList.Tag as PrescriptionObject).Approved;
          if (nullableDateTime.HasValue)
          {
            bDisable = true;
            break;
          }
        }
        userCtrl.menuItemApprove.Enabled = !bDisable;
      }
      else
      {
        // Other roles can never approve. Instead, the hand-out state set above is replaced: it is
        // enabled when at least one item is selected and none is approved. Two unapproved items
        // therefore enable hand-out while show and reuse stay disabled.
        userCtrl.menuItemApprove.Enabled = false;

        bDisable = userCtrl.prescriptionHistoryCLV.SelectedItems.Count > 0 ? false : true;
        foreach (ListViewItem selectedItemInTheList in userCtrl.prescriptionHistoryCLV.SelectedItems)
        {
          Nullable<DateTime> nullableDateTime = (selectedItemInTheList.Tag as PrescriptionObject).Approved;
          if (nullableDateTime.HasValue)
          {
            bDisable = true;
            break;
          }
        }

        userCtrl.handOutButton.Enabled = !bDisable;
      }
    }

    /// <summary>
    /// Build prescription handout function arguments and launch a prescription handout editor
    /// </summary>
    private void OnHandOutInvoked(object sender, EventArgs e)
    {

    }

    /// <summary>
    /// Build and launch a PrescriptionEditor function, passing a PrescriptionObject to the function for editing
    /// </summary>
    private void OnReusePrescription(object sender, EventArgs e)
    {
      // Same launch as OnShowPrescription plus cloneMode. SelectedItems[0] needs a selection, and
      // the reuse button is enabled only with exactly one item.
      LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M160B1", false, null);
      eventArgs.FuncArgs["prescriptionObject"] = userCtrl.prescriptionHistoryCLV.SelectedItems[0].Tag;
			// Use the PatientObject we already have. Fight the 15 minute rule for saving HRef IDs.
      eventArgs.FuncArgs["patientObject"] = this.currPatient;
      eventArgs.FuncArgs["cloneMode"] = true;
      this.OnFunctionLaunchRequest(this, eventArgs);
    }

    private void OnShowPrescription(object sender, EventArgs e)
    {
      LaunchFunctionEventAgrs eventArgs = new LaunchFunctionEventAgrs("M160B1", false, null);
      // Reached from ItemActivate and from the menu item; the menu item is enabled only for a
      // single selection.
      eventArgs.FuncArgs["prescriptionObject"] = userCtrl.prescriptionHistoryCLV.SelectedItems[0].Tag;
			// Use the PatientObject we already have. Fight the 15 minute rule for saving HRef IDs.
      eventArgs.FuncArgs["patientObject"] = this.currPatient;
      
      // Read-only is requested only when the prescription is approved and the user holds none of
      // the four roles allowed to approve; otherwise the key stays unset.
      if ((userCtrl.prescriptionHistoryCLV.SelectedItems[0].Tag as PrescriptionObject).Approved.HasValue && !this.LoggedUserProfile.IsInRole(enumUserRoles.Admin) &&
        !this.LoggedUserProfile.IsInRole(enumUserRoles.Accounting) &&
        !this.LoggedUserProfile.IsInRole(enumUserRoles.Assistant) &&
        !this.LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
      {
        eventArgs.FuncArgs["readOnlyMode"] = true;
      }

      this.OnFunctionLaunchRequest(this, eventArgs);
    }

    private void OnKeyUp(object sender, System.Windows.Forms.KeyEventArgs e)
    {
      // If Enter is pressed, act as though the user clicked the View Prescription button
      if (e.KeyCode == System.Windows.Forms.Keys.Return &&
          userCtrl.prescriptionHistoryCLV.SelectedItems.Count == 1 )
      {
        // Passes a null sender and null args, which OnShowPrescription does not read.
        this.OnShowPrescription(null, null);
      }
    }
    private void OnApproval(object sender, System.EventArgs e)
    {
      PrescriptionObject prescriptionToBeUpdated;
      // Each selected prescription is stamped with the current time and the logged-in user's id,
      // then passed to Update one at a time. An exception from Update ends the loop after the
      // earlier items were already passed.
      foreach (ListViewItem selectedItemInTheList in userCtrl.prescriptionHistoryCLV.SelectedItems)
      {
        prescriptionToBeUpdated = selectedItemInTheList.Tag as PrescriptionObject;
        prescriptionToBeUpdated.Approved = DateTime.Now;
        prescriptionToBeUpdated.ApprovedBy = this.LoggedUserProfile.UserId;
        DataManagerFactory.PrescriptionDataManager.Update(prescriptionToBeUpdated);
      }
    }
  }
}
