/*
 * Shows a mother's welfare schema as a grid of checkbox questions with one column per visit (BA,
 * A1, B1, C1, D1), split into a physical-health section and a mental-condition section, each with
 * per-visit comment boxes and "no comments" flags. The owner loads it one visit at a time through
 * FillGUI, which writes that visit's date, flags, comments and question column from a data object.
 * Picking a visit in the combo box or pressing Edit only raises events carrying the visit type, so
 * the owner decides what follows. Content changes reported to guiWatcher1_ContentChanged are
 * forwarded through ContentChanged, after any "no comments" checkbox has disabled and cleared its
 * column.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public partial class ParentWelfareMotherSchemaControl : UserControl
	{
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        private GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.Label label1;
        private System.Windows.Forms.Panel panelDetail;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private ErrorProvider errorProvider1;
        internal PrireRel.ObdeRa.Controls.Panel panelExaminationTitle;
        internal PrireRel.ObdeRa.Controls.Panel panelDateTitleA1;
        internal PrireRel.ObdeRa.Controls.Label labelTitleA1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateTitleB1;
        internal PrireRel.ObdeRa.Controls.Label labelTitleB1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateTitleC1;
        internal PrireRel.ObdeRa.Controls.Label labelTitleC1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateTitleD1;
        internal PrireRel.ObdeRa.Controls.Label labelTitleD1;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.Panel panelNoCommentsTitle;
        internal PrireRel.ObdeRa.Controls.Label label5;
        internal PrireRel.ObdeRa.Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.Panel panelCreatedInfo;
        private PrireRel.ObdeRa.Controls.Label labelCreatedDate;
        private PrireRel.ObdeRa.Controls.Label labelCreatedBy;
        internal PrireRel.ObdeRa.Controls.Label label14;
        internal PrireRel.ObdeRa.Controls.Label label18;
        internal PrireRel.ObdeRa.Controls.Panel panelLastChangedInfo;
        private PrireRel.ObdeRa.Controls.Label labelLastChangedBy;
        private PrireRel.ObdeRa.Controls.Label labelLastChanged;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.Label label8;
        internal PrireRel.ObdeRa.Controls.Label label9;
        internal PrireRel.ObdeRa.Controls.Panel panelDateTitleBA;
        internal PrireRel.ObdeRa.Controls.Label labelTitlePregnancy;
        internal PrireRel.ObdeRa.Controls.Panel panelVisitType;
        private PrireRel.ObdeRa.Controls.Button buttonEdit;
        internal PrireRel.ObdeRa.Controls.Label label7;
        /// <summary>
        /// The order of the items added to this combo box in the constructor is the index-to-visit
        /// mapping that both comboBoxVisitationToEdit_SelectedIndexChanged and buttonEdit_Click
        /// rely on: index 0 is BA, then A1, B1, C1 and D1.
        /// </summary>
        private PrireRel.ObdeRa.Controls.ComboBox comboBoxVisitationToEdit;
        internal PrireRel.ObdeRa.Controls.Panel panelDateA1;
        internal SimpleDateTimePicker simpleDateTimePickerVisitationDateA1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateB1;
        internal SimpleDateTimePicker simpleDateTimePickerVisitationDateB1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateC1;
        internal SimpleDateTimePicker simpleDateTimePickerVisitationDateC1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateD1;
        internal SimpleDateTimePicker simpleDateTimePickerVisitationDateD1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateBA;
        internal SimpleDateTimePicker simpleDateTimePickerVisitationDateBA;
        private PrireRel.ObdeRa.Controls.Label labelQ4Comments;
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalLeft;
        private PrireRel.ObdeRa.Controls.Label labelMotherHealthValidated;
        /// <summary>
        /// The physical-health section has "no comments" flags only for BA and A1, while the
        /// mental-condition section has them for A1 through D1. guiWatcher1_ContentChanged and
        /// FillGUI both follow this split.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMothersHealthNoCommentsBA;
        private PrireRel.ObdeRa.Controls.Label labelctrlMaternityVisitMothersHealth;
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalCommentLeftBA;
        private PrireRel.ObdeRa.Controls.Panel flowLayoutPanelMid;
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalCommentBA;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMothersHealthCommentsBA;
        private PrireRel.ObdeRa.Controls.Panel flowLayoutPanelTop;
        /// <summary>
        /// Each question row exposes one checkbox per visit column, which FillGUI reaches with
        /// GetCheckBoxItem using the visit type's numeric value as the column index.
        /// </summary>
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthBleeding;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthPelvisProblems;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthCrackedNipples;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthBreastTenderness;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthPrecipitates;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthBreastSurgery;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthSectio;
        /// <summary>
        /// Passed as parentPanel to SetQuestionEnableLogicOnNoCommentChange, so a health "no
        /// comments" flag only enables, disables or clears columns among the health questions.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalQuestions;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthRupture;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthPain;
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalCommentA1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMothersHealthCommentsA1;
        private PrireRel.ObdeRa.Controls.Panel panelPhysicalCommentLeftA1;
        private PrireRel.ObdeRa.Controls.Label label10;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthReferred;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMothersHealthOther;
        /// <summary>
        /// Container for the six mental-condition question rows. It plays the same scoping role for
        /// the mental "no comments" flags that panelPhysicalQuestions plays for the health flags.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panelMentalQuestions;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionSad;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionTroubleFree;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionSleep;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionAnxiety;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionOther;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMotherMentalConditionReferred;
        private PrireRel.ObdeRa.Controls.Panel panelMentalLeft;
        private PrireRel.ObdeRa.Controls.Label labelMotherMentalValidated;
        private PrireRel.ObdeRa.Controls.Label label16;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentD1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMotherMentalConditionCommentsD1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentC1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMotherMentalConditionCommentsC1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftD1;
        private PrireRel.ObdeRa.Controls.Label label17;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftC1;
        private PrireRel.ObdeRa.Controls.Label label19;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentB1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMotherMentalConditionCommentsB1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftB1;
        private PrireRel.ObdeRa.Controls.Label label20;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentA1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMotherMentalConditionCommentsA1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftA1;
        private PrireRel.ObdeRa.Controls.Label label21;
        internal PrireRel.ObdeRa.Controls.Label label23;
        internal PrireRel.ObdeRa.Controls.Label label24;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMothersHealthNoCommentsA1;
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.Label label28;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherMentalConditionNoCommentsD1;
        internal PrireRel.ObdeRa.Controls.Label label29;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherMentalConditionNoCommentsC1;
        internal PrireRel.ObdeRa.Controls.Label label30;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherMentalConditionNoCommentsB1;
        internal PrireRel.ObdeRa.Controls.Label label31;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherMentalConditionNoCommentsA1;

		public bool _boolAllowVisitationEdit = true;

        /// <summary>
        /// Both edit events carry the chosen visit type. VisitationSelectedForEditing fires as soon
        /// as the combo box selection changes, and EditVisitation fires only when the Edit button
        /// is clicked.
        /// </summary>
        public event EditVisitationEventHandler EditVisitation;
        public event EditVisitationEventHandler VisitationSelectedForEditing;
        public event EventHandler SaveVisitation;
        public event EventHandler CancelVisitation;

		/// <summary>
		/// Raised by guiWatcher1_ContentChanged for every watched change, with the original sender
		/// and arguments passed through unchanged.
		/// </summary>
		internal event EventHandler ContentChanged;

		public ParentWelfareMotherSchemaControl()
		{
			// Controls must exist before ClearValidatingLabels and the setup below touch them.
			InitializeComponent();
			ClearValidatingLabels();

            // The visit labels are added in the same order the switch statements map indexes to
            // visit types, so reordering these lines changes which visit each selection reports.
            this.comboBoxVisitationToEdit.Items.Add("Besøg BA");
            this.comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextA1);
            this.comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextB1);
            this.comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextC1);
            this.comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextD1);

            // Called after the combo box items are added, so ModifySchemaTexts sees the control
            // with its visit list already in place.
            SchemaUIHelper.ModifySchemaTexts(this);

            // Edit starts disabled and is not enabled anywhere in this file, so the owner must
            // enable it before buttonEdit_Click can ever run.
            this.buttonEdit.Enabled = false;

            // All five visit dates start read-only and blank; FillGUI later fills the date of each
            // visit it loads.
            this.simpleDateTimePickerVisitationDateBA.Enabled = false;
            this.simpleDateTimePickerVisitationDateA1.Enabled = false;
            this.simpleDateTimePickerVisitationDateB1.Enabled = false;
            this.simpleDateTimePickerVisitationDateC1.Enabled = false;
            this.simpleDateTimePickerVisitationDateD1.Enabled = false;

            this.simpleDateTimePickerVisitationDateBA.Text = "";
            this.simpleDateTimePickerVisitationDateA1.Text = "";
            this.simpleDateTimePickerVisitationDateB1.Text = "";
            this.simpleDateTimePickerVisitationDateC1.Text = "";
            this.simpleDateTimePickerVisitationDateD1.Text = "";
        }

		/// <summary>
		/// The four header properties are write-only and just set label text. The two dates are
		/// shown as two-digit day, two-digit month and four-digit year joined by dashes, and the
		/// time of day is dropped.
		/// </summary>
		public string CreatedBy
		{
			set { this.labelCreatedBy.Text = value; }
		}

		public DateTime CreatedDate
		{
			set { this.labelCreatedDate.Text = value.ToString("dd-MM-yyyy"); }
		}

		public string LastChangedBy
		{
			set { this.labelLastChangedBy.Text = value; }
		}

		public DateTime LastChanged
		{
			set { this.labelLastChanged.Text = value.ToString("dd-MM-yyyy"); }
		}


        #region EventHandlers

        /// <summary>
        /// Maps the selected index to a visit type and raises VisitationSelectedForEditing. An
        /// index outside 0–4, such as -1 when the selection is cleared, matches no case and raises
        /// nothing.
        /// </summary>
        private void comboBoxVisitationToEdit_SelectedIndexChanged(object sender, EventArgs e)
        {
            switch (this.comboBoxVisitationToEdit.SelectedIndex)
            {
                case 0:
                    OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes.BA);
                    break;
                case 1:
                    OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes.A1);
                    break;
                case 2:
                    OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes.B1);
                    break;
                case 3:
                    OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes.C1);
                    break;
                case 4:
                    OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes.D1);
                    break;
            }
        }

        /// <summary>
        /// Uses the same index-to-visit mapping as the selection handler but raises EditVisitation
        /// instead. With no item selected, the click does nothing.
        /// </summary>
        private void buttonEdit_Click(object sender, EventArgs e)
        {
            switch (this.comboBoxVisitationToEdit.SelectedIndex)
            {
                case 0:
                    OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes.BA);
                    break;
                case 1:
                    OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes.A1);
                    break;
                case 2:
                    OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes.B1);
                    break;
                case 3:
                    OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes.C1);
                    break;
                case 4:
                    OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes.D1);
                    break;
            }
        }

        /// <summary>
        /// The null check means a click or selection change with no subscriber is silently ignored
        /// rather than throwing.
        /// </summary>
        protected void OnEditVisitation(ParentWelfareMotherSchemaVisitationTypes visitation)
        {
            if (EditVisitation != null)
            {
                EditVisitation(visitation);
            }
        }

        protected void OnVisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes visitation)
        {
            if (VisitationSelectedForEditing != null)
            {
                VisitationSelectedForEditing(visitation);
            }
        }


        /// <summary>
        /// Only the six "no comments" checkboxes get extra handling here; any other sender,
        /// including other checkboxes, goes straight to forwarding. The enable and clear logic runs
        /// before ContentChanged is raised, so listeners see the column already disabled and
        /// emptied.
        /// </summary>
        private void guiWatcher1_ContentChanged(Object sender, System.EventArgs e)
		{
            if (sender is PrireRel.ObdeRa.Controls.CheckBox)
            {
                var checkBox = (PrireRel.ObdeRa.Controls.CheckBox)sender;
                // Each sender test pairs a flag with its visit column, its own comment box and its
                // section's question panel. For example, checkBoxMotherMentalConditionNoCommentsB1
                // acts on column B1 of panelMentalQuestions and
                // textBoxMotherMentalConditionCommentsB1.
                if (sender == this.checkBoxMothersHealthNoCommentsBA)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.BA, this.textBoxMothersHealthCommentsBA, this.panelPhysicalQuestions);
                }
                if (sender == this.checkBoxMothersHealthNoCommentsA1)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.A1, this.textBoxMothersHealthCommentsA1, this.panelPhysicalQuestions);
                }
                if (sender == this.checkBoxMotherMentalConditionNoCommentsA1)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.A1, this.textBoxMotherMentalConditionCommentsA1, this.panelMentalQuestions);
                }
                if (sender == this.checkBoxMotherMentalConditionNoCommentsB1)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.B1, this.textBoxMotherMentalConditionCommentsB1, this.panelMentalQuestions);
                }
                if (sender == this.checkBoxMotherMentalConditionNoCommentsC1)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.C1, this.textBoxMotherMentalConditionCommentsC1, this.panelMentalQuestions);
                }
                if (sender == this.checkBoxMotherMentalConditionNoCommentsD1)
                {
                    SetQuestionEnableLogicOnNoCommentChange(checkBox.Checked, ParentWelfareMotherSchemaVisitationTypes.D1, this.textBoxMotherMentalConditionCommentsD1, this.panelMentalQuestions);
                }
                
            }
            // Forwarding happens for every change, not only for checkbox changes, so owners can
            // track unsaved edits from any watched control.
            if (ContentChanged != null)
			{
				ContentChanged(sender, e);
			}
		}

        /// <summary>
        /// Checking "no comments" disables the visit's question column and its comment box, then
        /// empties the text and unchecks every box in that column. Unchecking the flag re-enables
        /// them but does not restore the cleared answers, so data removed this way is gone from the
        /// form.
        /// </summary>
        private void SetQuestionEnableLogicOnNoCommentChange(bool noComments, ParentWelfareMotherSchemaVisitationTypes type, PrireRel.ObdeRa.Controls.TextBox commentTextBox, Control parentPanel)
        {
            // The column is enabled or disabled before it is cleared. With noComments true, the
            // column ends up both disabled and unchecked.
            enableCheckBoxColumn(type, !noComments, parentPanel);
            commentTextBox.Enabled = !noComments;
            if (noComments)
            {
                commentTextBox.Text = "";
                SetCheckBoxColumn(type, false, parentPanel);
            }
        }

        #endregion

        /// <summary>
        /// Loads one visit's stored answers into its column. The visit type chooses which date
        /// picker, flags and comment boxes are written, and its numeric value chooses the question
        /// column. Other visits' columns are left untouched, so the owner calls this once per visit
        /// to fill the whole grid.
        /// </summary>
        internal void FillGUI(ParentWelfareMotherJournalSchemaDataObject obj, ParentWelfareMotherSchemaVisitationTypes idx)
        {
            // This integer is passed to every GetCheckBoxItem call below. The question rows must
            // therefore order their columns to match the numeric values of
            // ParentWelfareMotherSchemaVisitationTypes.
            int index = (int)idx;

            // Only the picker for this visit gets a date. Pickers for visits never passed to
            // FillGUI keep the blank text set in the constructor.
            switch (idx)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    this.simpleDateTimePickerVisitationDateBA.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    this.simpleDateTimePickerVisitationDateA1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    this.simpleDateTimePickerVisitationDateB1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    this.simpleDateTimePickerVisitationDateC1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    this.simpleDateTimePickerVisitationDateD1.DateTime = obj.VisitationDate;
                    break;
            }

            // Which fields exist depends on the visit. BA writes only the health flag and comment,
            // A1 writes both sections, and B1, C1 and D1 write only the mental ones. The data
            // object's other flag and comment are ignored for those visits. Each flag is set
            // before its comment text and before the question boxes. So if setting a flag triggers
            // the clearing logic in SetQuestionEnableLogicOnNoCommentChange, the stored values
            // assigned afterwards still land.
            switch (idx)
            {
                case ParentWelfareMotherSchemaVisitationTypes.BA:
                    this.checkBoxMothersHealthNoCommentsBA.Checked = obj.MothersHealthNoComments;
                    this.textBoxMothersHealthCommentsBA.Text = obj.MothersHealthComments;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.A1:
                    this.checkBoxMothersHealthNoCommentsA1.Checked = obj.MothersHealthNoComments;
                    this.checkBoxMotherMentalConditionNoCommentsA1.Checked = obj.MotherMentalConditionNoComments;
                    this.textBoxMothersHealthCommentsA1.Text = obj.MothersHealthComments;
                    this.textBoxMotherMentalConditionCommentsA1.Text = obj.MotherMentalConditionComments;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.B1:
                    this.checkBoxMotherMentalConditionNoCommentsB1.Checked = obj.MotherMentalConditionNoComments;
                    this.textBoxMotherMentalConditionCommentsB1.Text = obj.MotherMentalConditionComments;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.C1:
                    this.checkBoxMotherMentalConditionNoCommentsC1.Checked = obj.MotherMentalConditionNoComments;
                    this.textBoxMotherMentalConditionCommentsC1.Text = obj.MotherMentalConditionComments;
                    break;
                case ParentWelfareMotherSchemaVisitationTypes.D1:
                    this.checkBoxMotherMentalConditionNoCommentsD1.Checked = obj.MotherMentalConditionNoComments;
                    this.textBoxMotherMentalConditionCommentsD1.Text = obj.MotherMentalConditionComments;
                    break;
            }
            
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthBleeding.GetCheckBoxItem(index)).Checked = obj.MothersHealthBleeding;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthPelvisProblems.GetCheckBoxItem(index)).Checked = obj.MothersHealthPelvis;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthCrackedNipples.GetCheckBoxItem(index)).Checked = obj.MothersHealthCrackedNipples;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthBreastTenderness.GetCheckBoxItem(index)).Checked = obj.MothersHealthBreastTenderness;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthEarlierBreastfeedingProblems.GetCheckBoxItem(index)).Checked = obj.MothersHealthEarlierBreastfeedingProblems;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthBreastSurgery.GetCheckBoxItem(index)).Checked = obj.MothersHealthBreastSurgery;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthPrecipitates.GetCheckBoxItem(index)).Checked = obj.MothersHealthPrecipitates;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthSectio.GetCheckBoxItem(index)).Checked = obj.MothersHealthSectio;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthRupture.GetCheckBoxItem(index)).Checked = obj.MothersHealthRupture;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthPain.GetCheckBoxItem(index)).Checked = obj.MothersHealthPain;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthOther.GetCheckBoxItem(index)).Checked = obj.MothersHealthOther;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMothersHealthReferred.GetCheckBoxItem(index)).Checked = obj.MothersHealthReferred;

            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionAnxiety.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionAnxiety;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionSad.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionSad;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionSleep.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionSleep;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionTroubleFree.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionTroublefree;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionOther.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionOther;
            ((System.Windows.Forms.CheckBox)this.parentWelfareSchemaQuestionMotherMentalConditionReferred.GetCheckBoxItem(index)).Checked = obj.MotherMentalConditionReferred;
        }
    }
}
