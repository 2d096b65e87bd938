/*
 * Event handlers for the parent edit control. They keep three checkbox groups consistent, hide
 * optional tab pages, blank the due-date picker while it is unchecked, and set field locking and a
 * warning banner from a ParentObject. The checkbox handlers set each other's Checked property, and
 * that raises CheckedChanged again. The paired handlers stop because the event fires only on an
 * actual change. The three-way group detaches its handler while it works instead.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Parent.DL;


namespace PrireRel.ObdeRa.Parent.UI.EditParent
{
    public partial class EditParentControl : UserControl
    {

        public EditParentControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Each Disable method removes one page through RemoveTabPage, which ignores a page already
        /// removed, so repeated calls do nothing.
        /// </summary>
        internal void DisableTabPageEdoc()
        {
            RemoveTabPage(TabControlPersonalInformation, tabPageEdoc);
        }

        internal void DisableTabPageAcadre()
        {
            RemoveTabPage(TabControlPersonalInformation, tabPageAcadre);
        }

        internal void DisableTabPageMedComMessages()
        {
            RemoveTabPage(TabControlPersonalInformation, tabPageMedComMessages);
        }

        private void ComboBoxPersonalRelationCitizenship_SelectedIndexChanged(object sender, EventArgs e)
        {
        }

        private void labelTranslatorLanguage_Click(object sender, EventArgs e)
        {
        }

        private void CheckBoxPersonalRelationEducationUpper_CheckedChanged(object sender, EventArgs e)
        {
        }

        private void CheckBoxPersonalRelationGroupingCheckChanged(object sender, EventArgs e)
        {
            // The cast throws InvalidCastException if the handler is wired to a control of another
            // type.
            var checkBox = (Controls.CheckBox)sender;

            // Detaching stops the programmatic unchecks below from re-entering this handler once
            // per box. The handler is reattached at the end so the next user click is handled.
            CheckBoxPersonalRelationImmigrantFirstGeneration.CheckedChanged -= CheckBoxPersonalRelationGroupingCheckChanged;
            CheckBoxPersonalRelationImmigrantSecondGeneration.CheckedChanged -= CheckBoxPersonalRelationGroupingCheckChanged;
            CheckBoxPersonalRelationRefugee.CheckedChanged -= CheckBoxPersonalRelationGroupingCheckChanged;

            // Only a box that becomes checked clears the others, so unchecking leaves the rest
            // alone and none of the three need be checked. For example, checking Refugee while
            // FirstGeneration is checked clears FirstGeneration.
            if (checkBox == CheckBoxPersonalRelationImmigrantFirstGeneration && CheckBoxPersonalRelationImmigrantFirstGeneration.Checked)
            {
                CheckBoxPersonalRelationImmigrantSecondGeneration.Checked = false;
                CheckBoxPersonalRelationRefugee.Checked = false;
            }
            else if (checkBox == CheckBoxPersonalRelationImmigrantSecondGeneration && CheckBoxPersonalRelationImmigrantSecondGeneration.Checked)
            {
                CheckBoxPersonalRelationImmigrantFirstGeneration.Checked = false;
                CheckBoxPersonalRelationRefugee.Checked = false;
            }
            else if (checkBox == CheckBoxPersonalRelationRefugee && CheckBoxPersonalRelationRefugee.Checked)
            {
                CheckBoxPersonalRelationImmigrantFirstGeneration.Checked = false;
                CheckBoxPersonalRelationImmigrantSecondGeneration.Checked = false;
            }


            CheckBoxPersonalRelationImmigrantFirstGeneration.CheckedChanged += CheckBoxPersonalRelationGroupingCheckChanged;
            CheckBoxPersonalRelationImmigrantSecondGeneration.CheckedChanged += CheckBoxPersonalRelationGroupingCheckChanged;
            CheckBoxPersonalRelationRefugee.CheckedChanged += CheckBoxPersonalRelationGroupingCheckChanged;
        }

        internal void RemoveTabPage(Controls.TabControl tc, TabPage tp)
        {
            // A null page, or one no longer in the control, is skipped.
            if (tp != null && tc.TabPages.Contains(tp))
            {
                // This restores the index number, not the page. With index 2 selected and page 0
                // removed, index 2 now shows the page that was at 3.
                var lastSelectedIndex = tc.SelectedIndex;
                tc.TabPages.Remove(tp);
                tc.SelectedIndex = lastSelectedIndex;
            }
        }

        private void DateTimePickerDueDate_ValueChanged(object sender, EventArgs e)
        {
            RecalcDueDateVisibility();
        }

        /// <summary>
        /// Checked here is the picker's own checkbox. When it is unchecked, a custom format of one
        /// space shows an empty field in place of a date.
        /// </summary>
        internal void RecalcDueDateVisibility()
        {
            if (DateTimePickerDueDate.Checked)
                DateTimePickerDueDate.Format = DateTimePickerFormat.Long;
            else
            {
                DateTimePickerDueDate.Format = DateTimePickerFormat.Custom;
                DateTimePickerDueDate.CustomFormat = " ";
            }
        }

        private void checkBoxArchived_CheckedChanged(object sender, EventArgs e)
        {
            // Setting NotArchived raises its handler, which writes back the value Archived already
            // has, so the exchange ends there.
            checkBoxNotArchived.Checked = !checkBoxArchived.Checked;
        }

        private void checkBoxNotArchived_CheckedChanged(object sender, EventArgs e)
        {
            checkBoxArchived.Checked = !checkBoxNotArchived.Checked;

            // Active and Passive can be edited only while the parent is not archived.
            if (((CheckBox)sender).Checked)
            {
                checkBoxPassive.Enabled = true;
                checkBoxActive.Enabled = true;
            }
            else
            {
                checkBoxPassive.Enabled = false;
                checkBoxActive.Enabled = false;
            }
        }

        private void checkBoxActive_CheckedChanged(object sender, EventArgs e)
        {
            // hvis ikke det ene er, så er det andet
            checkBoxPassive.Checked = !checkBoxActive.Checked;
        }

        private void checkBoxPassive_CheckedChanged(object sender, EventArgs e)
        {
            // Active and Passive mirror each other the same way Archived and NotArchived do.
            checkBoxActive.Checked = !checkBoxPassive.Checked;
        }

        public void ConfigureArchivedGUI(ParentObject parent, bool isObservation)
        {
            ConfigureArchivedLabel(parent.Archived, isObservation);

            // When the parent does not allow manual editing, names, zip code and address become
            // read-only and both protection checkboxes are disabled.
            TextBoxFirstname.ReadOnly = !parent.IsManualEditingAllowed;
            TextBoxLastname.ReadOnly = !parent.IsManualEditingAllowed;
            TextBoxZipCode.ReadOnly = !parent.IsManualEditingAllowed;
            TextBoxAddress.ReadOnly = !parent.IsManualEditingAllowed;
            TextBoxAddress.ResetBackColor();
            checkBoxIsPhoneNumberProtected.Enabled = parent.IsManualEditingAllowed;
            checkBoxAddressProtection.Enabled = parent.IsManualEditingAllowed;
        }

        public void ConfigureArchivedLabel(bool archived, bool isObservation)
        {
            labelImportantInformation.Text = archived ? "F O R Æ L D E R E N  E R  A R K I V E R E T" : "O B S";
            // The banner shows when the parent is archived or the view is an observation, and the
            // archived text takes precedence.
            labelImportantInformation.Visible = archived || isObservation;
        }
    }
}
