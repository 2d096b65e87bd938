/*
 * Copies one visitation column of the mother's welfare schema into a journal data object, checks
 * that column before saving, switches its controls between editable and read-only, and raises the
 * save and cancel events. Each visitation type is cast to an int and used as the column index into
 * every question control's checkbox items, so one enum value picks both the named per-column
 * controls and the matching checkbox in every question row. BA has only a physical-health
 * free-text area, B1 to D1 only a mental-condition one, and A1 has both. Validation looks at one
 * column only and stops at the first error.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public partial class ParentWelfareMotherSchemaControl : UserControl
    {
        /// <summary>
        /// Writes the date, comment fields and all question answers of column idx into obj. The
        /// date and free-text values come from controls picked by switch, while the question
        /// answers are read by index, so obj fields that a column has no control for keep whatever
        /// value obj already had.
        /// </summary>
        internal void FillDataObj(ParentWelfareMotherJournalSchemaDataObject obj, ParentWelfareMotherSchemaVisitationTypes idx)
        {
            // The enum's numeric value is passed straight to GetCheckBoxItem below, so the enum
            // order has to match the column order of the question controls.
            var i = (int)idx;
            switch (idx)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateBA.Value;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateA1.Value;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateB1.Value;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateC1.Value;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateD1.Value;
                    break;
            }

            // BA writes only the health comment pair, B1 to D1 only the mental pair, and A1 both;
            // a type not listed in either switch leaves date and comments untouched.
            switch (idx)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    obj.MothersHealthNoComments = checkBoxMothersHealthNoCommentsBA.Checked;
                    obj.MothersHealthComments = textBoxMothersHealthCommentsBA.Text;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    obj.MothersHealthNoComments = checkBoxMothersHealthNoCommentsA1.Checked;
                    obj.MothersHealthComments = textBoxMothersHealthCommentsA1.Text;
                    obj.MotherMentalConditionNoComments = checkBoxMotherMentalConditionNoCommentsA1.Checked;
                    obj.MotherMentalConditionComments = textBoxMotherMentalConditionCommentsA1.Text;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    obj.MotherMentalConditionNoComments = checkBoxMotherMentalConditionNoCommentsB1.Checked;
                    obj.MotherMentalConditionComments = textBoxMotherMentalConditionCommentsB1.Text;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    obj.MotherMentalConditionNoComments = checkBoxMotherMentalConditionNoCommentsC1.Checked;
                    obj.MotherMentalConditionComments = textBoxMotherMentalConditionCommentsC1.Text;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    obj.MotherMentalConditionNoComments = checkBoxMotherMentalConditionNoCommentsD1.Checked;
                    obj.MotherMentalConditionComments = textBoxMotherMentalConditionCommentsD1.Text;
                    break;
            }

            // Every health question is read for this column without consulting the question's
            // EnableAnswer flag for it, so a disabled checkbox is saved with whatever Checked
            // state it has.
            obj.MothersHealthBleeding = ((CheckBox)parentWelfareSchemaQuestionMothersHealthBleeding.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthPelvis = ((CheckBox)parentWelfareSchemaQuestionMothersHealthPelvisProblems.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthCrackedNipples = ((CheckBox)parentWelfareSchemaQuestionMothersHealthCrackedNipples.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthBreastTenderness = ((CheckBox)parentWelfareSchemaQuestionMothersHealthBreastTenderness.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthEarlierBreastfeedingProblems = ((CheckBox)parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthBreastSurgery = ((CheckBox)parentWelfareSchemaQuestionMothersHealthBreastSurgery.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthPrecipitates = ((CheckBox)parentWelfareSchemaQuestionMothersHealthPrecipitates.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthSectio = ((CheckBox)parentWelfareSchemaQuestionMothersHealthSectio.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthRupture = ((CheckBox)parentWelfareSchemaQuestionMothersHealthRupture.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthPain = ((CheckBox)parentWelfareSchemaQuestionMothersHealthPain.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthOther = ((CheckBox)parentWelfareSchemaQuestionMothersHealthOther.GetCheckBoxItem(i)).Checked;
            obj.MothersHealthReferred = ((CheckBox)parentWelfareSchemaQuestionMothersHealthReferred.GetCheckBoxItem(i)).Checked;

            // The mental questions are read the same way, including the Referred box that
            // IsReferred also reads.
            obj.MotherMentalConditionAnxiety = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionAnxiety.GetCheckBoxItem(i)).Checked;
            obj.MotherMentalConditionSad = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionSad.GetCheckBoxItem(i)).Checked;
            obj.MotherMentalConditionSleep = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionSleep.GetCheckBoxItem(i)).Checked;
            obj.MotherMentalConditionTroublefree = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.GetCheckBoxItem(i)).Checked;
            obj.MotherMentalConditionOther = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionOther.GetCheckBoxItem(i)).Checked;
            obj.MotherMentalConditionReferred = ((CheckBox)parentWelfareSchemaQuestionMotherMentalConditionReferred.GetCheckBoxItem(i)).Checked;
        }

        /// <summary>
        /// Returns true when column visType may be saved. It checks the date first, then the health
        /// section, then the mental section, and marks only the first failure with errorProvider1
        /// before returning false.
        /// </summary>
        public bool IsValid(ParentWelfareMotherSchemaVisitationTypes visType)
        {
            // Clear removes every mark the provider holds, including the section-label marks that
            // ClearErrors leaves in place.
            errorProvider1.Clear();
            PrireRel.ObdeRa.Controls.SimpleDateTimePicker dt = null;
            if (visType == ParentWelfareMotherSchemaVisitationTypes.BA)
                dt = simpleDateTimePickerVisitationDateBA;
            else if (visType == ParentWelfareMotherSchemaVisitationTypes.A1)
                dt = simpleDateTimePickerVisitationDateA1;
            else if (visType == ParentWelfareMotherSchemaVisitationTypes.B1)
                dt = simpleDateTimePickerVisitationDateB1;
            else if (visType == ParentWelfareMotherSchemaVisitationTypes.C1)
                dt = simpleDateTimePickerVisitationDateC1;
            else if (visType == ParentWelfareMotherSchemaVisitationTypes.D1)
                dt = simpleDateTimePickerVisitationDateD1;

            // Empty picker text counts as not filled in and is reported before any attempt to read
            // a date.
            if (dt.Text.Equals(""))
            {
                errorProvider1.SetError(dt, "Mangler at udfylde");
                return false;
            }
            var date = dt.DateTime;
            // A DateTime of MinValue is treated as text that did not form a date, and the message
            // asks for day, month and year.
            if (date == DateTime.MinValue)
            {
                errorProvider1.SetError(dt, "Besøgsdato skal angives som DD MM ÅÅ.");
                return false;
            }
            // DateTime.Today has a midnight time, so this rejects any later calendar day; a
            // date-only value for today compares equal and passes.
            if (date.CompareTo(DateTime.Today) > 0)
            {
                errorProvider1.SetError(dt, "Besøgsdatoen må ikke være i fremtiden");
                return false;
            }

            // Only BA and A1 can pass both checks, and only when their health no-comments box is
            // visible and unchecked. ShowAndChecked is true for a question that is hidden in this
            // column or unchecked, so the chain is true only if no shown question is ticked.
            // Example: on A1 with only Bleeding ticked, its call is false and the column passes.
            // Referred is not in the chain, so ticking only Referred still fails.
            if ((IsSectionEnabledHealth(visType)) && (IsValidationNeededHealth(visType)))
            {
                //validation for fysisk helbred
                if ((ShowAndChecked(parentWelfareSchemaQuestionMothersHealthBleeding, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthPelvisProblems, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthCrackedNipples, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthBreastTenderness, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthBreastSurgery, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthPrecipitates, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthSectio, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthRupture, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthPain, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMothersHealthOther, visType)))
                {
                    errorProvider1.SetError(labelMotherHealthValidated, "Mangler at udfylde");
                    return false;
                }
            }

            // Same rule for the mental section on A1 to D1: at least one shown question other than
            // Referred must be ticked unless the no-comments box is hidden or checked.
            if ((IsSectionEnabledMental(visType)) && (IsValidationNeededMental(visType)))
            {
                //validation for psykiske
                if ((ShowAndChecked(parentWelfareSchemaQuestionMotherMentalConditionSad, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMotherMentalConditionAnxiety, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMotherMentalConditionSleep, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMotherMentalConditionTroubleFree, visType)) &&
                    (ShowAndChecked(parentWelfareSchemaQuestionMotherMentalConditionOther, visType)))
                {
                    errorProvider1.SetError(labelMotherMentalValidated, "Mangler at udfylde");
                    return false;
                }
            }


            return true;
        }

        /// <summary>
        /// True only for BA or A1 when that column's health no-comments checkbox is visible. In
        /// WinForms Visible also reads false when a parent container is hidden.
        /// </summary>
        private bool IsSectionEnabledHealth(ParentWelfareMotherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    if (checkBoxMothersHealthNoCommentsBA.Visible)
                        return true;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    if (checkBoxMothersHealthNoCommentsA1.Visible)
                        return true;
                    break;
            }

            return false;
        }

        /// <summary>
        /// Mental counterpart for A1 to D1; BA always gives false, since it has no mental
        /// no-comments box.
        /// </summary>
        private bool IsSectionEnabledMental(ParentWelfareMotherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    if (checkBoxMotherMentalConditionNoCommentsA1.Visible)
                        return true;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    if (checkBoxMotherMentalConditionNoCommentsB1.Visible)
                        return true;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    if (checkBoxMotherMentalConditionNoCommentsC1.Visible)
                        return true;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    if (checkBoxMotherMentalConditionNoCommentsD1.Visible)
                        return true;
                    break;
            }

            return false;
        }

        /// <summary>
        /// False when the column's no-comments box is hidden or checked, meaning the user declared
        /// nothing to record. Types without a health box fall through to true, but
        /// IsSectionEnabledHealth is false for them, so IsValid still skips the section.
        /// </summary>
        private bool IsValidationNeededHealth(ParentWelfareMotherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    if (!checkBoxMothersHealthNoCommentsBA.Visible || checkBoxMothersHealthNoCommentsBA.Checked)
                        return false;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    if (!checkBoxMothersHealthNoCommentsA1.Visible || checkBoxMothersHealthNoCommentsA1.Checked)
                        return false;
                    break;
            }

            return true;
        }
        
        /// <summary>
        /// Mental counterpart; BA falls through to true and is excluded by IsSectionEnabledMental.
        /// </summary>
        private bool IsValidationNeededMental(ParentWelfareMotherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    if (!checkBoxMotherMentalConditionNoCommentsA1.Visible || checkBoxMotherMentalConditionNoCommentsA1.Checked)
                        return false;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    if (!checkBoxMotherMentalConditionNoCommentsB1.Visible || checkBoxMotherMentalConditionNoCommentsB1.Checked)
                        return false;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    if (!checkBoxMotherMentalConditionNoCommentsC1.Visible || checkBoxMotherMentalConditionNoCommentsC1.Checked)
                        return false;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    if (!checkBoxMotherMentalConditionNoCommentsD1.Visible || checkBoxMotherMentalConditionNoCommentsD1.Checked)
                        return false;
                    break;
            }

            return true;
        }

        /// <summary>
        /// Despite its name, returns true when the question gives no answer in this column: either
        /// the question is not enabled for the column or its checkbox is unchecked. It returns
        /// false only for a shown, ticked box.
        /// </summary>
        private bool ShowAndChecked(ParentWelfareSchemaQuestion ctrl, ParentWelfareMotherSchemaVisitationTypes visType)
        {
            var i = (int)visType;
            if (!ShowByVisitationType(ctrl, visType))
                return true;
            return (!((CheckBox)ctrl.GetCheckBoxItem(i)).Checked);
        }

        /// <summary>
        /// Maps the column to the question's own EnableAnswer flag. An unlisted type gives false,
        /// which makes ShowAndChecked treat the question as hidden.
        /// </summary>
        private bool ShowByVisitationType(ParentWelfareSchemaQuestion ctrl, ParentWelfareMotherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    return ctrl.EnableAnswerBA;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    return ctrl.EnableAnswerA1;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    return ctrl.EnableAnswerB1;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    return ctrl.EnableAnswerC1;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    return ctrl.EnableAnswerD1;
            }

            return false;
        }

        /// <summary>
        /// True if the health or the mental Referred box is ticked in this column, read without
        /// checking whether either question is enabled there.
        /// </summary>
        internal bool IsReferred(ParentWelfareMotherSchemaVisitationTypes visitationTypes)
        {
            if (((CheckBox) parentWelfareSchemaQuestionMothersHealthReferred.GetCheckBoxItem((int) visitationTypes)).Checked)
                return true;

            if (((CheckBox) parentWelfareSchemaQuestionMotherMentalConditionReferred.GetCheckBoxItem((int) visitationTypes))
                .Checked)
                return true;

            return false;
        }

        /// <summary>
        /// Enables or disables one visitation column in both question panels and then the column's
        /// own date, no-comments and comment controls. The switch decides which of those controls
        /// exist for the column.
        /// </summary>
        public void AllowVisitationEdit(ParentWelfareMotherSchemaVisitationTypes visit, bool allow)
        {
            enableCheckBoxColumn(visit, allow, panelPhysicalQuestions);
            enableCheckBoxColumn(visit, allow, panelMentalQuestions);
            switch (visit)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    checkBoxMothersHealthNoCommentsBA.Enabled = allow; 
                    simpleDateTimePickerVisitationDateBA.Enabled = allow;
                    // When a column is opened for editing with an empty date, the current date and
                    // time is filled in so the user has a starting value.
                    if ((allow) && (simpleDateTimePickerVisitationDateBA.Text.Equals("")))
                        simpleDateTimePickerVisitationDateBA.Value = DateTime.Now;
                    textBoxMothersHealthCommentsBA.Enabled = allow;
                    // After enabling, the content-changed handler is run with the no-comments
                    // checkbox as sender, so whatever that handler derives from the checkbox is
                    // recomputed now that the column is editable. It is not run when disabling.
                    if (allow)
                        guiWatcher1_ContentChanged(checkBoxMothersHealthNoCommentsBA, new EventArgs());
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    checkBoxMothersHealthNoCommentsA1.Enabled = allow;
                    checkBoxMotherMentalConditionNoCommentsA1.Enabled = allow;
                    simpleDateTimePickerVisitationDateA1.Enabled = allow;
                    if ((allow) && (simpleDateTimePickerVisitationDateA1.Text.Equals("")))
                        simpleDateTimePickerVisitationDateA1.Value = DateTime.Now;
                    textBoxMothersHealthCommentsA1.Enabled = allow;
                    textBoxMotherMentalConditionCommentsA1.Enabled = allow;
                    // A1 has both sections, so the handler runs once for each no-comments
                    // checkbox.
                    if (allow)
                    {
                        guiWatcher1_ContentChanged(checkBoxMothersHealthNoCommentsA1, new EventArgs());
                        guiWatcher1_ContentChanged(checkBoxMotherMentalConditionNoCommentsA1, new EventArgs());
                    }
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    checkBoxMotherMentalConditionNoCommentsB1.Enabled = allow;
                    simpleDateTimePickerVisitationDateB1.Enabled = allow;
                    if ((allow) && (simpleDateTimePickerVisitationDateB1.Text.Equals("")))
                        simpleDateTimePickerVisitationDateB1.Value = DateTime.Now;
                    textBoxMotherMentalConditionCommentsB1.Enabled = allow;
                    if (allow)
                        guiWatcher1_ContentChanged(checkBoxMotherMentalConditionNoCommentsB1, new EventArgs());
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    checkBoxMotherMentalConditionNoCommentsC1.Enabled = allow;
                    simpleDateTimePickerVisitationDateC1.Enabled = allow;
                    if ((allow) && (simpleDateTimePickerVisitationDateC1.Text.Equals("")))
                        simpleDateTimePickerVisitationDateC1.Value = DateTime.Now;
                    textBoxMotherMentalConditionCommentsC1.Enabled = allow;
                    if (allow)
                        guiWatcher1_ContentChanged(checkBoxMotherMentalConditionNoCommentsC1, new EventArgs());
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    checkBoxMotherMentalConditionNoCommentsD1.Enabled = allow;
                    simpleDateTimePickerVisitationDateD1.Enabled = allow;
                    if ((allow) && (simpleDateTimePickerVisitationDateD1.Text.Equals("")))
                        simpleDateTimePickerVisitationDateD1.Value = DateTime.Now;
                    textBoxMotherMentalConditionCommentsD1.Enabled = allow;
                    if (allow)
                        guiWatcher1_ContentChanged(checkBoxMotherMentalConditionNoCommentsD1, new EventArgs());
                    break;
            }
        }

        /// <summary>
        /// Searches the whole control tree for question controls but changes only those whose
        /// direct parent is parentControl. A question nested one container deeper inside the panel
        /// is not matched.
        /// </summary>
        private void enableCheckBoxColumn(ParentWelfareMotherSchemaVisitationTypes visTypes, bool enabled ,Control parentControl)
        {
            var i = (int)visTypes;
            foreach (ParentWelfareSchemaQuestion c in UIHelper.GetControlsOfType(this, typeof(ParentWelfareSchemaQuestion)))
            {
                if (c.Parent == parentControl)
                    c.SetEnable(i, enabled);
            }
        }

        /// <summary>
        /// Uses the same direct-parent filter as enableCheckBoxColumn but sets the Checked state of
        /// column visTypes instead of its enabled state.
        /// </summary>
        private void SetCheckBoxColumn(ParentWelfareMotherSchemaVisitationTypes visTypes, bool check, Control parentControl)
        {
            var i = (int) visTypes;
            foreach (ParentWelfareSchemaQuestion c in UIHelper.GetControlsOfType(this, typeof (ParentWelfareSchemaQuestion)))
            {
                if (c.Parent == parentControl)
                    ((CheckBox) c.GetCheckBoxItem(i)).Checked = check;
            }
        }

        /// <summary>
        /// The getter returns the stored flag, not the state of any control.
        /// </summary>
        public bool EnableVisitEditing
        {
            get
            {
                return _boolAllowVisitationEdit;
            }
            set
            {
                _boolAllowVisitationEdit = value;

                comboBoxVisitationToEdit.Enabled = _boolAllowVisitationEdit;
                // Edit is enabled only when editing is allowed and a visitation is selected in the
                // combo box (SelectedIndex -1 means no selection).
                buttonEdit.Enabled = ((comboBoxVisitationToEdit.SelectedIndex != -1) && (_boolAllowVisitationEdit));
            }
        }

        /// <summary>
        /// Clears only the date-picker marks; section errors placed on the two validation labels
        /// stay until IsValid runs again.
        /// </summary>
        internal void ClearErrors()
        {
            errorProvider1.SetError(simpleDateTimePickerVisitationDateBA, "");
            errorProvider1.SetError(simpleDateTimePickerVisitationDateA1, "");
            errorProvider1.SetError(simpleDateTimePickerVisitationDateB1, "");
            errorProvider1.SetError(simpleDateTimePickerVisitationDateC1, "");
            errorProvider1.SetError(simpleDateTimePickerVisitationDateD1, "");
        }

        /// <summary>
        /// Empties the text of the two labels that IsValid uses as anchors for section error marks.
        /// </summary>
        private void ClearValidatingLabels()
        {
            labelMotherHealthValidated.Text = "";
            labelMotherMentalValidated.Text = "";
        }

        /// <summary>
        /// Raises SaveVisitation with this control as sender; the null check means nothing happens
        /// when there are no subscribers. The save button itself neither validates nor fills any
        /// data object.
        /// </summary>
        protected void OnSaveVisitation()
        {
            if (SaveVisitation != null)
            {
                SaveVisitation(this, new EventArgs());
            }
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            OnSaveVisitation();
        }

        /// <summary>
        /// Same pattern for CancelVisitation.
        /// </summary>
        protected void OnCancelVisitation()
        {
            if (CancelVisitation != null)
            {
                CancelVisitation(this, new EventArgs());
            }
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            OnCancelVisitation();
        }

        /// <summary>
        /// Sets the enabled state of the save and cancel buttons together.
        /// </summary>
        public void EnableSaveCancel(bool enabled)
        {
            buttonCancel.Enabled = enabled;
            buttonSave.Enabled = enabled;
        }
        /// <summary>
        /// Reads and writes buttonEdit.Enabled directly, so it and the EnableVisitEditing setter
        /// overwrite each other's result; whichever runs last decides.
        /// </summary>
        public bool SelectedVisitCanBeEdited
        {
            get { return buttonEdit.Enabled; }
            set { buttonEdit.Enabled = value; }
        }

        internal void FillSaveInfo(PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj)
        {
        }

        /// <summary>
        /// Disposes the components container only when called with disposing true, not from a
        /// finalizer, and then lets the base class release the control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
