/*
 * Moves a basic school data record between its object and the fields of a Windows Forms control,
 * and keeps some groups of check boxes consistent while the user edits. fillGUI copies the record
 * into text boxes, check boxes and date pickers, turning the creator and last editor ids into
 * initials. fillDataObj copies the fields back into the same object instance and returns it. On
 * the way in, null flags and dates equal to DateTime.MinValue mean no value; on the way out,
 * indeterminate check boxes and pickers at MinValue mean no value, so such fields keep what they
 * held before. The Save and ContentChanged events pass the save button click and the watcher's
 * change notice on to subscribers.
 */
namespace PrireRel.ObdeRa.Child.UI.School.BasicSchoolData {
	using System;
	using System.Windows.Forms;
	using PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema;
	using PrireRel.General;
	using PrireRel.ObdeRa.Data;

	public partial class BasicSchoolDataControl : System.Windows.Forms.UserControl {
		/// <summary>
		/// Raised with the save button as sender on each click; the click handler calls Invoke
		/// directly, so a subscriber has to be attached before the first click.
		/// </summary>
		internal event System.EventHandler Save;
		/// <summary>
		/// Relays guiWatcher1's change notice with that watcher's sender and arguments; as with
		/// Save, a subscriber must be attached before the first notice arrives.
		/// </summary>
		internal event System.EventHandler ContentChanged;
		private void buttonSave_Click(object sender, System.EventArgs e) {
			Save.Invoke(sender, e);
		}

		private void guiWatcher1_ContentChanged(object sender, EventArgs e) {
			ContentChanged.Invoke(sender, e);
		}

		/// <summary>
		/// Enables the save button exactly when hasContentChanged is true, e.g. (record, false)
		/// disables it and (record, true) enables it; with a null obj the button keeps its current
		/// state whatever the flag says.
		/// </summary>
		internal void ConfigureSchemaSaveOption(BasicSchoolDataObject obj, bool hasContentChanged) {
			if (obj != null) {
				if (hasContentChanged == true) {
					this.buttonSave.Enabled = true;
				} else {
					this.buttonSave.Enabled = false;
				}
			}
		}

		/// <summary>
		/// Presets the class level text before a record is loaded; a null or empty argument leaves
		/// the text box as it was, so this method cannot clear the field.
		/// </summary>
		internal void initializeGUI(String classLevel) {
			if (classLevel != null && classLevel.Length > 0) {
				this.textBoxClassLevel.Text = classLevel;
			}
		}

		/// <summary>
		/// obj must not be null, because its SchemaCreatedBy is read first. Controls are
		/// overwritten only where the record holds a value; a null flag or a MinValue date leaves
		/// that control as it was, so controls the record does not cover keep their earlier
		/// contents.
		/// </summary>
		internal void fillGUI(BasicSchoolDataObject obj) {
			// The cast yields null when the lookup returns null, and the test below turns that
			// into "?" plus a logged warning; a returned object of another type makes the cast
			// throw InvalidCastException.
			DentistObject dentist = (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(obj.SchemaCreatedBy);
			if (dentist == null) {
				log.Warn("No dentist found for id " + obj.SchemaCreatedBy);
				LabelSchoolBasicDataCreatedByValue.Text = "?";
			} else {
				LabelSchoolBasicDataCreatedByValue.Text = dentist.Initials;
			}
			// Shown as two-digit day, two-digit month and four-digit year joined by hyphens, the
			// same format as the last change date below.
			LabelSchoolBasicDataCreatedDateValue.Text = obj.SchemaCreatedDate.ToString("dd-MM-yyyy");
			// DocumentedBy is turned into a string before the lookup, whereas SchemaCreatedBy is
			// passed as is; both then follow the same null-to-"?" rule.
			dentist = (DentistObject) DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());
			if (dentist == null) {
				log.Warn("No dentist found for id " + obj.DocumentedBy);
				LabelSchoolBasicDataChangedByValue.Text = "?";
			} else {
				LabelSchoolBasicDataChangedByValue.Text = dentist.Initials;
			}
			LabelSchoolBasicDataChangedDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

			// Text properties are assigned without a null test, so a record without these texts
			// empties the text boxes, unlike the nullable flags below.
			this.textBoxClassLevel.Text = obj.ClassLevel;
			// Where the exclusive-group handlers are attached to these boxes, setting one true
			// here unchecks its partners, so if a record holds two true flags of one group, the
			// later one in this sequence is what the form shows.
			if (!obj.RecreationSchemeYes.IsNull) this.checkBoxRecreationSchemeYes.Checked = obj.RecreationSchemeYes.Value;
			if (!obj.RecreationSchemeNo.IsNull) this.checkBoxRecreationSchemeNo.Checked = obj.RecreationSchemeNo.Value;
			// Set after both recreation flags, so text emptied by the handler when No is checked
			// is refilled from the record, even though the text box may stay disabled.
			this.textBoxRecreationSchemeWhich.Text = obj.RecreationSchemeWhich;
			if (!obj.LivesAtBothBiologicalParents.IsNull) this.checkBoxLivesAtBothBiologicalParents.Checked = obj.LivesAtBothBiologicalParents.Value;
			if (!obj.LivesAtMother.IsNull) this.checkBoxLivesAtMother.Checked = obj.LivesAtMother.Value;
			if (!obj.LivesAtFather.IsNull) this.checkBoxLivesAtFather.Checked = obj.LivesAtFather.Value;
			if (!obj.LivesAtMotherAndFatherInTurn.IsNull) this.checkBoxLivesAtMotherAndFatherInTurn.Checked = obj.LivesAtMotherAndFatherInTurn.Value;
			if (!obj.LivesAtJoinedFamily.IsNull) this.checkBoxLivesAtJoinedFamily.Checked = obj.LivesAtJoinedFamily.Value;
			if (!obj.LivesAtOther.IsNull) this.checkBoxLivesAtOther.Checked = obj.LivesAtOther.Value;
			this.textBoxLivesAtOtherWho.Text = obj.LivesAtOtherWhoSpec;
			// The status flag comes before its three dates: if unchecking it runs the reset
			// handler, the pickers are emptied first and then refilled from the record, not the
			// other way round.
			if (!obj.LivesAtChangedFamilyStatus.IsNull) this.checkBoxLivesAtChangedFamilyStatus.Checked = obj.LivesAtChangedFamilyStatus.Value;
			// DateTime.MinValue marks an unset date; such dates are skipped, so the picker keeps
			// whatever value it already had.
			if (obj.LivesAtChangedFamilyStatus1 != DateTime.MinValue) this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Value = obj.LivesAtChangedFamilyStatus1;
			if (obj.LivesAtChangedFamilyStatus2 != DateTime.MinValue) this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Value = obj.LivesAtChangedFamilyStatus2;
			if (obj.LivesAtChangedFamilyStatus3 != DateTime.MinValue) this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Value = obj.LivesAtChangedFamilyStatus3;
			if (!obj.CustodyJoint.IsNull) this.checkBoxCustodyJoint.Checked = obj.CustodyJoint.Value;
			if (!obj.CustodyMother.IsNull) this.checkBoxCustodyMother.Checked = obj.CustodyMother.Value;
			if (!obj.CustodyFather.IsNull) this.checkBoxCustodyFather.Checked = obj.CustodyFather.Value;
			if (!obj.CustodyChangedStatus.IsNull) this.checkBoxCustodyChangedStatus.Checked = obj.CustodyChangedStatus.Value;
			if (obj.CustodyChangedStatus1 != DateTime.MinValue) this.simpleDateTimePickerCustodyChangedStatus1.Value = obj.CustodyChangedStatus1;
			if (obj.CustodyChangedStatus2 != DateTime.MinValue) this.simpleDateTimePickerCustodyChangedStatus2.Value = obj.CustodyChangedStatus2;
			if (obj.CustodyChangedStatus3 != DateTime.MinValue) this.simpleDateTimePickerCustodyChangedStatus3.Value = obj.CustodyChangedStatus3;
			if (!obj.LivesWithSmokingParentsYes.IsNull) this.checkBoxLivesWithSmokingParentsYes.Checked = obj.LivesWithSmokingParentsYes.Value;
			if (!obj.LivesWithSmokingParentsNo.IsNull) this.checkBoxLivesWithSmokingParentsNo.Checked = obj.LivesWithSmokingParentsNo.Value;
			if (!obj.ChildAllergyYes.IsNull) this.checkBoxChildAllergyYes.Checked = obj.ChildAllergyYes.Value;
			if (!obj.ChildAllergyNo.IsNull) this.checkBoxChildAllergyNo.Checked = obj.ChildAllergyNo.Value;
			if (!obj.ChildAllergyDoNotKnow.IsNull) this.checkBoxChildAllergyDoNotKnow.Checked = obj.ChildAllergyDoNotKnow.Value;
			this.textBoxChildAllergyWhich.Text = obj.ChildAllergyWhich;
			if (!obj.ChildEczemaYes.IsNull) this.checkBoxChildEczemaYes.Checked = obj.ChildEczemaYes.Value;
			if (!obj.ChildEczemaNo.IsNull) this.checkBoxChildEczemaNo.Checked = obj.ChildEczemaNo.Value;
			if (!obj.ChildAllergyChangedStatus.IsNull) this.checkBoxChildAllergyChangedStatus.Checked = obj.ChildAllergyChangedStatus.Value;
			if (obj.ChildAllergyChangedStatus1 != DateTime.MinValue) this.simpleDateTimePickerChildAllergyChangedStatus1.Value = obj.ChildAllergyChangedStatus1;
			if (obj.ChildAllergyChangedStatus2 != DateTime.MinValue) this.simpleDateTimePickerChildAllergyChangedStatus2.Value = obj.ChildAllergyChangedStatus2;
			if (obj.ChildAllergyChangedStatus3 != DateTime.MinValue) this.simpleDateTimePickerChildAllergyChangedStatus3.Value = obj.ChildAllergyChangedStatus3;
			if (!obj.ChildHandicapDiseasesYes.IsNull) this.checkBoxChildHandicapDiseasesYes.Checked = obj.ChildHandicapDiseasesYes.Value;
			if (!obj.ChildHandicapDiseasesNo.IsNull) this.checkBoxChildHandicapDiseasesNo.Checked = obj.ChildHandicapDiseasesNo.Value;
			this.textBoxChildHandicapDiseasesWhich.Text = obj.ChildHandicapDiseasesWhich;
			if (!obj.HandicapDiseasesChangedStatus.IsNull) this.checkBoxHandicapDiseasesChangedStatus.Checked = obj.HandicapDiseasesChangedStatus.Value;
			if (obj.HandicapDiseasesChangedStatus1 != DateTime.MinValue) this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Value = obj.HandicapDiseasesChangedStatus1;
			if (obj.HandicapDiseasesChangedStatus2 != DateTime.MinValue) this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Value = obj.HandicapDiseasesChangedStatus2;
			if (obj.HandicapDiseasesChangedStatus3 != DateTime.MinValue) this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Value = obj.HandicapDiseasesChangedStatus3;
			if (!obj.ChildGetsMedicineRegularlyYes.IsNull) this.checkBoxChildGetsMedicineRegularlyYes.Checked = obj.ChildGetsMedicineRegularlyYes.Value;
			if (!obj.ChildGetsMedicineRegularlyNo.IsNull) this.checkBoxChildGetsMedicineRegularlyNo.Checked = obj.ChildGetsMedicineRegularlyNo.Value;
			this.textBoxChildGetsMedicineRegularlyWhich.Text = obj.ChildGetsMedicineRegularlyWhich;
			if (!obj.ChildGetsMedicineRegularlyChangedStatus.IsNull) this.checkBoxChildGetsMedicineRegularlyChangedStatus.Checked = obj.ChildGetsMedicineRegularlyChangedStatus.Value;
			if (obj.ChildGetsMedicineRegularlyChangedStatus1 != DateTime.MinValue) this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Value = obj.ChildGetsMedicineRegularlyChangedStatus1;
			if (obj.ChildGetsMedicineRegularlyChangedStatus2 != DateTime.MinValue) this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Value = obj.ChildGetsMedicineRegularlyChangedStatus2;
			if (obj.ChildGetsMedicineRegularlyChangedStatus3 != DateTime.MinValue) this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Value = obj.ChildGetsMedicineRegularlyChangedStatus3;
			// Heights are nullable integers shown with ToString; a null height leaves the text box
			// unchanged.
			if (!obj.HeightMother.IsNull) this.textBoxHeightMother.Text = obj.HeightMother.Value.ToString();
			if (!obj.HeightFather.IsNull) this.textBoxHeightFather.Text = obj.HeightFather.Value.ToString();
		}

		/// <summary>
		/// Writes into the instance passed in and returns that same instance, so the caller's
		/// object is changed even if the return value is ignored. Text fields always overwrite the
		/// object. An indeterminate check box or a picker at MinValue leaves the matching property
		/// with its old value, and that includes the dates a changed-status box resets to MinValue
		/// when it is unchecked.
		/// </summary>
		internal BasicSchoolDataObject fillDataObj(BasicSchoolDataObject obj) {
			obj.ClassLevel = this.textBoxClassLevel.Text;
			// An indeterminate box leaves the property untouched, so an unanswered question is not
			// saved as either answer.
			if (this.checkBoxRecreationSchemeYes.CheckState != CheckState.Indeterminate) obj.RecreationSchemeYes = this.checkBoxRecreationSchemeYes.Checked;
			if (this.checkBoxRecreationSchemeNo.CheckState != CheckState.Indeterminate) obj.RecreationSchemeNo = this.checkBoxRecreationSchemeNo.Checked;
			obj.RecreationSchemeWhich = this.textBoxRecreationSchemeWhich.Text;
			if (this.checkBoxLivesAtBothBiologicalParents.CheckState != CheckState.Indeterminate) obj.LivesAtBothBiologicalParents = this.checkBoxLivesAtBothBiologicalParents.Checked;
			if (this.checkBoxLivesAtMother.CheckState != CheckState.Indeterminate) obj.LivesAtMother = this.checkBoxLivesAtMother.Checked;
			if (this.checkBoxLivesAtFather.CheckState != CheckState.Indeterminate) obj.LivesAtFather = this.checkBoxLivesAtFather.Checked;
			if (this.checkBoxLivesAtMotherAndFatherInTurn.CheckState != CheckState.Indeterminate) obj.LivesAtMotherAndFatherInTurn = this.checkBoxLivesAtMotherAndFatherInTurn.Checked;
			if (this.checkBoxLivesAtJoinedFamily.CheckState != CheckState.Indeterminate) obj.LivesAtJoinedFamily = this.checkBoxLivesAtJoinedFamily.Checked;
			if (this.checkBoxLivesAtOther.CheckState != CheckState.Indeterminate) obj.LivesAtOther = this.checkBoxLivesAtOther.Checked;
			obj.LivesAtOtherWhoSpec = this.textBoxLivesAtOtherWho.Text;
			if (this.checkBoxLivesAtChangedFamilyStatus.CheckState != CheckState.Indeterminate) obj.LivesAtChangedFamilyStatus = this.checkBoxLivesAtChangedFamilyStatus.Checked;
			if (this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Value != DateTime.MinValue) obj.LivesAtChangedFamilyStatus1 = this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Value;
			if (this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Value != DateTime.MinValue) obj.LivesAtChangedFamilyStatus2 = this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Value;
			if (this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Value != DateTime.MinValue) obj.LivesAtChangedFamilyStatus3 = this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Value;
			if (this.checkBoxCustodyJoint.CheckState != CheckState.Indeterminate) obj.CustodyJoint = this.checkBoxCustodyJoint.Checked;
			if (this.checkBoxCustodyMother.CheckState != CheckState.Indeterminate) obj.CustodyMother = this.checkBoxCustodyMother.Checked;
			if (this.checkBoxCustodyFather.CheckState != CheckState.Indeterminate) obj.CustodyFather = this.checkBoxCustodyFather.Checked;
			if (this.checkBoxCustodyChangedStatus.CheckState != CheckState.Indeterminate) obj.CustodyChangedStatus = this.checkBoxCustodyChangedStatus.Checked;
			if (this.simpleDateTimePickerCustodyChangedStatus1.Value != DateTime.MinValue) obj.CustodyChangedStatus1 = this.simpleDateTimePickerCustodyChangedStatus1.Value;
			if (this.simpleDateTimePickerCustodyChangedStatus2.Value != DateTime.MinValue) obj.CustodyChangedStatus2 = this.simpleDateTimePickerCustodyChangedStatus2.Value;
			if (this.simpleDateTimePickerCustodyChangedStatus3.Value != DateTime.MinValue) obj.CustodyChangedStatus3 = this.simpleDateTimePickerCustodyChangedStatus3.Value;
			if (this.checkBoxLivesWithSmokingParentsYes.CheckState != CheckState.Indeterminate) obj.LivesWithSmokingParentsYes = this.checkBoxLivesWithSmokingParentsYes.Checked;
			if (this.checkBoxLivesWithSmokingParentsNo.CheckState != CheckState.Indeterminate) obj.LivesWithSmokingParentsNo = this.checkBoxLivesWithSmokingParentsNo.Checked;
			if (this.checkBoxChildAllergyYes.CheckState != CheckState.Indeterminate) obj.ChildAllergyYes = this.checkBoxChildAllergyYes.Checked;
			if (this.checkBoxChildAllergyNo.CheckState != CheckState.Indeterminate) obj.ChildAllergyNo = this.checkBoxChildAllergyNo.Checked;
			if (this.checkBoxChildAllergyDoNotKnow.CheckState != CheckState.Indeterminate) obj.ChildAllergyDoNotKnow = this.checkBoxChildAllergyDoNotKnow.Checked;
			obj.ChildAllergyWhich = this.textBoxChildAllergyWhich.Text;
			if (this.checkBoxChildEczemaYes.CheckState != CheckState.Indeterminate) obj.ChildEczemaYes = this.checkBoxChildEczemaYes.Checked;
			if (this.checkBoxChildEczemaNo.CheckState != CheckState.Indeterminate) obj.ChildEczemaNo = this.checkBoxChildEczemaNo.Checked;
			if (this.checkBoxChildAllergyChangedStatus.CheckState != CheckState.Indeterminate) obj.ChildAllergyChangedStatus = this.checkBoxChildAllergyChangedStatus.Checked;
			if (this.simpleDateTimePickerChildAllergyChangedStatus1.Value != DateTime.MinValue) obj.ChildAllergyChangedStatus1 = this.simpleDateTimePickerChildAllergyChangedStatus1.Value;
			if (this.simpleDateTimePickerChildAllergyChangedStatus2.Value != DateTime.MinValue) obj.ChildAllergyChangedStatus2 = this.simpleDateTimePickerChildAllergyChangedStatus2.Value;
			if (this.simpleDateTimePickerChildAllergyChangedStatus3.Value != DateTime.MinValue) obj.ChildAllergyChangedStatus3 = this.simpleDateTimePickerChildAllergyChangedStatus3.Value;
			if (this.checkBoxChildHandicapDiseasesYes.CheckState != CheckState.Indeterminate) obj.ChildHandicapDiseasesYes = this.checkBoxChildHandicapDiseasesYes.Checked;
			if (this.checkBoxChildHandicapDiseasesNo.CheckState != CheckState.Indeterminate) obj.ChildHandicapDiseasesNo = this.checkBoxChildHandicapDiseasesNo.Checked;
			obj.ChildHandicapDiseasesWhich = this.textBoxChildHandicapDiseasesWhich.Text;
			if (this.checkBoxHandicapDiseasesChangedStatus.CheckState != CheckState.Indeterminate) obj.HandicapDiseasesChangedStatus = this.checkBoxHandicapDiseasesChangedStatus.Checked;
			if (this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Value != DateTime.MinValue) obj.HandicapDiseasesChangedStatus1 = this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Value;
			if (this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Value != DateTime.MinValue) obj.HandicapDiseasesChangedStatus2 = this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Value;
			if (this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Value != DateTime.MinValue) obj.HandicapDiseasesChangedStatus3 = this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Value;
			if (this.checkBoxChildGetsMedicineRegularlyYes.CheckState != CheckState.Indeterminate) obj.ChildGetsMedicineRegularlyYes = this.checkBoxChildGetsMedicineRegularlyYes.Checked;
			if (this.checkBoxChildGetsMedicineRegularlyNo.CheckState != CheckState.Indeterminate) obj.ChildGetsMedicineRegularlyNo = this.checkBoxChildGetsMedicineRegularlyNo.Checked;
			obj.ChildGetsMedicineRegularlyWhich = this.textBoxChildGetsMedicineRegularlyWhich.Text;
			if (this.checkBoxChildGetsMedicineRegularlyChangedStatus.CheckState != CheckState.Indeterminate) obj.ChildGetsMedicineRegularlyChangedStatus = this.checkBoxChildGetsMedicineRegularlyChangedStatus.Checked;
			if (this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Value != DateTime.MinValue) obj.ChildGetsMedicineRegularlyChangedStatus1 = this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Value;
			if (this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Value != DateTime.MinValue) obj.ChildGetsMedicineRegularlyChangedStatus2 = this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Value;
			if (this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Value != DateTime.MinValue) obj.ChildGetsMedicineRegularlyChangedStatus3 = this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Value;
			// Heights are always replaced by the converted text, unlike the flags and dates, so
			// whatever the text box holds decides the stored height.
			obj.HeightMother = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxHeightMother.Text, "");
			obj.HeightFather = NullableTypes.HelperFunctions.NullConvert.ToNullableInt32(this.textBoxHeightFather.Text, "");
			return obj;
		}

		/// <summary>
		/// Reports every state of the form as valid; no field is checked here before saving.
		/// </summary>
		internal bool IsValid() {
			return true;
		}

		/// <summary>
		/// Tells the two recreation boxes apart by their Name strings, so renaming either control
		/// changes what happens here. Only checking acts. Checking No unchecks Yes, then empties
		/// and disables the which text box; checking Yes unchecks No and enables the text box.
		/// Unchecking a box does nothing, so the text box keeps its enabled state.
		/// </summary>
		private void checkBoxRecreationScheme_CheckedChanged(object sender, EventArgs e) {
			ObdeRa.Controls.CheckBox chkBox = (ObdeRa.Controls.CheckBox)sender;
			if (chkBox.Checked) {
				// Trace for sender No: its name differs from the Yes name, so this branch unchecks
				// Yes and locks the text; the next test fails for No and its branch is skipped.
				if (chkBox.Name != "checkBoxRecreationSchemeYes") {
					this.checkBoxRecreationSchemeYes.Checked = false;
					this.textBoxRecreationSchemeWhich.Text = null;
					this.textBoxRecreationSchemeWhich.Enabled = false;
				}
				if (chkBox.Name != "checkBoxRecreationSchemeNo") {
					this.checkBoxRecreationSchemeNo.Checked = false;
					this.textBoxRecreationSchemeWhich.Enabled = true;
				}
			}
		}

		/// <summary>
		/// Keeps the first four living arrangements mutually exclusive, compared by Name: checking
		/// one unchecks the other three. JoinedFamily and Other sit in a separate group, so one box
		/// from each group can be checked together.
		/// </summary>
		private void checkBoxLivesAt1_CheckedChanged(object sender, EventArgs e) {
			ObdeRa.Controls.CheckBox chkBox = (ObdeRa.Controls.CheckBox)sender;
			if (chkBox.Checked) {
				if (chkBox.Name != "checkBoxLivesAtBothBiologicalParents") {
					this.checkBoxLivesAtBothBiologicalParents.Checked = false;
				}
				if (chkBox.Name != "checkBoxLivesAtMother") {
					this.checkBoxLivesAtMother.Checked = false;
				}
				if (chkBox.Name != "checkBoxLivesAtFather") {
					this.checkBoxLivesAtFather.Checked = false;
				}
				if (chkBox.Name != "checkBoxLivesAtMotherAndFatherInTurn") {
					this.checkBoxLivesAtMotherAndFatherInTurn.Checked = false;
				}
			}
		}

		/// <summary>
		/// Second living arrangement pair. Checking JoinedFamily unchecks Other and empties and
		/// disables the who text box; checking Other skips that branch and enables the text box.
		/// Unchecking either box does nothing.
		/// </summary>
		private void checkBoxLivesAt2_CheckedChanged(object sender, EventArgs e) {
			ObdeRa.Controls.CheckBox chkBox = (ObdeRa.Controls.CheckBox)sender;
			if (chkBox.Checked) {
				if (chkBox.Name != "checkBoxLivesAtJoinedFamily") {
					this.checkBoxLivesAtJoinedFamily.Checked = false;
				}
				if (chkBox.Name != "checkBoxLivesAtOther") {
					this.checkBoxLivesAtOther.Checked = false;
					this.textBoxLivesAtOtherWho.Text = null;
					this.textBoxLivesAtOtherWho.Enabled = false;
				}
				else
					this.textBoxLivesAtOtherWho.Enabled = true;
			}
		}

		/// <summary>
		/// Runs on both check and uncheck, unlike the group handlers. Unchecking sets all three
		/// pickers to DateTime.MinValue, which fillDataObj treats as no date, and disables them;
		/// checking only re-enables them and leaves their values as they are.
		/// </summary>
		private void checkBoxLivesAtChangedFamilyStatus_CheckedChanged(object sender, EventArgs e) {
			ObdeRa.Controls.CheckBox chkBox = (ObdeRa.Controls.CheckBox)sender;
			if (!chkBox.Checked) {
				this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Value = DateTime.MinValue;
				this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Value = DateTime.MinValue;
				this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Value = DateTime.MinValue;
			}
			this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Enabled = chkBox.Checked;
			this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Enabled = chkBox.Checked;
			this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Enabled = chkBox.Checked;
		}
	}
}
