/*
 * A WinForms user control that shows one questionnaire with four editable visit columns, A1, B1,
 * C1 and D1, each with a visit date, a no-comments checkbox, a comment box and one checkbox per
 * mental-condition question row. The host picks a column in the combo box and is told through
 * VisitationSelectedForEditing and EditVisitation, then calls AllowVisitationEdit to unlock that
 * column's controls. Data moves between a ParentWelfareFatherJournalSchemaDataObject and one
 * column at a time through FillGUI and FillDataObj, and IsValid checks that column before the host
 * saves. The watcher handler enforces the no-comments rule: ticking the box clears and locks the
 * column's answers, and every change is forwarded through this control's own ContentChanged event.
 * Save and Cancel only raise events, and the host does the storing or discarding.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using log4net;
using System.Reflection;

using PrireRel.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public class ParentWelfareFatherSchemaControl : System.Windows.Forms.UserControl
    {

        /// <summary>
        /// Logger keyed to this class by reflecting on the current method's declaring type.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.Label label1;
        private System.Windows.Forms.Panel panelDetail;
        /// <summary>
        /// Created with the components container in InitializeComponent, with CurrentState true and
        /// SetFocusOnError false, and internal so other code in the same assembly can reach it.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// Shows validation messages next to controls. IsValid clears it on entry and sets at most
        /// one error per call, and ClearErrors blanks only the four date pickers.
        /// </summary>
        private System.Windows.Forms.ErrorProvider errorProvider1;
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
        internal PrireRel.ObdeRa.Controls.Panel panelVisitType;
        private PrireRel.ObdeRa.Controls.Button buttonEdit;
        internal PrireRel.ObdeRa.Controls.Label label7;
        /// <summary>
        /// Holds four items added in the constructor in the order A1, B1, C1, D1. Both the
        /// selection handler and the edit button handler map SelectedIndex 0 to 3 back to those
        /// visit types, so the item order and those switches must change together.
        /// </summary>
        private PrireRel.ObdeRa.Controls.ComboBox comboBoxVisitationToEdit;
        internal PrireRel.ObdeRa.Controls.Panel panelDateA1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateA1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateB1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateB1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateC1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateC1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateD1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateD1;
        internal PrireRel.ObdeRa.Controls.Panel panelDateBA;
        private PrireRel.ObdeRa.Controls.Panel flowLayoutPanelMid;
        private PrireRel.ObdeRa.Controls.Panel flowLayoutPanelTop;
        /// <summary>
        /// Direct parent of the six question rows. Every call to enableCheckBoxColumn and
        /// SetCheckBoxColumn passes this panel, so only question controls whose Parent is this
        /// panel are affected.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panelMentalQuestions;
        /// <summary>
        /// Question rows. FillGUI and FillDataObj map each one to a matching flag on the data
        /// object, and IsValid counts all but the referred row toward the required-answer check.
        /// </summary>
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionSad;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionTroubleFree;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionSleep;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionAnxiety;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionOther;
        private ParentWelfareSchemaQuestion parentWelfareSchemaQuestionMentalConditionReferred;
        private PrireRel.ObdeRa.Controls.Panel panelMentalLeft;
        /// <summary>
        /// Its text is blanked in the constructor, but the label stays in place as the anchor for
        /// the error icon that IsValid sets when the mental-condition section is left unanswered.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelMotherMentalValidated;
        private PrireRel.ObdeRa.Controls.Label label16;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentD1;
        /// <summary>
        /// One comment box per visit column, limited to 255 characters by InitializeComponent. A
        /// column's box is disabled and emptied whenever that column's no-comments checkbox is
        /// ticked.
        /// </summary>
        private PrireRel.ObdeRa.Controls.TextBox textBoxMentalConditionCommentsD1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentC1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMentalConditionCommentsC1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftD1;
        private PrireRel.ObdeRa.Controls.Label label17;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftC1;
        private PrireRel.ObdeRa.Controls.Label label19;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentB1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMentalConditionCommentsB1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftB1;
        private PrireRel.ObdeRa.Controls.Label label20;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentA1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxMentalConditionCommentsA1;
        private PrireRel.ObdeRa.Controls.Panel panelMentalCommentLeftA1;
        private PrireRel.ObdeRa.Controls.Label label21;

        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.Label label28;
        /// <summary>
        /// One no-comments checkbox per column, each registered with guiWatcher1 through
        /// SetNotifyOnChange. Its Visible state decides whether IsValid checks the mental section
        /// for that column at all.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionNoCommentsD1;
        internal PrireRel.ObdeRa.Controls.Label label29;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionNoCommentsC1;
        internal PrireRel.ObdeRa.Controls.Label label30;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionNoCommentsB1;
        internal PrireRel.ObdeRa.Controls.Label label31;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionNoCommentsA1;

        /// <summary>
        /// Raised by the edit button with the visit type chosen in the combo box. Nothing is raised
        /// when no item is selected.
        /// </summary>
        public event EditVisitationEventHandler EditVisitation;
        /// <summary>
        /// Raised as soon as the combo selection changes, before any edit is requested. The host
        /// can respond, for example by setting SelectedVisitCanBeEdited.
        /// </summary>
        public event EditVisitationEventHandler VisitationSelectedForEditing;
        /// <summary>
        /// Save and Cancel are raised with this control as sender and new empty event args.
        /// </summary>
        public event EventHandler SaveVisitation;
        public event EventHandler CancelVisitation; 
        public delegate void EditVisitationEventHandler(ParentWelfareFatherSchemaVisitationTypes visitation);

        /// <summary>
        /// Forwarded from guiWatcher1 with the original sender and args, after the no-comments
        /// logic has run.
        /// </summary>
        internal event EventHandler ContentChanged;
        /// <summary>
        /// Backing value for EnableVisitEditing. Assigning the field directly skips the combo box
        /// and edit button updates that the property setter performs.
        /// </summary>
        public bool _boolAllowVisitationEdit = true;
        public ParentWelfareFatherSchemaControl()
            : base()
        {
            InitializeComponent();

            ClearValidatingLabels();

            // These four items fix the index mapping used by both combo-dependent handlers: 0 is
            // A1, 1 is B1, 2 is C1 and 3 is D1.
            comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextA1);
            comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextB1);
            comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextC1);
            comboBoxVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextD1);

            SchemaUIHelper.ModifySchemaTexts(this);


            // At this point the objects, expect the panels, are enabled/disabled if needed. So Enabled is a command for the user to see, not for the programmer!
            buttonEdit.Enabled = false;
            // All four pickers start disabled, and in this control only AllowVisitationEdit with
            // allow true turns one on.
            simpleDateTimePickerVisitationDateA1.Enabled = false;
            simpleDateTimePickerVisitationDateB1.Enabled = false;
            simpleDateTimePickerVisitationDateC1.Enabled = false;
            simpleDateTimePickerVisitationDateD1.Enabled = false;
 
            // make sure the date boxes are empty
            simpleDateTimePickerVisitationDateA1.Text = "";
            // Blank text replaces the value set in InitializeComponent. IsValid reports a blank
            // picker as missing, and AllowVisitationEdit fills a blank picker with the current
            // time when its column is unlocked.
            simpleDateTimePickerVisitationDateB1.Text = "";
            simpleDateTimePickerVisitationDateC1.Text  = "";
            simpleDateTimePickerVisitationDateD1.Text= "";

        }

        /// <summary>
        /// Write-only, and the text is shown exactly as given.
        /// </summary>
        public string CreatedBy
        {
            set
            {
                labelCreatedBy.Text = value;
            }
        }

        /// <summary>
        /// Write-only. The value is shown as a two-digit day, a two-digit month and a four-digit
        /// year joined by dashes, with the time part dropped.
        /// </summary>
        public DateTime CreatedDate
        {
            set
            {
                labelCreatedDate.Text = value.ToString("dd-MM-yyyy");
            }
        }
        public string LastChangedBy
        {
            set
            {
                labelLastChangedBy.Text = value;
            }
        }
        /// <summary>
        /// Same format as CreatedDate.
        /// </summary>
        public DateTime LastChanged
        {
            set
            {
                labelLastChanged.Text = value.ToString("dd-MM-yyyy");
            }
        }
 
        /// <summary>
        /// Translates the combo index to a visit type and raises VisitationSelectedForEditing.
        /// Index -1, which the combo reports when nothing is selected, matches no case and raises
        /// nothing.
        /// </summary>
        private void comboBoxVisitationToEdit_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            switch (comboBoxVisitationToEdit.SelectedIndex)
            {
                case 0:
                    OnVisitationSelectedForEditing(ParentWelfareFatherSchemaVisitationTypes.A1);
                    break;
                case 1:
                    OnVisitationSelectedForEditing(ParentWelfareFatherSchemaVisitationTypes.B1);
                    break;
                case 2:
                    OnVisitationSelectedForEditing(ParentWelfareFatherSchemaVisitationTypes.C1);
                    break;
                case 3:
                    OnVisitationSelectedForEditing(ParentWelfareFatherSchemaVisitationTypes.D1);
                    break;
            }

        }
        /// <summary>
        /// Uses the same index mapping as the selection handler and raises EditVisitation for the
        /// selected column. With no selection nothing happens.
        /// </summary>
        private void buttonEdit_Click(object sender, System.EventArgs e)
        {

            switch (comboBoxVisitationToEdit.SelectedIndex)
            {
                case 0:
                    OnEditVisitation(ParentWelfareFatherSchemaVisitationTypes.A1);
                    break;
                case 1:
                    OnEditVisitation(ParentWelfareFatherSchemaVisitationTypes.B1);
                    break;
                case 2:
                    OnEditVisitation(ParentWelfareFatherSchemaVisitationTypes.C1);
                    break;
                case 3:
                    OnEditVisitation(ParentWelfareFatherSchemaVisitationTypes.D1);
                    break;
            }
        }
        /// <summary>
        /// Raises the event only when a handler is attached, and with none the call does nothing.
        /// OnVisitationSelectedForEditing follows the same pattern.
        /// </summary>
        protected void OnEditVisitation(ParentWelfareFatherSchemaVisitationTypes visitation)
        {

            if (EditVisitation != null)
            {
                EditVisitation(visitation);
            }
        }
        protected void OnVisitationSelectedForEditing(ParentWelfareFatherSchemaVisitationTypes visitation)
        {

            if (VisitationSelectedForEditing != null)
            {
                VisitationSelectedForEditing(visitation);
            }
        }
        /// <summary>
        /// Handles guiWatcher1.ContentChanged, which is wired in InitializeComponent, and
        /// AllowVisitationEdit also calls it directly with a no-comments checkbox as sender. Only a
        /// sender that is one of the four no-comments checkboxes triggers the column logic, and any
        /// other sender is just forwarded.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, System.EventArgs e)
        {
            //here the NoComments-logic is handled
            if (sender is PrireRel.ObdeRa.Controls.CheckBox)
            {
                // A PrireRel CheckBox other than the four no-comments boxes matches none of the
                // comparisons below and changes nothing.
                PrireRel.ObdeRa.Controls.CheckBox ChkNoComment = (PrireRel.ObdeRa.Controls.CheckBox)sender;
                //disable panel 
                if (sender == checkBoxMentalConditionNoCommentsA1)
                    SetQuestionEnableLogicOnNoCommentChange(ChkNoComment.Checked, ParentWelfareFatherSchemaVisitationTypes.A1, textBoxMentalConditionCommentsA1, panelMentalQuestions);
                if (sender == checkBoxMentalConditionNoCommentsB1)
                    SetQuestionEnableLogicOnNoCommentChange(ChkNoComment.Checked, ParentWelfareFatherSchemaVisitationTypes.B1, textBoxMentalConditionCommentsB1, panelMentalQuestions);
                if (sender == checkBoxMentalConditionNoCommentsC1)
                    SetQuestionEnableLogicOnNoCommentChange(ChkNoComment.Checked, ParentWelfareFatherSchemaVisitationTypes.C1, textBoxMentalConditionCommentsC1, panelMentalQuestions);
                if (sender == checkBoxMentalConditionNoCommentsD1)
                    SetQuestionEnableLogicOnNoCommentChange(ChkNoComment.Checked, ParentWelfareFatherSchemaVisitationTypes.D1, textBoxMentalConditionCommentsD1, panelMentalQuestions);

            }

            // Forwarding happens after the column has been cleared or unlocked, so subscribers see
            // the final state.
            if (ContentChanged != null)
            {
                ContentChanged(sender, e);
            }
        }



        /// <summary>
        /// When no-comments is checked, the column's question checkboxes and comment box are
        /// disabled, the comment text is emptied and every question in that column is unchecked.
        /// When it is unchecked, both are re-enabled, but answers cleared earlier are not restored.
        /// For example, ticking no-comments for B1 after answering Sleep leaves B1 with Sleep
        /// unchecked and an empty comment, even after the box is unticked again.
        /// </summary>
        private void SetQuestionEnableLogicOnNoCommentChange(bool noComments, ParentWelfareFatherSchemaVisitationTypes type, PrireRel.ObdeRa.Controls.TextBox  commentTextBox, System.Windows.Forms.Control parentPanel)
        {
            enableCheckBoxColumn(type, !noComments, parentPanel);
            commentTextBox.Enabled = !noComments;
            if (noComments)
            {
                //if noComments then unload already answered textbox data
                commentTextBox.Text = "";
                //if noComments then unload already answered checkbox data
                SetCheckBoxColumn(type, false, parentPanel);
            }
        }



        /// <summary>
        /// Loads one visit's record into its own column. The date and the no-comments/comment pair
        /// go to the controls for idx, and each question row's checkbox at column (int)idx gets the
        /// matching flag. Other columns are left as they are, so loading four visits takes four
        /// calls. For a type other than A1 to D1, only the question rows are written.
        /// </summary>
        internal void FillGUI(ParentWelfareFatherJournalSchemaDataObject obj, ParentWelfareFatherSchemaVisitationTypes idx)
        {
            // The enum's integer value is the column index that GetCheckBoxItem receives.
            int iVisitType = (int)idx;


            switch (idx)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    simpleDateTimePickerVisitationDateA1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    simpleDateTimePickerVisitationDateB1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    simpleDateTimePickerVisitationDateC1.DateTime = obj.VisitationDate;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    simpleDateTimePickerVisitationDateD1.DateTime = obj.VisitationDate;
                    break;
            }


            switch (idx)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    checkBoxMentalConditionNoCommentsA1.Checked = obj.FatherMentalConditionNoComments;
                    textBoxMentalConditionCommentsA1.Text = obj.FatherMentalConditionComments;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    checkBoxMentalConditionNoCommentsB1.Checked = obj.FatherMentalConditionNoComments;
                    textBoxMentalConditionCommentsB1.Text = obj.FatherMentalConditionComments;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    checkBoxMentalConditionNoCommentsC1.Checked = obj.FatherMentalConditionNoComments;
                    textBoxMentalConditionCommentsC1.Text = obj.FatherMentalConditionComments;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    checkBoxMentalConditionNoCommentsD1.Checked = obj.FatherMentalConditionNoComments;
                    textBoxMentalConditionCommentsD1.Text = obj.FatherMentalConditionComments;
                    break;
            }

            // The six question flags are written for every idx, including types that have no date
            // or comment control.
            parentWelfareSchemaQuestionMentalConditionAnxiety.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionAnxiety;
            parentWelfareSchemaQuestionMentalConditionSad.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionSad;
            parentWelfareSchemaQuestionMentalConditionSleep.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionSleep;
            parentWelfareSchemaQuestionMentalConditionTroubleFree.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionTroublefree;
            parentWelfareSchemaQuestionMentalConditionOther.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionOther;
            parentWelfareSchemaQuestionMentalConditionReferred.GetCheckBoxItem(iVisitType).Checked = obj.FatherMentalConditionReferred;


        }


        /// <summary>
        /// Mirror of FillGUI that copies the column for idx back into obj. It reads the date from
        /// the picker's Value, while FillGUI writes the picker's DateTime property. Properties of
        /// obj that are not assigned here keep their previous values.
        /// </summary>
        internal void FillDataObj(ParentWelfareFatherJournalSchemaDataObject obj, ParentWelfareFatherSchemaVisitationTypes idx)
        {
            int iVisitType = (int)idx;

            switch (idx)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateA1.Value;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateB1.Value;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateC1.Value;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    obj.VisitationDate = simpleDateTimePickerVisitationDateD1.Value;
                    break;
            }


            switch (idx)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    obj.FatherMentalConditionNoComments = checkBoxMentalConditionNoCommentsA1.Checked;
                    obj.FatherMentalConditionComments = textBoxMentalConditionCommentsA1.Text;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    obj.FatherMentalConditionNoComments = checkBoxMentalConditionNoCommentsB1.Checked;
                    obj.FatherMentalConditionComments = textBoxMentalConditionCommentsB1.Text;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    obj.FatherMentalConditionNoComments = checkBoxMentalConditionNoCommentsC1.Checked;
                    obj.FatherMentalConditionComments = textBoxMentalConditionCommentsC1.Text;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    obj.FatherMentalConditionNoComments = checkBoxMentalConditionNoCommentsD1.Checked;
                    obj.FatherMentalConditionComments = textBoxMentalConditionCommentsD1.Text;
                    break;
            }

            // Each question flag is read from column (int)idx of its row, so obj gets exactly what
            // that column shows, including answers the no-comments logic has cleared.
            obj.FatherMentalConditionAnxiety = parentWelfareSchemaQuestionMentalConditionAnxiety.GetCheckBoxItem(iVisitType).Checked;
            obj.FatherMentalConditionSad = parentWelfareSchemaQuestionMentalConditionSad.GetCheckBoxItem(iVisitType).Checked;
            obj.FatherMentalConditionSleep = parentWelfareSchemaQuestionMentalConditionSleep.GetCheckBoxItem(iVisitType).Checked;
            obj.FatherMentalConditionTroublefree = parentWelfareSchemaQuestionMentalConditionTroubleFree.GetCheckBoxItem(iVisitType).Checked;
            obj.FatherMentalConditionOther = parentWelfareSchemaQuestionMentalConditionOther.GetCheckBoxItem(iVisitType).Checked;
            obj.FatherMentalConditionReferred = parentWelfareSchemaQuestionMentalConditionReferred.GetCheckBoxItem(iVisitType).Checked;
        }



        /// <summary>
        /// Validates the given visitation of this control
        /// </summary>        
        /// <returns>Returns true if the visitation is valid, otherwise false.</returns>

        public bool IsValid(ParentWelfareFatherSchemaVisitationTypes visType)
        {

            //dispose the invalid data marking before refilling with new validation results
            this.errorProvider1.Clear();

            // Picks the date picker for the requested column. The checks then run in order: blank
            // text, unreadable date, future date, then the mental section. The first failure sets
            // one error and returns false.
            PrireRel.ObdeRa.Controls.SimpleDateTimePicker Picker = null;
            if (visType == ParentWelfareFatherSchemaVisitationTypes.A1)
            {
                Picker = simpleDateTimePickerVisitationDateA1;
            }
            else if (visType == ParentWelfareFatherSchemaVisitationTypes.B1)
            {
                Picker =simpleDateTimePickerVisitationDateB1;
            }
            else if (visType == ParentWelfareFatherSchemaVisitationTypes.C1)
            {
                Picker =simpleDateTimePickerVisitationDateC1;
            }
            else if (visType == ParentWelfareFatherSchemaVisitationTypes.D1)
            {
                Picker = simpleDateTimePickerVisitationDateD1;
            }

            // Blank text is tested before DateTime is read, so an untouched column gets the
            // missing-value message rather than a date message.
            if (Picker.Text.Equals(""))
            {
                this.errorProvider1.SetError(Picker, "Mangler at udfylde");
                return false;
            }

            DateTime date = Picker.DateTime;
            // A DateTime.MinValue result is treated as a date that could not be read and gets the
            // format message.
            if (date == DateTime.MinValue)
            {
                this.errorProvider1.SetError(Picker, "Besøgsdato skal angives som DD MM ÅÅ.");
                return false;
            }
            // CompareTo is positive only for a value later than today at midnight, so today's date
            // with no time part passes.
            if (date.CompareTo(System.DateTime.Today)>0)
            {
                this.errorProvider1.SetError(Picker, "Besøgsdatoen må ikke være i fremtiden");
                return false;
            }

            // Mental condition
            if (IsSectionEnabledMental(visType) && IsValidationNeededMental(visType) &&
                ShowAndChecked(parentWelfareSchemaQuestionMentalConditionSad, visType) &&
                ShowAndChecked(parentWelfareSchemaQuestionMentalConditionAnxiety, visType) &&
                ShowAndChecked(parentWelfareSchemaQuestionMentalConditionSleep, visType) &&
                ShowAndChecked(parentWelfareSchemaQuestionMentalConditionTroubleFree, visType) &&
                ShowAndChecked(parentWelfareSchemaQuestionMentalConditionOther, visType)
                )
            {
                    // Reached only when the section is visible, no-comments is unticked, and none
                    // of the shown Sad, Anxiety, Sleep, TroubleFree and Other checkboxes is
                    // ticked, because Referred is not part of the chain. For example, if only
                    // Referred is ticked in C1 this error is set, and ticking Sleep as well makes
                    // C1 valid. If all five rows were hidden for a column, the chain would always
                    // hold, and the column could pass only with no-comments ticked.
                    this.errorProvider1.SetError(labelMotherMentalValidated, "Mangler at udfylde");
                    return false;
            }

            // All checks passed. Errors from earlier calls were removed by the Clear at the start.
            return true;
        }


        /// <summary>
        /// Returns true when the question is hidden for this visit or its checkbox is unticked, so
        /// in IsValid's AND chain true means the row does not answer the section. A hidden row can
        /// therefore never satisfy the requirement.
        /// </summary>
        private bool ShowAndChecked(ParentWelfareSchemaQuestion ctrl, ParentWelfareFatherSchemaVisitationTypes visType)
        {
            int iVisitType = (int)visType;

            if (!ShowByVisitationType(ctrl, visType))
                return true;

            return !ctrl.GetCheckBoxItem(iVisitType).Checked;
        }


        /// <summary>
        /// Reads the question's per-visit EnableAnswer flag, and InitializeComponent sets BA false
        /// and A1 to D1 true on every row. Any type outside these five cases returns false, which
        /// ShowAndChecked treats as hidden.
        /// </summary>
        private bool ShowByVisitationType(ParentWelfareSchemaQuestion ctrl, ParentWelfareFatherSchemaVisitationTypes visType)
        {
            switch (visType)
            {
                case ParentWelfareFatherSchemaVisitationTypes.BA:
                    return ctrl.EnableAnswerBA;
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    return ctrl.EnableAnswerA1;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    return ctrl.EnableAnswerB1;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    return ctrl.EnableAnswerC1;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    return ctrl.EnableAnswerD1;
            }
            return false;
        }

        // is the UI Element visible
        private bool IsSectionEnabledMental(ParentWelfareFatherSchemaVisitationTypes visType)
        {
            // True only when that column's no-comments checkbox is Visible. BA and any other type
            // return false, which turns the mental check in IsValid off.
            switch (visType)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    if (this.checkBoxMentalConditionNoCommentsA1.Visible)
                        return true;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    if (this.checkBoxMentalConditionNoCommentsB1.Visible)
                        return true;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    if (this.checkBoxMentalConditionNoCommentsC1.Visible)
                        return true;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    if (this.checkBoxMentalConditionNoCommentsD1.Visible)
                        return true;
                    break;

            }
            return false;
        }

        // is the NoComments switch checked
        private bool IsValidationNeededMental(ParentWelfareFatherSchemaVisitationTypes visType)
        {
            // False for BA, for a hidden no-comments checkbox and for a ticked one. Otherwise
            // true, including for any type outside the listed cases, because those fall through to
            // the final return.
            switch (visType)
            {
                case ParentWelfareFatherSchemaVisitationTypes.BA:
                    return false;
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    if (!this.checkBoxMentalConditionNoCommentsA1.Visible || this.checkBoxMentalConditionNoCommentsA1.Checked)
                        return false;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    if (!this.checkBoxMentalConditionNoCommentsB1.Visible || this.checkBoxMentalConditionNoCommentsB1.Checked)
                        return false;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    if (!this.checkBoxMentalConditionNoCommentsC1.Visible || this.checkBoxMentalConditionNoCommentsC1.Checked)
                        return false;
                    break;
                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    if (!this.checkBoxMentalConditionNoCommentsD1.Visible || this.checkBoxMentalConditionNoCommentsD1.Checked)
                        return false;
                    break;
            }
            return true;
        }

        /// <summary>
        /// Read-only calculated value to help consuming code (child form)
        /// </summary>
        internal bool IsReferred(ParentWelfareFatherSchemaVisitationTypes visitationTypes)
        {
            // Reads only the Referred row's checkbox in the given column, whatever the no-comments
            // state and whether or not the column is enabled.
            int iVisitType = (int)visitationTypes;

            if (this.parentWelfareSchemaQuestionMentalConditionReferred.GetCheckBoxItem(iVisitType).Checked)
            {
                return true;
            }

            return false;
        }





        /// <summary>
        /// Unlocks or locks one column: its question checkboxes, no-comments checkbox, date picker
        /// and comment box all follow allow. When unlocking, a blank picker gets the current time,
        /// so an unlocked column always shows a date. Types other than A1 to D1 reach only
        /// enableCheckBoxColumn.
        /// </summary>
        public void AllowVisitationEdit(ParentWelfareFatherSchemaVisitationTypes visit, bool allow)
        {
            // The question checkboxes follow allow first, and the no-comments pass at the end of
            // each case can disable them again.
            enableCheckBoxColumn(visit, allow, panelMentalQuestions);
            switch (visit)
            {
                case ParentWelfareFatherSchemaVisitationTypes.A1:
                    checkBoxMentalConditionNoCommentsA1.Enabled = allow;
                    simpleDateTimePickerVisitationDateA1.Enabled = allow;
                    // Only a blank picker is filled, so a picker that already shows text keeps its
                    // date.
                    if (allow && simpleDateTimePickerVisitationDateA1.Text.Equals(""))
                    {
                        // if no date is assigned to the simpleDateTimePicker just set it to now.
                        simpleDateTimePickerVisitationDateA1.Value = System.DateTime.Now;
                    }
                    // With allow true, the box is enabled here and then possibly disabled again by
                    // the no-comments pass that follows. That pass also empties the box and
                    // unchecks the column when no-comments is ticked.
                    textBoxMentalConditionCommentsA1.Enabled = allow;

                    // just to make sure that the comments have the right status
                    if (allow)
                        this.guiWatcher1_ContentChanged(checkBoxMentalConditionNoCommentsA1, new EventArgs());
                    break;

                // This case and the two below repeat the A1 steps for their own controls.
                case ParentWelfareFatherSchemaVisitationTypes.B1:
                    checkBoxMentalConditionNoCommentsB1.Enabled = allow;
                    simpleDateTimePickerVisitationDateB1.Enabled = allow;
                    if (allow && simpleDateTimePickerVisitationDateB1.Text.Equals(""))
                    {
                        // if no date is assigned to the simpleDateTimePicker just set it to now.
                        simpleDateTimePickerVisitationDateB1.Value = System.DateTime.Now;
                    }

                    textBoxMentalConditionCommentsB1.Enabled = allow;


                    // just to make sure that the comments have the right status
                    if (allow)
                        this.guiWatcher1_ContentChanged(checkBoxMentalConditionNoCommentsB1, new EventArgs());
                    break;

                case ParentWelfareFatherSchemaVisitationTypes.C1:
                    checkBoxMentalConditionNoCommentsC1.Enabled = allow;
                    simpleDateTimePickerVisitationDateC1.Enabled = allow;
                    if (allow && simpleDateTimePickerVisitationDateC1.Text.Equals(""))
                    {
                        // if no date is assigned to the simpleDateTimePicker just set it to now.
                        simpleDateTimePickerVisitationDateC1.Value = System.DateTime.Now;
                    }

                    textBoxMentalConditionCommentsC1.Enabled = allow;

                    // just to make sure that the comments have the right status
                    if (allow)
                        this.guiWatcher1_ContentChanged(checkBoxMentalConditionNoCommentsC1, new EventArgs());
                    break;

                case ParentWelfareFatherSchemaVisitationTypes.D1:
                    checkBoxMentalConditionNoCommentsD1.Enabled = allow;
                    simpleDateTimePickerVisitationDateD1.Enabled = allow;
                    if (allow && simpleDateTimePickerVisitationDateD1.Text.Equals(""))
                    {
                        // if no date is assigned to the simpleDateTimePicker just set it to now.
                        simpleDateTimePickerVisitationDateD1.Value = System.DateTime.Now;
                    }

                    textBoxMentalConditionCommentsD1.Enabled = allow;

                    // just to make sure that the comments have the right status
                    if (allow)
                        this.guiWatcher1_ContentChanged(checkBoxMentalConditionNoCommentsD1, new EventArgs());
                    break;

            }
        }

        /// <summary>
        /// Walks every ParentWelfareSchemaQuestion that UIHelper.GetControlsOfType returns for this
        /// control. It calls SetEnable on column (int)visTypes only for those whose direct Parent
        /// is parentControl, so rows nested deeper or placed elsewhere are skipped.
        /// </summary>
        private void enableCheckBoxColumn(ParentWelfareFatherSchemaVisitationTypes visTypes, bool enabled, Control parentControl)
        {
            int iVisitType = (int)visTypes;

            foreach (Control ctrl in UIHelper.GetControlsOfType(this, typeof(ParentWelfareSchemaQuestion)))
            {
                if (ctrl.Parent == parentControl)
                {
                    (ctrl as ParentWelfareSchemaQuestion).SetEnable(iVisitType, enabled);
                }
            }
        }

        /// <summary>
        /// Uses the same filter as enableCheckBoxColumn but sets the Checked state of the column's
        /// checkbox in each matching row. The no-comments logic calls it with false to wipe a
        /// column.
        /// </summary>
        private void SetCheckBoxColumn(ParentWelfareFatherSchemaVisitationTypes visTypes, bool check, Control parentControl)
        {
            int iVisitType = (int)visTypes;

            foreach (Control ctrl in UIHelper.GetControlsOfType(this, typeof(ParentWelfareSchemaQuestion)))
            {
                if (ctrl.Parent == parentControl)
                {
                    (ctrl as ParentWelfareSchemaQuestion).GetCheckBoxItem(iVisitType).Checked = check;
                }
            }
        }

        /// <summary>
        /// Property to aggregate and control the visit selection and "buttonEdit.Enabled".
        /// If this property is set to false the visit selection and the edit button are disabled.
        /// If it is true the edit button is enabled when a visit is selected.
        /// </summary>
        public bool EnableVisitEditing
        {
            get { return _boolAllowVisitationEdit; }
            set
            {
                _boolAllowVisitationEdit = value;
                comboBoxVisitationToEdit.Enabled = _boolAllowVisitationEdit;
                // The edit button needs both a selection and permission, so with SelectedIndex -1
                // it stays off even when value is true. For example, value true with B1 selected
                // enables it, and value false disables both the combo and the button.
                buttonEdit.Enabled = (comboBoxVisitationToEdit.SelectedIndex != -1) && _boolAllowVisitationEdit;
            }
        }

        /// <summary>
        /// ClearErrors - just clears all errorProviders.
        /// Needed for direct deletion of a visit, since the validation should not
        /// accur in that case
        /// </summary>
        internal void ClearErrors()
        {

            // Setting an empty message removes the error icon from each date picker. The
            // mental-section icon on labelMotherMentalValidated is removed by errorProvider1.Clear
            // at the start of IsValid.
            this.errorProvider1.SetError(this.simpleDateTimePickerVisitationDateA1, "");
            this.errorProvider1.SetError(this.simpleDateTimePickerVisitationDateB1, "");
            this.errorProvider1.SetError(this.simpleDateTimePickerVisitationDateC1, "");
            this.errorProvider1.SetError(this.simpleDateTimePickerVisitationDateD1, "");
        }

        /// <summary>
        /// clears all labels that may still have text from previous validity checks
        /// </summary>
        private void ClearValidatingLabels()
        {
            // InitializeComponent gives this label a one-letter text. Blanking it keeps the label
            // in place as the error anchor with no visible text.
            labelMotherMentalValidated.Text = "";

        }

        protected void OnSaveVisitation()
        {

            if (SaveVisitation != null)
            {
                SaveVisitation(this, new EventArgs());
            }
        }
        /// <summary>
        /// Wired to buttonSave.Click in InitializeComponent. The button starts disabled there and
        /// stays so until EnableSaveCancel(true) is called.
        /// </summary>
        private void buttonSave_Click(object sender, System.EventArgs e)
        {
            OnSaveVisitation();
        }
        protected void OnCancelVisitation()
        {

            if (CancelVisitation != null)
            {
                CancelVisitation(this, new EventArgs());
            }
        }
        private void buttonCancel_Click(object sender, System.EventArgs e)
        {
            OnCancelVisitation();
        }
        /// <summary>
        /// Switches both buttons together. The designer starts Save disabled and Cancel enabled, so
        /// the two differ until this is first called.
        /// </summary>
        public void EnableSaveCancel(bool enabled)
        {
            buttonCancel.Enabled = enabled;
            buttonSave.Enabled = enabled;
        }
        /// <summary>
        /// Reads and sets buttonEdit.Enabled directly, bypassing the selection and permission test
        /// in EnableVisitEditing. A later EnableVisitEditing assignment recomputes the button from
        /// that test again.
        /// </summary>
        public bool SelectedVisitCanBeEdited
        {
            get { return buttonEdit.Enabled; }
            set
            {
                buttonEdit.Enabled = value;
            }
        }

        internal void FillSaveInfo(PrireRel.ObdeRa.Child.BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj)
        {

        }

        /// <summary>
        /// Disposing the components container releases the components created with it in
        /// InitializeComponent, including errorProvider1. base.Dispose then releases the child
        /// controls.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }







        /// <summary>
        /// Builds the layout: panelMid fills the control above a docked bottom bar holding Save and
        /// Cancel. Inside it, a header strip shows created and last-changed info and column titles,
        /// and the body places the visit-type row, date pickers, question rows, no-comments
        /// checkboxes and comment rows at fixed locations. It also registers the four no-comments
        /// checkboxes with guiWatcher1 and wires the combo, button and watcher events to the
        /// handlers above, so a renamed handler must also be renamed here.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.flowLayoutPanelMid = new PrireRel.ObdeRa.Controls.Panel();
            this.panelMentalCommentD1 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxMentalConditionCommentsD1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelMentalCommentC1 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxMentalConditionCommentsC1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelMentalCommentLeftD1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label17 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMentalCommentLeftC1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label19 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMentalCommentB1 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxMentalConditionCommentsB1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelMentalCommentLeftB1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label20 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMentalCommentA1 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxMentalConditionCommentsA1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelMentalCommentLeftA1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label21 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMentalQuestions = new PrireRel.ObdeRa.Controls.Panel();
            this.parentWelfareSchemaQuestionMentalConditionSad = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.parentWelfareSchemaQuestionMentalConditionSleep = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.parentWelfareSchemaQuestionMentalConditionAnxiety = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.parentWelfareSchemaQuestionMentalConditionOther = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.parentWelfareSchemaQuestionMentalConditionReferred = new PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema.ParentWelfareSchemaQuestion();
            this.panelMentalLeft = new PrireRel.ObdeRa.Controls.Panel();
            this.labelMotherMentalValidated = new PrireRel.ObdeRa.Controls.Label();
            this.label28 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMentalConditionNoCommentsD1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label29 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMentalConditionNoCommentsC1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMentalConditionNoCommentsB1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label31 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMentalConditionNoCommentsA1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label16 = new PrireRel.ObdeRa.Controls.Label();
            this.panelVisitType = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonEdit = new PrireRel.ObdeRa.Controls.Button();
            this.comboBoxVisitationToEdit = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.panelDateBA = new PrireRel.ObdeRa.Controls.Panel();
            this.panelDateA1 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerVisitationDateA1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panelDateB1 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerVisitationDateB1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panelDateC1 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerVisitationDateC1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panelDateD1 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerVisitationDateD1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.flowLayoutPanelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.panelCreatedInfo = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCreatedDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreatedBy = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.label18 = new PrireRel.ObdeRa.Controls.Label();
            this.panelLastChangedInfo = new PrireRel.ObdeRa.Controls.Panel();
            this.labelLastChangedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelLastChanged = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.panelNoCommentsTitle = new PrireRel.ObdeRa.Controls.Panel();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.panelExaminationTitle = new PrireRel.ObdeRa.Controls.Panel();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.panelDateTitleBA = new PrireRel.ObdeRa.Controls.Panel();
            this.panelDateTitleA1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleA1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelDateTitleB1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleB1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelDateTitleC1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleC1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelDateTitleD1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleD1 = new PrireRel.ObdeRa.Controls.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelDetail.SuspendLayout();
            this.flowLayoutPanelMid.SuspendLayout();
            this.panelMentalCommentD1.SuspendLayout();
            this.panelMentalCommentC1.SuspendLayout();
            this.panelMentalCommentLeftD1.SuspendLayout();
            this.panelMentalCommentLeftC1.SuspendLayout();
            this.panelMentalCommentB1.SuspendLayout();
            this.panelMentalCommentLeftB1.SuspendLayout();
            this.panelMentalCommentA1.SuspendLayout();
            this.panelMentalCommentLeftA1.SuspendLayout();
            this.panelMentalQuestions.SuspendLayout();
            this.panelMentalLeft.SuspendLayout();
            this.panelVisitType.SuspendLayout();
            this.panelDateA1.SuspendLayout();
            this.panelDateB1.SuspendLayout();
            this.panelDateC1.SuspendLayout();
            this.panelDateD1.SuspendLayout();
            this.flowLayoutPanelTop.SuspendLayout();
            this.panelCreatedInfo.SuspendLayout();
            this.panelLastChangedInfo.SuspendLayout();
            this.panelNoCommentsTitle.SuspendLayout();
            this.panelExaminationTitle.SuspendLayout();
            this.panelDateTitleA1.SuspendLayout();
            this.panelDateTitleB1.SuspendLayout();
            this.panelDateTitleC1.SuspendLayout();
            this.panelDateTitleD1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 0);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(700, 350);
            this.panelMid.TabIndex = 1;
            // 
            // panelDetail
            // 
            this.panelDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelDetail.AutoScroll = true;
            this.panelDetail.Controls.Add(this.flowLayoutPanelMid);
            this.panelDetail.Controls.Add(this.flowLayoutPanelTop);
            this.panelDetail.Location = new System.Drawing.Point(0, 0);
            this.panelDetail.Name = "panelDetail";
            this.panelDetail.Size = new System.Drawing.Size(700, 350);
            this.panelDetail.TabIndex = 0;
            // 
            // flowLayoutPanelMid
            // 
            this.flowLayoutPanelMid.AutoScroll = true;
            this.flowLayoutPanelMid.BackColor = System.Drawing.Color.White;
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentD1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentC1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftD1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftC1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentB1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftB1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentA1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalCommentLeftA1);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalQuestions);
            this.flowLayoutPanelMid.Controls.Add(this.panelMentalLeft);
            this.flowLayoutPanelMid.Controls.Add(this.panelVisitType);
            this.flowLayoutPanelMid.Controls.Add(this.panelDateBA);
            this.flowLayoutPanelMid.Controls.Add(this.panelDateA1);
            this.flowLayoutPanelMid.Controls.Add(this.panelDateB1);
            this.flowLayoutPanelMid.Controls.Add(this.panelDateC1);
            this.flowLayoutPanelMid.Controls.Add(this.panelDateD1);
            this.flowLayoutPanelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanelMid.Location = new System.Drawing.Point(0, 69);
            this.flowLayoutPanelMid.Name = "flowLayoutPanelMid";
            this.flowLayoutPanelMid.Size = new System.Drawing.Size(700, 281);
            this.flowLayoutPanelMid.TabIndex = 43;
            // 
            // panelMentalCommentD1
            // 
            this.panelMentalCommentD1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentD1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentD1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentD1.Controls.Add(this.textBoxMentalConditionCommentsD1);
            this.panelMentalCommentD1.Location = new System.Drawing.Point(144, 249);
            this.panelMentalCommentD1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentD1.Name = "panelMentalCommentD1";
            this.panelMentalCommentD1.Size = new System.Drawing.Size(555, 32);
            this.panelMentalCommentD1.TabIndex = 73;
            // 
            // textBoxMentalConditionCommentsD1
            // 
            this.textBoxMentalConditionCommentsD1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxMentalConditionCommentsD1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMentalConditionCommentsD1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxMentalConditionCommentsD1.Location = new System.Drawing.Point(7, 7);
            this.textBoxMentalConditionCommentsD1.MaxLength = 255;
            this.textBoxMentalConditionCommentsD1.Name = "textBoxMentalConditionCommentsD1";
            this.textBoxMentalConditionCommentsD1.Size = new System.Drawing.Size(540, 19);
            this.textBoxMentalConditionCommentsD1.TabIndex = 25;
            // 
            // panelMentalCommentC1
            // 
            this.panelMentalCommentC1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentC1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentC1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentC1.Controls.Add(this.textBoxMentalConditionCommentsC1);
            this.panelMentalCommentC1.Location = new System.Drawing.Point(144, 217);
            this.panelMentalCommentC1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentC1.Name = "panelMentalCommentC1";
            this.panelMentalCommentC1.Size = new System.Drawing.Size(555, 32);
            this.panelMentalCommentC1.TabIndex = 71;
            // 
            // textBoxMentalConditionCommentsC1
            // 
            this.textBoxMentalConditionCommentsC1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxMentalConditionCommentsC1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMentalConditionCommentsC1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxMentalConditionCommentsC1.Location = new System.Drawing.Point(7, 7);
            this.textBoxMentalConditionCommentsC1.MaxLength = 255;
            this.textBoxMentalConditionCommentsC1.Name = "textBoxMentalConditionCommentsC1";
            this.textBoxMentalConditionCommentsC1.Size = new System.Drawing.Size(540, 19);
            this.textBoxMentalConditionCommentsC1.TabIndex = 25;
            // 
            // panelMentalCommentLeftD1
            // 
            this.panelMentalCommentLeftD1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentLeftD1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentLeftD1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentLeftD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentLeftD1.Controls.Add(this.label17);
            this.panelMentalCommentLeftD1.Location = new System.Drawing.Point(0, 249);
            this.panelMentalCommentLeftD1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentLeftD1.Name = "panelMentalCommentLeftD1";
            this.panelMentalCommentLeftD1.Size = new System.Drawing.Size(144, 32);
            this.panelMentalCommentLeftD1.TabIndex = 72;
            // 
            // label17
            // 
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.Font = new System.Drawing.Font("Verdana", 7F);
            this.label17.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label17.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label17.Location = new System.Drawing.Point(4, 3);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(134, 25);
            this.label17.TabIndex = 0;
            this.label17.Text = "Bemærkninger til fars/ partners psykiske tilstand D¹";
            // 
            // panelMentalCommentLeftC1
            // 
            this.panelMentalCommentLeftC1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentLeftC1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentLeftC1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentLeftC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentLeftC1.Controls.Add(this.label19);
            this.panelMentalCommentLeftC1.Location = new System.Drawing.Point(0, 217);
            this.panelMentalCommentLeftC1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentLeftC1.Name = "panelMentalCommentLeftC1";
            this.panelMentalCommentLeftC1.Size = new System.Drawing.Size(144, 32);
            this.panelMentalCommentLeftC1.TabIndex = 70;
            // 
            // label19
            // 
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.Font = new System.Drawing.Font("Verdana", 7F);
            this.label19.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label19.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label19.Location = new System.Drawing.Point(4, 3);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(134, 25);
            this.label19.TabIndex = 0;
            this.label19.Text = "Bemærkninger til fars/ partners psykiske tilstand C¹";
            // 
            // panelMentalCommentB1
            // 
            this.panelMentalCommentB1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentB1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentB1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentB1.Controls.Add(this.textBoxMentalConditionCommentsB1);
            this.panelMentalCommentB1.Location = new System.Drawing.Point(144, 185);
            this.panelMentalCommentB1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentB1.Name = "panelMentalCommentB1";
            this.panelMentalCommentB1.Size = new System.Drawing.Size(555, 32);
            this.panelMentalCommentB1.TabIndex = 69;
            // 
            // textBoxMentalConditionCommentsB1
            // 
            this.textBoxMentalConditionCommentsB1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxMentalConditionCommentsB1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMentalConditionCommentsB1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxMentalConditionCommentsB1.Location = new System.Drawing.Point(7, 7);
            this.textBoxMentalConditionCommentsB1.MaxLength = 255;
            this.textBoxMentalConditionCommentsB1.Name = "textBoxMentalConditionCommentsB1";
            this.textBoxMentalConditionCommentsB1.Size = new System.Drawing.Size(540, 19);
            this.textBoxMentalConditionCommentsB1.TabIndex = 25;
            // 
            // panelMentalCommentLeftB1
            // 
            this.panelMentalCommentLeftB1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentLeftB1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentLeftB1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentLeftB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentLeftB1.Controls.Add(this.label20);
            this.panelMentalCommentLeftB1.Location = new System.Drawing.Point(0, 185);
            this.panelMentalCommentLeftB1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentLeftB1.Name = "panelMentalCommentLeftB1";
            this.panelMentalCommentLeftB1.Size = new System.Drawing.Size(144, 32);
            this.panelMentalCommentLeftB1.TabIndex = 67;
            // 
            // label20
            // 
            this.label20.BackColor = System.Drawing.Color.Transparent;
            this.label20.Font = new System.Drawing.Font("Verdana", 7F);
            this.label20.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label20.Location = new System.Drawing.Point(4, 3);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(134, 25);
            this.label20.TabIndex = 0;
            this.label20.Text = "Bemærkninger til fars/ partners psykiske tilstand B¹";
            // 
            // panelMentalCommentA1
            // 
            this.panelMentalCommentA1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentA1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentA1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentA1.Controls.Add(this.textBoxMentalConditionCommentsA1);
            this.panelMentalCommentA1.Location = new System.Drawing.Point(144, 153);
            this.panelMentalCommentA1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentA1.Name = "panelMentalCommentA1";
            this.panelMentalCommentA1.Size = new System.Drawing.Size(555, 32);
            this.panelMentalCommentA1.TabIndex = 68;
            // 
            // textBoxMentalConditionCommentsA1
            // 
            this.textBoxMentalConditionCommentsA1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxMentalConditionCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMentalConditionCommentsA1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxMentalConditionCommentsA1.Location = new System.Drawing.Point(7, 7);
            this.textBoxMentalConditionCommentsA1.MaxLength = 255;
            this.textBoxMentalConditionCommentsA1.Name = "textBoxMentalConditionCommentsA1";
            this.textBoxMentalConditionCommentsA1.Size = new System.Drawing.Size(540, 19);
            this.textBoxMentalConditionCommentsA1.TabIndex = 25;
            // 
            // panelMentalCommentLeftA1
            // 
            this.panelMentalCommentLeftA1.BackColor = System.Drawing.Color.White;
            this.panelMentalCommentLeftA1.BackColor2 = System.Drawing.Color.White;
            this.panelMentalCommentLeftA1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalCommentLeftA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalCommentLeftA1.Controls.Add(this.label21);
            this.panelMentalCommentLeftA1.Location = new System.Drawing.Point(0, 153);
            this.panelMentalCommentLeftA1.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalCommentLeftA1.Name = "panelMentalCommentLeftA1";
            this.panelMentalCommentLeftA1.Size = new System.Drawing.Size(144, 32);
            this.panelMentalCommentLeftA1.TabIndex = 65;
            // 
            // label21
            // 
            this.label21.BackColor = System.Drawing.Color.Transparent;
            this.label21.Font = new System.Drawing.Font("Verdana", 7F);
            this.label21.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label21.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label21.Location = new System.Drawing.Point(4, 3);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(134, 25);
            this.label21.TabIndex = 0;
            this.label21.Text = "Bemærkninger til fars/ partners psykiske tilstand A¹";
            // 
            // panelMentalQuestions
            // 
            this.panelMentalQuestions.BackColor = System.Drawing.Color.White;
            this.panelMentalQuestions.BackColor2 = System.Drawing.Color.White;
            this.panelMentalQuestions.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalQuestions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionSad);
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionTroubleFree);
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionSleep);
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionAnxiety);
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionOther);
            this.panelMentalQuestions.Controls.Add(this.parentWelfareSchemaQuestionMentalConditionReferred);
            this.panelMentalQuestions.Location = new System.Drawing.Point(144, 32);
            this.panelMentalQuestions.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalQuestions.Name = "panelMentalQuestions";
            this.panelMentalQuestions.Size = new System.Drawing.Size(555, 121);
            this.panelMentalQuestions.TabIndex = 63;
            // 
            // parentWelfareSchemaQuestionMentalConditionSad
            // 
            this.parentWelfareSchemaQuestionMentalConditionSad.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionSad.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSad.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSad.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionSad.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSad.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSad.Location = new System.Drawing.Point(0, 0);
            this.parentWelfareSchemaQuestionMentalConditionSad.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionSad.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSad.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSad.Name = "parentWelfareSchemaQuestionMentalConditionSad";
            this.parentWelfareSchemaQuestionMentalConditionSad.Question = "Ked af det/trist";
            this.parentWelfareSchemaQuestionMentalConditionSad.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSad.TabIndex = 49;
            // 
            // parentWelfareSchemaQuestionMentalConditionTroubleFree
            // 
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.Location = new System.Drawing.Point(0, 60);
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.Name = "parentWelfareSchemaQuestionMentalConditionTroubleFree";
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.Question = "\"Problemløs\"";
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionTroubleFree.TabIndex = 52;
            // 
            // parentWelfareSchemaQuestionMentalConditionSleep
            // 
            this.parentWelfareSchemaQuestionMentalConditionSleep.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionSleep.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSleep.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSleep.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionSleep.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSleep.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionSleep.Location = new System.Drawing.Point(0, 40);
            this.parentWelfareSchemaQuestionMentalConditionSleep.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionSleep.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSleep.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSleep.Name = "parentWelfareSchemaQuestionMentalConditionSleep";
            this.parentWelfareSchemaQuestionMentalConditionSleep.Question = "Søvnproblemer";
            this.parentWelfareSchemaQuestionMentalConditionSleep.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionSleep.TabIndex = 51;
            // 
            // parentWelfareSchemaQuestionMentalConditionAnxiety
            // 
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.Location = new System.Drawing.Point(0, 20);
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.Name = "parentWelfareSchemaQuestionMentalConditionAnxiety";
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.Question = "Angst";
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionAnxiety.TabIndex = 50;
            // 
            // parentWelfareSchemaQuestionMentalConditionOther
            // 
            this.parentWelfareSchemaQuestionMentalConditionOther.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionOther.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionOther.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionOther.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionOther.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionOther.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionOther.Location = new System.Drawing.Point(0, 80);
            this.parentWelfareSchemaQuestionMentalConditionOther.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionOther.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionOther.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionOther.Name = "parentWelfareSchemaQuestionMentalConditionOther";
            this.parentWelfareSchemaQuestionMentalConditionOther.Question = "Andet";
            this.parentWelfareSchemaQuestionMentalConditionOther.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionOther.TabIndex = 53;
            // 
            // parentWelfareSchemaQuestionMentalConditionReferred
            // 
            this.parentWelfareSchemaQuestionMentalConditionReferred.BackColor = System.Drawing.Color.Transparent;
            this.parentWelfareSchemaQuestionMentalConditionReferred.EnableAnswerA1 = true;
            this.parentWelfareSchemaQuestionMentalConditionReferred.EnableAnswerB1 = true;
            this.parentWelfareSchemaQuestionMentalConditionReferred.EnableAnswerBA = false;
            this.parentWelfareSchemaQuestionMentalConditionReferred.EnableAnswerC1 = true;
            this.parentWelfareSchemaQuestionMentalConditionReferred.EnableAnswerD1 = true;
            this.parentWelfareSchemaQuestionMentalConditionReferred.Location = new System.Drawing.Point(0, 100);
            this.parentWelfareSchemaQuestionMentalConditionReferred.Margin = new System.Windows.Forms.Padding(0);
            this.parentWelfareSchemaQuestionMentalConditionReferred.MaximumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionReferred.MinimumSize = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionReferred.Name = "parentWelfareSchemaQuestionMentalConditionReferred";
            this.parentWelfareSchemaQuestionMentalConditionReferred.Question = "Henvist";
            this.parentWelfareSchemaQuestionMentalConditionReferred.Size = new System.Drawing.Size(556, 20);
            this.parentWelfareSchemaQuestionMentalConditionReferred.TabIndex = 54;
            // 
            // panelMentalLeft
            // 
            this.panelMentalLeft.BackColor = System.Drawing.Color.White;
            this.panelMentalLeft.BackColor2 = System.Drawing.Color.White;
            this.panelMentalLeft.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelMentalLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMentalLeft.Controls.Add(this.labelMotherMentalValidated);
            this.panelMentalLeft.Controls.Add(this.label28);
            this.panelMentalLeft.Controls.Add(this.checkBoxMentalConditionNoCommentsD1);
            this.panelMentalLeft.Controls.Add(this.label29);
            this.panelMentalLeft.Controls.Add(this.checkBoxMentalConditionNoCommentsC1);
            this.panelMentalLeft.Controls.Add(this.label30);
            this.panelMentalLeft.Controls.Add(this.checkBoxMentalConditionNoCommentsB1);
            this.panelMentalLeft.Controls.Add(this.label31);
            this.panelMentalLeft.Controls.Add(this.checkBoxMentalConditionNoCommentsA1);
            this.panelMentalLeft.Controls.Add(this.label16);
            this.panelMentalLeft.Location = new System.Drawing.Point(0, 32);
            this.panelMentalLeft.Margin = new System.Windows.Forms.Padding(0);
            this.panelMentalLeft.Name = "panelMentalLeft";
            this.panelMentalLeft.Size = new System.Drawing.Size(144, 121);
            this.panelMentalLeft.TabIndex = 62;
            // 
            // labelMotherMentalValidated
            // 
            this.labelMotherMentalValidated.BackColor = System.Drawing.Color.Transparent;
            this.labelMotherMentalValidated.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMotherMentalValidated.ForeColor = System.Drawing.Color.Black;
            this.labelMotherMentalValidated.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMotherMentalValidated.Location = new System.Drawing.Point(113, 22);
            this.labelMotherMentalValidated.Name = "labelMotherMentalValidated";
            this.labelMotherMentalValidated.Size = new System.Drawing.Size(10, 16);
            this.labelMotherMentalValidated.TabIndex = 19;
            this.labelMotherMentalValidated.Text = "A";
            // 
            // label28
            // 
            this.label28.AutoSize = true;
            this.label28.BackColor = System.Drawing.Color.Transparent;
            this.label28.Font = new System.Drawing.Font("Verdana", 7F);
            this.label28.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label28.Location = new System.Drawing.Point(97, 34);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(18, 12);
            this.label28.TabIndex = 38;
            this.label28.Text = "D¹";
            this.label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBoxMentalConditionNoCommentsD1
            // 
            this.checkBoxMentalConditionNoCommentsD1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMentalConditionNoCommentsD1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMentalConditionNoCommentsD1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMentalConditionNoCommentsD1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMentalConditionNoCommentsD1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMentalConditionNoCommentsD1.Location = new System.Drawing.Point(100, 45);
            this.checkBoxMentalConditionNoCommentsD1.Name = "checkBoxMentalConditionNoCommentsD1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMentalConditionNoCommentsD1, true);
            this.checkBoxMentalConditionNoCommentsD1.Size = new System.Drawing.Size(18, 25);
            this.checkBoxMentalConditionNoCommentsD1.TabIndex = 37;
            this.checkBoxMentalConditionNoCommentsD1.UseVisualStyleBackColor = false;
            this.checkBoxMentalConditionNoCommentsD1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label29
            // 
            this.label29.AutoSize = true;
            this.label29.BackColor = System.Drawing.Color.Transparent;
            this.label29.Font = new System.Drawing.Font("Verdana", 7F);
            this.label29.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label29.Location = new System.Drawing.Point(75, 34);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(18, 12);
            this.label29.TabIndex = 36;
            this.label29.Text = "C¹";
            this.label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBoxMentalConditionNoCommentsC1
            // 
            this.checkBoxMentalConditionNoCommentsC1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMentalConditionNoCommentsC1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMentalConditionNoCommentsC1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMentalConditionNoCommentsC1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMentalConditionNoCommentsC1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMentalConditionNoCommentsC1.Location = new System.Drawing.Point(78, 45);
            this.checkBoxMentalConditionNoCommentsC1.Name = "checkBoxMentalConditionNoCommentsC1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMentalConditionNoCommentsC1, true);
            this.checkBoxMentalConditionNoCommentsC1.Size = new System.Drawing.Size(18, 25);
            this.checkBoxMentalConditionNoCommentsC1.TabIndex = 35;
            this.checkBoxMentalConditionNoCommentsC1.UseVisualStyleBackColor = false;
            this.checkBoxMentalConditionNoCommentsC1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label30
            // 
            this.label30.AutoSize = true;
            this.label30.BackColor = System.Drawing.Color.Transparent;
            this.label30.Font = new System.Drawing.Font("Verdana", 7F);
            this.label30.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label30.Location = new System.Drawing.Point(53, 34);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(17, 12);
            this.label30.TabIndex = 34;
            this.label30.Text = "B¹";
            this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBoxMentalConditionNoCommentsB1
            // 
            this.checkBoxMentalConditionNoCommentsB1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMentalConditionNoCommentsB1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMentalConditionNoCommentsB1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMentalConditionNoCommentsB1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMentalConditionNoCommentsB1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMentalConditionNoCommentsB1.Location = new System.Drawing.Point(56, 45);
            this.checkBoxMentalConditionNoCommentsB1.Name = "checkBoxMentalConditionNoCommentsB1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMentalConditionNoCommentsB1, true);
            this.checkBoxMentalConditionNoCommentsB1.Size = new System.Drawing.Size(18, 25);
            this.checkBoxMentalConditionNoCommentsB1.TabIndex = 33;
            this.checkBoxMentalConditionNoCommentsB1.UseVisualStyleBackColor = false;
            this.checkBoxMentalConditionNoCommentsB1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label31
            // 
            this.label31.AutoSize = true;
            this.label31.BackColor = System.Drawing.Color.Transparent;
            this.label31.Font = new System.Drawing.Font("Verdana", 7F);
            this.label31.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label31.Location = new System.Drawing.Point(30, 34);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(17, 12);
            this.label31.TabIndex = 32;
            this.label31.Text = "A¹";
            this.label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // checkBoxMentalConditionNoCommentsA1
            // 
            this.checkBoxMentalConditionNoCommentsA1.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMentalConditionNoCommentsA1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMentalConditionNoCommentsA1.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMentalConditionNoCommentsA1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMentalConditionNoCommentsA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMentalConditionNoCommentsA1.Location = new System.Drawing.Point(33, 45);
            this.checkBoxMentalConditionNoCommentsA1.Name = "checkBoxMentalConditionNoCommentsA1";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMentalConditionNoCommentsA1, true);
            this.checkBoxMentalConditionNoCommentsA1.Size = new System.Drawing.Size(18, 25);
            this.checkBoxMentalConditionNoCommentsA1.TabIndex = 31;
            this.checkBoxMentalConditionNoCommentsA1.UseVisualStyleBackColor = false;
            this.checkBoxMentalConditionNoCommentsA1.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label16
            // 
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 7F);
            this.label16.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label16.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label16.Location = new System.Drawing.Point(8, 8);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(130, 14);
            this.label16.TabIndex = 0;
            this.label16.Text = "Fars/partners psykiske tilstand";
            // 
            // panelVisitType
            // 
            this.panelVisitType.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelVisitType.BackColor2 = System.Drawing.Color.White;
            this.panelVisitType.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelVisitType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelVisitType.BorderWidth = 3;
            this.panelVisitType.Controls.Add(this.buttonEdit);
            this.panelVisitType.Controls.Add(this.comboBoxVisitationToEdit);
            this.panelVisitType.Controls.Add(this.label7);
            this.panelVisitType.Location = new System.Drawing.Point(0, 0);
            this.panelVisitType.Margin = new System.Windows.Forms.Padding(0);
            this.panelVisitType.Name = "panelVisitType";
            this.panelVisitType.Size = new System.Drawing.Size(379, 32);
            this.panelVisitType.TabIndex = 39;
            // 
            // buttonEdit
            // 
            this.buttonEdit.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonEdit.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonEdit.Location = new System.Drawing.Point(311, 6);
            this.buttonEdit.Name = "buttonEdit";
            this.buttonEdit.Size = new System.Drawing.Size(53, 20);
            this.buttonEdit.TabIndex = 2;
            this.buttonEdit.Text = "&Ret";
            this.buttonEdit.UseVisualStyleBackColor = false;
            this.buttonEdit.Click += new System.EventHandler(this.buttonEdit_Click);
            // 
            // comboBoxVisitationToEdit
            // 
            this.comboBoxVisitationToEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxVisitationToEdit.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxVisitationToEdit.ItemHeight = 12;
            this.comboBoxVisitationToEdit.Location = new System.Drawing.Point(147, 6);
            this.comboBoxVisitationToEdit.MaxDropDownItems = 25;
            this.comboBoxVisitationToEdit.Name = "comboBoxVisitationToEdit";
            this.comboBoxVisitationToEdit.Size = new System.Drawing.Size(159, 19);
            this.comboBoxVisitationToEdit.TabIndex = 1;
            this.comboBoxVisitationToEdit.SelectedIndexChanged += new System.EventHandler(this.comboBoxVisitationToEdit_SelectedIndexChanged);
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(9, 9);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(103, 16);
            this.label7.TabIndex = 0;
            this.label7.Text = "Vælg besøgstype";
            // 
            // panelDateBA
            // 
            this.panelDateBA.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateBA.BackColor2 = System.Drawing.Color.White;
            this.panelDateBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateBA.Location = new System.Drawing.Point(379, 0);
            this.panelDateBA.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateBA.Name = "panelDateBA";
            this.panelDateBA.Size = new System.Drawing.Size(64, 32);
            this.panelDateBA.TabIndex = 9;
            // 
            // panelDateA1
            // 
            this.panelDateA1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateA1.BackColor2 = System.Drawing.Color.White;
            this.panelDateA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateA1.Controls.Add(this.simpleDateTimePickerVisitationDateA1);
            this.panelDateA1.Location = new System.Drawing.Point(443, 0);
            this.panelDateA1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateA1.Name = "panelDateA1";
            this.panelDateA1.Size = new System.Drawing.Size(64, 32);
            this.panelDateA1.TabIndex = 3;
            // 
            // simpleDateTimePickerVisitationDateA1
            // 
            this.simpleDateTimePickerVisitationDateA1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationDateA1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerVisitationDateA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationDateA1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDateA1.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationDateA1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerVisitationDateA1.FourDigitYear = false;
            this.simpleDateTimePickerVisitationDateA1.Location = new System.Drawing.Point(6, 8);
            this.simpleDateTimePickerVisitationDateA1.Name = "simpleDateTimePickerVisitationDateA1";
            this.simpleDateTimePickerVisitationDateA1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationDateA1.TabIndex = 8;
            this.simpleDateTimePickerVisitationDateA1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // panelDateB1
            // 
            this.panelDateB1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateB1.BackColor2 = System.Drawing.Color.White;
            this.panelDateB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateB1.Controls.Add(this.simpleDateTimePickerVisitationDateB1);
            this.panelDateB1.Location = new System.Drawing.Point(507, 0);
            this.panelDateB1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateB1.Name = "panelDateB1";
            this.panelDateB1.Size = new System.Drawing.Size(64, 32);
            this.panelDateB1.TabIndex = 4;
            // 
            // simpleDateTimePickerVisitationDateB1
            // 
            this.simpleDateTimePickerVisitationDateB1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationDateB1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerVisitationDateB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationDateB1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDateB1.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationDateB1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerVisitationDateB1.FourDigitYear = false;
            this.simpleDateTimePickerVisitationDateB1.Location = new System.Drawing.Point(6, 8);
            this.simpleDateTimePickerVisitationDateB1.Name = "simpleDateTimePickerVisitationDateB1";
            this.simpleDateTimePickerVisitationDateB1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationDateB1.TabIndex = 8;
            this.simpleDateTimePickerVisitationDateB1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // panelDateC1
            // 
            this.panelDateC1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateC1.BackColor2 = System.Drawing.Color.White;
            this.panelDateC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateC1.Controls.Add(this.simpleDateTimePickerVisitationDateC1);
            this.panelDateC1.Location = new System.Drawing.Point(571, 0);
            this.panelDateC1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateC1.Name = "panelDateC1";
            this.panelDateC1.Size = new System.Drawing.Size(64, 32);
            this.panelDateC1.TabIndex = 5;
            // 
            // simpleDateTimePickerVisitationDateC1
            // 
            this.simpleDateTimePickerVisitationDateC1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationDateC1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerVisitationDateC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationDateC1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDateC1.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationDateC1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerVisitationDateC1.FourDigitYear = false;
            this.simpleDateTimePickerVisitationDateC1.Location = new System.Drawing.Point(6, 8);
            this.simpleDateTimePickerVisitationDateC1.Name = "simpleDateTimePickerVisitationDateC1";
            this.simpleDateTimePickerVisitationDateC1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationDateC1.TabIndex = 8;
            this.simpleDateTimePickerVisitationDateC1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // panelDateD1
            // 
            this.panelDateD1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateD1.BackColor2 = System.Drawing.Color.White;
            this.panelDateD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateD1.Controls.Add(this.simpleDateTimePickerVisitationDateD1);
            this.panelDateD1.Location = new System.Drawing.Point(635, 0);
            this.panelDateD1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateD1.Name = "panelDateD1";
            this.panelDateD1.Size = new System.Drawing.Size(64, 32);
            this.panelDateD1.TabIndex = 6;
            // 
            // simpleDateTimePickerVisitationDateD1
            // 
            this.simpleDateTimePickerVisitationDateD1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationDateD1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerVisitationDateD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationDateD1.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDateD1.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationDateD1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerVisitationDateD1.FourDigitYear = false;
            this.simpleDateTimePickerVisitationDateD1.Location = new System.Drawing.Point(6, 8);
            this.simpleDateTimePickerVisitationDateD1.Name = "simpleDateTimePickerVisitationDateD1";
            this.simpleDateTimePickerVisitationDateD1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationDateD1.TabIndex = 8;
            this.simpleDateTimePickerVisitationDateD1.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // flowLayoutPanelTop
            // 
            this.flowLayoutPanelTop.BackColor = System.Drawing.Color.White;
            this.flowLayoutPanelTop.Controls.Add(this.panelCreatedInfo);
            this.flowLayoutPanelTop.Controls.Add(this.panelLastChangedInfo);
            this.flowLayoutPanelTop.Controls.Add(this.panelNoCommentsTitle);
            this.flowLayoutPanelTop.Controls.Add(this.panelExaminationTitle);
            this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleBA);
            this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleA1);
            this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleB1);
            this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleC1);
            this.flowLayoutPanelTop.Controls.Add(this.panelDateTitleD1);
            this.flowLayoutPanelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.flowLayoutPanelTop.Location = new System.Drawing.Point(0, 0);
            this.flowLayoutPanelTop.Name = "flowLayoutPanelTop";
            this.flowLayoutPanelTop.Size = new System.Drawing.Size(700, 69);
            this.flowLayoutPanelTop.TabIndex = 60;
            // 
            // panelCreatedInfo
            // 
            this.panelCreatedInfo.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelCreatedInfo.BackColor2 = System.Drawing.Color.White;
            this.panelCreatedInfo.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelCreatedInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelCreatedInfo.Controls.Add(this.labelCreatedDate);
            this.panelCreatedInfo.Controls.Add(this.labelCreatedBy);
            this.panelCreatedInfo.Controls.Add(this.label14);
            this.panelCreatedInfo.Controls.Add(this.label18);
            this.panelCreatedInfo.Location = new System.Drawing.Point(0, 0);
            this.panelCreatedInfo.Margin = new System.Windows.Forms.Padding(0);
            this.panelCreatedInfo.Name = "panelCreatedInfo";
            this.panelCreatedInfo.Size = new System.Drawing.Size(379, 24);
            this.panelCreatedInfo.TabIndex = 58;
            // 
            // labelCreatedDate
            // 
            this.labelCreatedDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreatedDate.Location = new System.Drawing.Point(75, 4);
            this.labelCreatedDate.Name = "labelCreatedDate";
            this.labelCreatedDate.Size = new System.Drawing.Size(120, 16);
            this.labelCreatedDate.TabIndex = 1;
            this.labelCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelCreatedBy
            // 
            this.labelCreatedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreatedBy.Location = new System.Drawing.Point(263, 4);
            this.labelCreatedBy.Name = "labelCreatedBy";
            this.labelCreatedBy.Size = new System.Drawing.Size(64, 16);
            this.labelCreatedBy.TabIndex = 3;
            this.labelCreatedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label14
            // 
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 7F);
            this.label14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label14.Location = new System.Drawing.Point(235, 4);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(26, 16);
            this.label14.TabIndex = 2;
            this.label14.Text = "Af :";
            this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label18
            // 
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Font = new System.Drawing.Font("Verdana", 7F);
            this.label18.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label18.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label18.Location = new System.Drawing.Point(0, 4);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(95, 16);
            this.label18.TabIndex = 0;
            this.label18.Text = "Opret dato :";
            this.label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelLastChangedInfo
            // 
            this.panelLastChangedInfo.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelLastChangedInfo.BackColor2 = System.Drawing.Color.White;
            this.panelLastChangedInfo.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelLastChangedInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelLastChangedInfo.Controls.Add(this.labelLastChangedBy);
            this.panelLastChangedInfo.Controls.Add(this.labelLastChanged);
            this.panelLastChangedInfo.Controls.Add(this.label2);
            this.panelLastChangedInfo.Controls.Add(this.label6);
            this.panelLastChangedInfo.Controls.Add(this.label8);
            this.panelLastChangedInfo.Controls.Add(this.label9);
            this.panelLastChangedInfo.Location = new System.Drawing.Point(379, 0);
            this.panelLastChangedInfo.Margin = new System.Windows.Forms.Padding(0);
            this.panelLastChangedInfo.Name = "panelLastChangedInfo";
            this.panelLastChangedInfo.Size = new System.Drawing.Size(320, 24);
            this.panelLastChangedInfo.TabIndex = 58;
            // 
            // labelLastChangedBy
            // 
            this.labelLastChangedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelLastChangedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLastChangedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelLastChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLastChangedBy.Location = new System.Drawing.Point(268, 4);
            this.labelLastChangedBy.Name = "labelLastChangedBy";
            this.labelLastChangedBy.Size = new System.Drawing.Size(50, 16);
            this.labelLastChangedBy.TabIndex = 7;
            this.labelLastChangedBy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelLastChanged
            // 
            this.labelLastChanged.BackColor = System.Drawing.Color.Transparent;
            this.labelLastChanged.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLastChanged.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelLastChanged.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLastChanged.Location = new System.Drawing.Point(121, 5);
            this.labelLastChanged.Name = "labelLastChanged";
            this.labelLastChanged.Size = new System.Drawing.Size(120, 16);
            this.labelLastChanged.TabIndex = 5;
            this.labelLastChanged.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(944, 6);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(96, 16);
            this.label2.TabIndex = 7;
            this.label2.Text = "Login-navn";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(904, 6);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(24, 16);
            this.label6.TabIndex = 6;
            this.label6.Text = "Af";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(5, 4);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(122, 16);
            this.label8.TabIndex = 4;
            this.label8.Text = "Sidst ændret dato :";
            this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(243, 4);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(29, 16);
            this.label9.TabIndex = 6;
            this.label9.Text = "Af : ";
            this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelNoCommentsTitle
            // 
            this.panelNoCommentsTitle.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelNoCommentsTitle.BackColor2 = System.Drawing.Color.White;
            this.panelNoCommentsTitle.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelNoCommentsTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelNoCommentsTitle.Controls.Add(this.label5);
            this.panelNoCommentsTitle.Controls.Add(this.label11);
            this.panelNoCommentsTitle.Location = new System.Drawing.Point(0, 24);
            this.panelNoCommentsTitle.Margin = new System.Windows.Forms.Padding(0);
            this.panelNoCommentsTitle.Name = "panelNoCommentsTitle";
            this.panelNoCommentsTitle.Size = new System.Drawing.Size(144, 45);
            this.panelNoCommentsTitle.TabIndex = 26;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(8, 20);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(64, 12);
            this.label5.TabIndex = 9;
            this.label5.Text = "Kryds i felt";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 7F);
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(8, 4);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(129, 16);
            this.label11.TabIndex = 8;
            this.label11.Text = "Ingen bemærkninger\r\n";
            // 
            // panelExaminationTitle
            // 
            this.panelExaminationTitle.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelExaminationTitle.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelExaminationTitle.BackColor2 = System.Drawing.Color.White;
            this.panelExaminationTitle.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelExaminationTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelExaminationTitle.Controls.Add(this.label3);
            this.panelExaminationTitle.Location = new System.Drawing.Point(144, 24);
            this.panelExaminationTitle.Margin = new System.Windows.Forms.Padding(0);
            this.panelExaminationTitle.Name = "panelExaminationTitle";
            this.panelExaminationTitle.Size = new System.Drawing.Size(235, 45);
            this.panelExaminationTitle.TabIndex = 27;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(1, 5);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(228, 28);
            this.label3.TabIndex = 9;
            this.label3.Text = "Sundhedsplejerskens undersøgelser og observationer";
            // 
            // panelDateTitleBA
            // 
            this.panelDateTitleBA.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelDateTitleBA.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateTitleBA.BackColor2 = System.Drawing.Color.White;
            this.panelDateTitleBA.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateTitleBA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateTitleBA.Location = new System.Drawing.Point(379, 24);
            this.panelDateTitleBA.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateTitleBA.Name = "panelDateTitleBA";
            this.panelDateTitleBA.Size = new System.Drawing.Size(64, 45);
            this.panelDateTitleBA.TabIndex = 32;
            // 
            // panelDateTitleA1
            // 
            this.panelDateTitleA1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelDateTitleA1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateTitleA1.BackColor2 = System.Drawing.Color.White;
            this.panelDateTitleA1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateTitleA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateTitleA1.Controls.Add(this.labelTitleA1);
            this.panelDateTitleA1.Location = new System.Drawing.Point(443, 24);
            this.panelDateTitleA1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateTitleA1.Name = "panelDateTitleA1";
            this.panelDateTitleA1.Size = new System.Drawing.Size(64, 45);
            this.panelDateTitleA1.TabIndex = 31;
            // 
            // labelTitleA1
            // 
            this.labelTitleA1.AutoSize = true;
            this.labelTitleA1.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleA1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleA1.Location = new System.Drawing.Point(5, 12);
            this.labelTitleA1.Name = "labelTitleA1";
            this.labelTitleA1.Size = new System.Drawing.Size(53, 12);
            this.labelTitleA1.TabIndex = 10;
            this.labelTitleA1.Text = "A¹=Etab.";
            // 
            // panelDateTitleB1
            // 
            this.panelDateTitleB1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelDateTitleB1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateTitleB1.BackColor2 = System.Drawing.Color.White;
            this.panelDateTitleB1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateTitleB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateTitleB1.Controls.Add(this.labelTitleB1);
            this.panelDateTitleB1.Location = new System.Drawing.Point(507, 24);
            this.panelDateTitleB1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateTitleB1.Name = "panelDateTitleB1";
            this.panelDateTitleB1.Size = new System.Drawing.Size(64, 45);
            this.panelDateTitleB1.TabIndex = 32;
            // 
            // labelTitleB1
            // 
            this.labelTitleB1.AutoSize = true;
            this.labelTitleB1.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleB1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleB1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleB1.Location = new System.Drawing.Point(-1, 12);
            this.labelTitleB1.Name = "labelTitleB1";
            this.labelTitleB1.Size = new System.Drawing.Size(73, 12);
            this.labelTitleB1.TabIndex = 9;
            this.labelTitleB1.Text = "B¹=2-3 mdr.";
            // 
            // panelDateTitleC1
            // 
            this.panelDateTitleC1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelDateTitleC1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateTitleC1.BackColor2 = System.Drawing.Color.White;
            this.panelDateTitleC1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateTitleC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateTitleC1.Controls.Add(this.labelTitleC1);
            this.panelDateTitleC1.Location = new System.Drawing.Point(571, 24);
            this.panelDateTitleC1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateTitleC1.Name = "panelDateTitleC1";
            this.panelDateTitleC1.Size = new System.Drawing.Size(64, 45);
            this.panelDateTitleC1.TabIndex = 29;
            // 
            // labelTitleC1
            // 
            this.labelTitleC1.AutoSize = true;
            this.labelTitleC1.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleC1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleC1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleC1.Location = new System.Drawing.Point(-1, 12);
            this.labelTitleC1.Name = "labelTitleC1";
            this.labelTitleC1.Size = new System.Drawing.Size(74, 12);
            this.labelTitleC1.TabIndex = 9;
            this.labelTitleC1.Text = "C¹=4-6 mdr.";
            // 
            // panelDateTitleD1
            // 
            this.panelDateTitleD1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.panelDateTitleD1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panelDateTitleD1.BackColor2 = System.Drawing.Color.White;
            this.panelDateTitleD1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelDateTitleD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDateTitleD1.Controls.Add(this.labelTitleD1);
            this.panelDateTitleD1.Location = new System.Drawing.Point(635, 24);
            this.panelDateTitleD1.Margin = new System.Windows.Forms.Padding(0);
            this.panelDateTitleD1.Name = "panelDateTitleD1";
            this.panelDateTitleD1.Size = new System.Drawing.Size(64, 45);
            this.panelDateTitleD1.TabIndex = 28;
            // 
            // labelTitleD1
            // 
            this.labelTitleD1.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleD1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleD1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleD1.Location = new System.Drawing.Point(-2, 12);
            this.labelTitleD1.Name = "labelTitleD1";
            this.labelTitleD1.Size = new System.Drawing.Size(112, 16);
            this.labelTitleD1.TabIndex = 9;
            this.labelTitleD1.Text = "D¹=8-10 mdr.";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.buttonCancel);
            this.panelBottom.Controls.Add(this.label1);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 350);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(700, 48);
            this.panelBottom.TabIndex = 1;
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(611, 16);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCancel.TabIndex = 13;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(304, 16);
            this.label1.TabIndex = 0;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.Enabled = false;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(516, 16);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 1;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ParentWelfareFatherSchemaControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Name = "ParentWelfareFatherSchemaControl";
            this.Size = new System.Drawing.Size(700, 398);
            this.panelMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            this.flowLayoutPanelMid.ResumeLayout(false);
            this.panelMentalCommentD1.ResumeLayout(false);
            this.panelMentalCommentD1.PerformLayout();
            this.panelMentalCommentC1.ResumeLayout(false);
            this.panelMentalCommentC1.PerformLayout();
            this.panelMentalCommentLeftD1.ResumeLayout(false);
            this.panelMentalCommentLeftC1.ResumeLayout(false);
            this.panelMentalCommentB1.ResumeLayout(false);
            this.panelMentalCommentB1.PerformLayout();
            this.panelMentalCommentLeftB1.ResumeLayout(false);
            this.panelMentalCommentA1.ResumeLayout(false);
            this.panelMentalCommentA1.PerformLayout();
            this.panelMentalCommentLeftA1.ResumeLayout(false);
            this.panelMentalQuestions.ResumeLayout(false);
            this.panelMentalLeft.ResumeLayout(false);
            this.panelMentalLeft.PerformLayout();
            this.panelVisitType.ResumeLayout(false);
            this.panelDateA1.ResumeLayout(false);
            this.panelDateB1.ResumeLayout(false);
            this.panelDateC1.ResumeLayout(false);
            this.panelDateD1.ResumeLayout(false);
            this.flowLayoutPanelTop.ResumeLayout(false);
            this.panelCreatedInfo.ResumeLayout(false);
            this.panelLastChangedInfo.ResumeLayout(false);
            this.panelNoCommentsTitle.ResumeLayout(false);
            this.panelNoCommentsTitle.PerformLayout();
            this.panelExaminationTitle.ResumeLayout(false);
            this.panelDateTitleA1.ResumeLayout(false);
            this.panelDateTitleA1.PerformLayout();
            this.panelDateTitleB1.ResumeLayout(false);
            this.panelDateTitleB1.PerformLayout();
            this.panelDateTitleC1.ResumeLayout(false);
            this.panelDateTitleC1.PerformLayout();
            this.panelDateTitleD1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
