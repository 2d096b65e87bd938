/*
 * Handles the editing side of the first development chart page: which visit column (A1 to D1) may
 * be edited, checking a visit before it is saved, and passing button and combo box actions on to
 * the On... methods. AllowVisitationEdit switches one visit's checkbox column and date picker on
 * or off across the checkbox arrays, and IsValid checks that visit's date and then its four
 * sections, stopping at the first problem and marking it with the shared error provider. The edit
 * button's enabled state is written both by SelectedVisitCanBeEdited and by EnableVisitEditing, so
 * whichever sets it last decides.
 */
#nullable disable
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Controls;
using DevelopmentSchema = PrireRel.ObdeRa.Child.BM.DevelopmentSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
	/// <summary>
	/// Summary description for ctrlDevChartPage1.
	/// </summary>
	public partial class ctrlDevChartPage1 : PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart.DevChartPageBase
	{
		#region "Controls & variables"


		/// <summary>
		/// Has no backing field: the value lives in buttonEdit.Enabled, so a later
		/// EnableVisitEditing assignment also changes what this returns.
		/// </summary>
		public bool SelectedVisitCanBeEdited 
		{
			get { return this.buttonEdit.Enabled; }
			set { this.buttonEdit.Enabled = value; }
		}

		/// <summary>
		/// The enum value is used directly as the checkbox column index, so the enum order must
		/// match the array columns; only that one column is toggled and other visits' columns keep
		/// their state.
		/// </summary>
		private void enableCheckBoxColumn(DevelopmentSchema.enumVisitationType visType, bool enabled)
		{
			int columnIndex = (int)visType;

			foreach (Control child in UIHelper.GetControlsOfType(this, typeof(ctrlCheckBoxArray)))
			{
				ctrlCheckBoxArray cba = (ctrlCheckBoxArray)child;

				cba.getCheckBoxItem(columnIndex).Enabled = enabled;
			}
		}

		/// <summary>
		/// Order matters here: the per-array overload runs first, then each section's normal
		/// handler is replayed, and only then is the column itself enabled or disabled.
		/// </summary>
		public void AllowVisitationEdit(DevelopmentSchema.enumVisitationType visit, bool allow)
		{
			foreach (Control child in UIHelper.GetControlsOfType(this, typeof(ctrlCheckBoxArray)))
			{
				ctrlCheckBoxArray cbaChild = (ctrlCheckBoxArray)child;
				AllowVisitationEdit(cbaChild, visit, allow);
			}

			// Passes this visit's column through the same handlers a check change on each
			// section's normal array uses, so each section panel is handled for the current check
			// state without user input.
			ArrayEventArgs ev = new ArrayEventArgs();
			ev.ElementIndex = (int) visit;
			cbaReflexesNormal_ArrayCheckedChange(cbaReflexesNormal, ev);
			cbaHeadNormal_ArrayCheckedChange(cbaHeadNormal, ev);
			cbaSkinAndNavelNormal_ArrayCheckedChange(cbaSkinAndNavelNormal, ev);
			cbaMotorSkillsNormal_ArrayCheckedChange(cbaMotorSkillsNormal, ev);

			enableCheckBoxColumn(visit, allow);
			// Visits outside A1 to D1 only get the checkbox changes above; no date picker is
			// touched.
			switch (visit)
			{
				case DevelopmentSchema.enumVisitationType.A1:
					
                    this.simpleDateTimePickerVisitationDateA1.Enabled = allow ;
                    // An empty picker is filled with the current date and time only when editing
                    // is allowed; an existing date is kept, and disallowing leaves the value as it
                    // is.
                    if (allow && this.simpleDateTimePickerVisitationDateA1.Text.Equals("")) this.simpleDateTimePickerVisitationDateA1.Value = DateTime.Now;
                    break;
				case DevelopmentSchema.enumVisitationType.B1:
					this.simpleDateTimePickerVisitationDateB1.Enabled = allow;
                    if (allow && this.simpleDateTimePickerVisitationDateB1.Text.Equals("")) this.simpleDateTimePickerVisitationDateB1.Value = DateTime.Now;
                    break;
				case DevelopmentSchema.enumVisitationType.C1:
                    this.simpleDateTimePickerVisitationDateC1.Enabled = allow;
                    if (allow && this.simpleDateTimePickerVisitationDateC1.Text.Equals("")) this.simpleDateTimePickerVisitationDateC1.Value = DateTime.Now;
                    break;
				case DevelopmentSchema.enumVisitationType.D1:
                    this.simpleDateTimePickerVisitationDateD1.Enabled = allow;
                    if (allow && this.simpleDateTimePickerVisitationDateD1.Text.Equals("")) this.simpleDateTimePickerVisitationDateD1.Value = DateTime.Now;
                    break;
				default:
					break;
			}

		}

		/// <summary>
		/// Checks run in a fixed order (date, reflexes, head, skin and navel, motor skills) and
		/// return false at the first failure, so at most one error is shown per call.
		/// </summary>
		public bool IsValid(DevelopmentSchema.enumVisitationType visType)
		{
			// The error provider is cleared before each validation run, so any error icons from
			// an earlier run are gone.
			devChartErrorProvider.Clear();
			int columnIndex = (int)visType;

			SimpleDateTimePicker cbaVisDate = null;

			switch (visType)
			{
				case DevelopmentSchema.enumVisitationType.A1:
					cbaVisDate = this.simpleDateTimePickerVisitationDateA1;
					break;
				case DevelopmentSchema.enumVisitationType.B1:
					cbaVisDate = this.simpleDateTimePickerVisitationDateB1;
					break;
				case DevelopmentSchema.enumVisitationType.C1:
					cbaVisDate = this.simpleDateTimePickerVisitationDateC1;
					break;
				case DevelopmentSchema.enumVisitationType.D1:
					cbaVisDate = this.simpleDateTimePickerVisitationDateD1;
					break;
			}

			// Empty text is checked before the parsed value; a picker with text whose DateTime is
			// DateTime.MinValue gets the separate date format message instead.
			if (cbaVisDate.Text.Equals(""))
			{
				devChartErrorProvider.SetError(cbaVisDate, "Mangler at udfylde");
				return false;
			}

			DateTime visDate = cbaVisDate.DateTime;
			// The future check compares against DateTime.Today, midnight at the start of the
			// current day, so any value later than that midnight is rejected.
			if (visDate == DateTime.MinValue)
			{
				devChartErrorProvider.SetError(cbaVisDate, "Besøgsdato skal angives som DD MM ÅÅ.");
				return false;
			}
			else if (visDate.CompareTo(DateTime.Today) > 0)
			{
				devChartErrorProvider.SetError(cbaVisDate, "Besøgsdatoen må ikke være i fremtiden");
				return false;
			}

			// Reflexer

			if (ShowByVisitationType(cbaReflexesNormal, visType) && cbaReflexesNormal.getCheckBoxItem(columnIndex).Checked == false)
			{
				// Reached only when the section's normal box is shown for this visit and
				// unchecked; the && chain stops at the first ShowAndChecked that returns false,
				// and only if every call returns true is the error set on the section label.
				if (ShowAndChecked(cbaReflexesSuckling, visType)
					&& ShowAndChecked(cbaReflexesSearching, visType)
					&& ShowAndChecked(cbaReflexesWalking, visType)
					&& ShowAndChecked(cbaReflexesCreeping, visType)
					&& ShowAndChecked(cbaReflexesGrasping, visType)
					&& ShowAndChecked(cbaReflexesMoro, visType)
					&& ShowAndChecked(cbaReflexesBabinski, visType))
				{
					devChartErrorProvider.SetError(validatingReflexesLabel, "Mangler at udfylde");

					return false;
				}
			}

			// hoved

			if (ShowByVisitationType(cbaHeadNormal, visType) && cbaHeadNormal.getCheckBoxItem(columnIndex).Checked == false)
			{
				// Same rule as the reflexes section, applied to the head arrays with the head
				// normal box as the gate.
				if (ShowAndChecked(cbaHeadLargeFontanelle, visType)
					&& ShowAndChecked(cbaHeadSymmetric, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayHeadBagesteFontanelle, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayHeadClavikelfraktur, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayHeadHaematom, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayHeadKraniefurer, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayHeadTorticollis, visType)
					&& ShowAndChecked(cbaHeadCraniotabes, visType))
				{
					devChartErrorProvider.SetError(validatingHeadLabel, "Mangler at udfylde");

					return false;
				}
			}

			// Hud og navle

			if (ShowByVisitationType(cbaSkinAndNavelNormal, visType) &&
				cbaSkinAndNavelNormal.getCheckBoxItem(columnIndex).Checked == false)
			{
				// Same rule again for the skin and navel arrays.
				if (ShowAndChecked(cbaSkinNavelNavel, visType)
					&& ShowAndChecked(checkBoxArraySkinNavelSkinAndDiaperRegion,visType)
					&& ShowAndChecked(cbaSkinNavelColours, visType)
					&& ShowAndChecked(cbaSkinNavelDrySkin, visType)
					&& ShowAndChecked(cbaSkinNavelEczema, visType)
					&& ShowAndChecked(ctrlCheckBoxArraySkinNavelGulsot, visType)
					&& ShowAndChecked(ctrlCheckBoxArraySkinNavelHaemangiom, visType)
					&& ShowAndChecked(ctrlCheckBoxArraySkinNavelTroeske, visType)
					&& ShowAndChecked(cbaSkinNavelCradleCap ,visType ))
				{
					devChartErrorProvider.SetError(validatingSkinAndNavelLabel, "Mangler at udfylde");

					return false;
				}
			}

			// Motorisk udvikling

			if (ShowByVisitationType(cbaMotorSkillsNormal, visType) &&
				cbaMotorSkillsNormal.getCheckBoxItem(columnIndex).Checked == false)
			{
				// Same rule for the motor skill arrays; this is the last section checked.
				if (ShowAndChecked(cbaMotorSkillsHoldHeadInPos, visType)
					&& ShowAndChecked(cbaMotorSkillRaisesHeadInShoulderStomachPos, visType)
					&& ShowAndChecked(cbaMotorSkillRestOnStrechedArmsInStomachPos, visType)
					&& ShowAndChecked(cbaMotorSkillRollsOverFromStomachToBack, visType)
					&& ShowAndChecked(cbaMotorSkillRollsOverFromBackToStomach, visType)
					&& ShowAndChecked(cbaMotorSkillPullOneSelfbyArms, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands, visType)
					&& ShowAndChecked(cbaMotorSkillStandOnFlatFoot, visType)
					&& ShowAndChecked(cbaMotorSkillSitsSteadilyWithoutSupport, visType)
					&& ShowAndChecked(cbaMotorSkillIsPreparingToCrawl, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayMotorSkillsTonis, visType)
					&& ShowAndChecked(ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting, visType)
					&& ShowAndChecked(cbaMotorSkillIsPreparingToStandWithSupport, visType))
				{
					devChartErrorProvider.SetError(validatingMotorSkillsLabel, "Mangler at udfylde");

					return false;
				}

			}

			// Reached only when the date passed all three checks and none of the four sections set
			// an error.
			return true;
		}

		/// <summary>
		/// These labels are the anchors IsValid attaches section errors to; emptying their text
		/// leaves only the error icon visible.
		/// </summary>
		internal void setValidatingLabels()
		{
			this.validatingHeadLabel.Text = "";
			this.validatingMotorSkillsLabel.Text = "";
			this.validatingReflexesLabel.Text = "";
			this.validatingSkinAndNavelLabel.Text = "";
		}


		/// <summary>
		/// Always validates visit A1, whatever visit is selected; the result is discarded and
		/// e.Cancel is not set, so focus is never held and only error icons appear.
		/// </summary>
		private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			this.IsValid(DevelopmentSchema.enumVisitationType.A1);
		}

		/// <summary>
		/// Combo indices 0 to 3 map to A1 to D1; any other index, including -1 when nothing is
		/// selected, does nothing.
		/// </summary>
		private void buttonEdit_Click(object sender, System.EventArgs e)
		{
			switch (cmbVisitationToEdit.SelectedIndex)
			{
				case 0: OnEditVisitation(DevelopmentSchema.enumVisitationType.A1); break;					
				case 1: OnEditVisitation(DevelopmentSchema.enumVisitationType.B1); break;					
				case 2: OnEditVisitation(DevelopmentSchema.enumVisitationType.C1); break;					
				case 3: OnEditVisitation(DevelopmentSchema.enumVisitationType.D1); break;					
			}
		}

		#region --- Public procedures ---

		public delegate void EditVisitationEventHandler(DevelopmentSchema.enumVisitationType visitation);

		/// <summary>
		/// Setting this enables or disables both the visit combo box and the edit button together,
		/// and stores the flag that the getter returns.
		/// </summary>
		public bool EnableVisitEditing
		{
			set
			{
				_boolAllowVisitationEdit = value;

				this.cmbVisitationToEdit.Enabled = _boolAllowVisitationEdit;
				this.buttonEdit.Enabled = _boolAllowVisitationEdit;
			}
			get
			{
				return _boolAllowVisitationEdit;
			}
		}

		#endregion
	
		#endregion

		/// <summary>
		/// Forwards straight to OnSaveVisitation; IsValid is not called from this handler.
		/// </summary>
		private void buttonSave_Click(object sender, System.EventArgs e)
		{
			OnSaveVisitation();
		}

		private void buttonReset_Click(object sender, System.EventArgs e)
		{
			OnResetVisitation();
		}

		/// <summary>
		/// Uses the same index-to-visit mapping as buttonEdit_Click, but only reports the
		/// selection; editing starts on the button click.
		/// </summary>
		private void cmbVisitationToEdit_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			switch (cmbVisitationToEdit.SelectedIndex)
			{
				case 0: OnVisitationSelectedForEditing(DevelopmentSchema.enumVisitationType.A1); break;					
				case 1: OnVisitationSelectedForEditing(DevelopmentSchema.enumVisitationType.B1); break;					
				case 2: OnVisitationSelectedForEditing(DevelopmentSchema.enumVisitationType.C1); break;					
				case 3: OnVisitationSelectedForEditing(DevelopmentSchema.enumVisitationType.D1); break;					
			}
		}
		
		/// <summary>
		/// The four normal handlers differ only in the panel they pass; AllowVisitationEdit also
		/// calls them directly with a built ArrayEventArgs.
		/// </summary>
		private void cbaReflexesNormal_ArrayCheckedChange(System.Object sender, ArrayEventArgs e)
		{
			StandardCheckedChangeHandling(sender, e, panelReflexes);
		}

		private void cbaHeadNormal_ArrayCheckedChange(System.Object sender, ArrayEventArgs e)
		{
			StandardCheckedChangeHandling(sender, e, panelHead);
		}

		private void cbaSkinAndNavelNormal_ArrayCheckedChange(System.Object sender, ArrayEventArgs e)
		{
			StandardCheckedChangeHandling(sender, e, panelSkinAndNavel);
		}

		private void cbaMotorSkillsNormal_ArrayCheckedChange(System.Object sender, ArrayEventArgs e)
		{
			StandardCheckedChangeHandling(sender, e, panelMotorik);
		}

		/// <summary>
		/// Clears only the four date picker errors; section label errors stay until IsValid clears
		/// the whole provider.
		/// </summary>
		internal void ClearErrors()
		{
			this.devChartErrorProvider.SetError(this.simpleDateTimePickerVisitationDateA1, "");
			this.devChartErrorProvider.SetError(this.simpleDateTimePickerVisitationDateB1, "");
			this.devChartErrorProvider.SetError(this.simpleDateTimePickerVisitationDateC1, "");
			this.devChartErrorProvider.SetError(this.simpleDateTimePickerVisitationDateD1, "");
		}
	}
}
