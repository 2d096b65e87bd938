/*
 * Builds the activity form in code and connects it to its listener through public events and
 * Populate/Clear methods. InitializeComponent creates the controls and lays them out with small
 * helpers: Place sets font, position, name, size and tab order, and the SetUp helpers register
 * most editable fields with guiWatcher1. SetMode decides which entity kind is checked and enabled,
 * and a shared CheckedChanged handler shows only the panel that matches. DisableHeader later
 * freezes that choice. Button clicks, and leaving a CPR field, raise events; the listener writes
 * the results back into the labels through the Populate/Clear methods.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Activity.UI.ManageActivity
{
    /// <summary>
    /// The activity form: who the activity is for (a child or parent found by CPR number or by
    /// search, or the class, group or institution it was opened for), its type, status, place,
    /// health visitor, date and times, texts, notification and travel, and the search for free
    /// time slots. The buttons only raise events; ManageActivityUIP does the work.
    /// </summary>
    public class ctrlManageActivity : System.Windows.Forms.UserControl
    {
        #region UI Controls
        internal System.Windows.Forms.Label labelTitle;

        /// <summary>
        /// Holds five radio buttons in one row and five panels placed at the same spot, so what the
        /// user sees depends only on which panels are visible.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxEntity;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonChild;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonParent;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonClass;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonGroup;
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonInstitution;
        /// <summary>
        /// Visible only while radioButtonChild is checked; the other entity panels each follow
        /// their own radio button in the same way.
        /// </summary>
        internal System.Windows.Forms.Panel panelChild;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxChildCpr;
        internal PrireRel.ObdeRa.Controls.Button buttonFindChild;
        internal PrireRel.ObdeRa.Controls.Label labelChildName;
        internal PrireRel.ObdeRa.Controls.Label labelChildAddress;
        internal PrireRel.ObdeRa.Controls.Label labelChildPhone;
        internal PrireRel.ObdeRa.Controls.Label labelChildFamily;
        internal System.Windows.Forms.Panel panelParent;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxParentCpr;
        internal PrireRel.ObdeRa.Controls.Button buttonFindParent;
        internal PrireRel.ObdeRa.Controls.Label labelParentName;
        internal System.Windows.Forms.Panel panelClass;
        internal PrireRel.ObdeRa.Controls.Label labelClassInformation;
        internal System.Windows.Forms.Panel panelGroup;
        internal PrireRel.ObdeRa.Controls.Label labelGroupInformation;
        internal System.Windows.Forms.Panel panelInstitution;
        internal PrireRel.ObdeRa.Controls.Label labelInstitutionInformation;

        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxActivity;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxActivityType;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxStatus;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSpecialist;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerActivityDate;
        internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxStartTime;
        internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxEndTime;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxParticipantCount;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDescription;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxNote;
        /// <summary>
        /// Read-only and multiline, and not passed to Watch, so changes to it are not reported to
        /// guiWatcher1.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxWarnings;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedBy;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedByUserId;

        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxNotification;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSMS;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxDigitalPost;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxNotifyHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLatestInformed;
        internal PrireRel.ObdeRa.Controls.Label labelLatestInformed;
        internal PrireRel.ObdeRa.Controls.Button buttonNotificationHistory;

        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxFindTime;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerFindTimeOffsetStartDate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFindDuration;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHourMask;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxWeekMask;
        /// <summary>
        /// Filled with the fixed items 5, 10, 20 and 50; the control itself selects none of them.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxCount;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMonday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxTuesday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxWednesday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxThursday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFriday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSaturday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSunday;
        /// <summary>
        /// SetUpButton gets null for both find-time buttons, so this control wires no Click handler
        /// for them; being internal, they can be hooked from elsewhere in the assembly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Button buttonFindFirstTimeSlot;
        internal PrireRel.ObdeRa.Controls.Button buttonFindMoreTimeSlots;

        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxTravel;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDLFrom;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDLTo;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDLVia;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDistance;

        internal PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.Button buttonSaveAndSend;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// Receives change notifications from the controls passed to Watch; the find-time date,
        /// duration and mask fields are not among them.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        #endregion

        #region Events
        /// <summary>
        /// Raised only by the button clicks; SetSaveEnabled enables or disables both save buttons
        /// together.
        /// </summary>
        public event EventHandler Save;
        public event EventHandler SaveAndSend;
        public event EventHandler Cancel;
        public event EventHandler FindChild;
        public event EventHandler FindParent;
        public event EventHandler ShowNotificationHistory;
        /// <summary>
        /// Carries the CPR text as it stands when the field loses focus; the event is not raised
        /// while the field is read-only.
        /// </summary>
        public event EventHandler<TextChangedEventArgs> ChildCprChanged;
        public event EventHandler<TextChangedEventArgs> ParentCprChanged;
        #endregion

        /// <summary>
        /// All fields are null until InitializeComponent runs. Every entity panel starts hidden, so
        /// SetMode must be called before any entity panel is shown.
        /// </summary>
        public ctrlManageActivity()
        {
            InitializeComponent();
        }

        #region Entity header
        /// <summary>
        /// With no fixed entity (All) a child or a parent may be chosen, the child first; any other
        /// mode selects its own kind and keeps the choice fixed.
        /// </summary>
        public void SetMode(enumMode mode)
        {
            // Example: mode Parent leaves only radioButtonParent checked; mode All or Child checks
            // radioButtonChild.
            radioButtonChild.Checked = mode == enumMode.All || mode == enumMode.Child;
            radioButtonParent.Checked = mode == enumMode.Parent;
            radioButtonClass.Checked = mode == enumMode.Class;
            radioButtonGroup.Checked = mode == enumMode.Group;
            radioButtonInstitution.Checked = mode == enumMode.Institution;

            // Example: with All, Child and Parent are enabled and Class, Group and Institution are
            // disabled; with Class, only Class is enabled.
            bool free = mode == enumMode.All;
            radioButtonChild.Enabled = free || mode == enumMode.Child;
            radioButtonParent.Enabled = free || mode == enumMode.Parent;
            radioButtonClass.Enabled = mode == enumMode.Class;
            radioButtonGroup.Enabled = mode == enumMode.Group;
            radioButtonInstitution.Enabled = mode == enumMode.Institution;
            // Setting Checked to the value it already has raises no CheckedChanged event, so the
            // panels are refreshed here explicitly to match the buttons.
            ShowSelectedEntityPanel();
        }

        /// <summary>
        /// Locks who the activity is for: the kind, the CPR numbers and the search buttons.
        /// </summary>
        public void DisableHeader()
        {
            // Only the kind that is already checked stays enabled, so the choice remains visible
            // but cannot be changed.
            radioButtonChild.Enabled = radioButtonChild.Checked;
            radioButtonParent.Enabled = radioButtonParent.Checked;
            radioButtonClass.Enabled = radioButtonClass.Checked;
            radioButtonGroup.Enabled = radioButtonGroup.Checked;
            radioButtonInstitution.Enabled = radioButtonInstitution.Checked;
            // Making the fields read-only also stops their Leave handlers from raising
            // ChildCprChanged and ParentCprChanged.
            textBoxChildCpr.ReadOnly = true;
            textBoxParentCpr.ReadOnly = true;
            buttonFindChild.Enabled = false;
            buttonFindParent.Enabled = false;
        }

        /// <summary>
        /// These read the radio buttons directly, so they follow SetMode and any change the user
        /// makes while the choice is still free.
        /// </summary>
        public bool IsChildSelected() { return radioButtonChild.Checked; }
        public bool IsParentSelected() { return radioButtonParent.Checked; }
        public bool IsClassSelected() { return radioButtonClass.Checked; }
        public bool IsGroupSelected() { return radioButtonGroup.Checked; }
        public bool IsInstitutionSelected() { return radioButtonInstitution.Checked; }

        private void ShowSelectedEntityPanel()
        {
            panelChild.Visible = radioButtonChild.Checked;
            panelParent.Visible = radioButtonParent.Checked;
            panelClass.Visible = radioButtonClass.Checked;
            panelGroup.Visible = radioButtonGroup.Checked;
            panelInstitution.Visible = radioButtonInstitution.Checked;
        }

        /// <summary>
        /// Shared by all five radio buttons and fires for both the button losing its check and the
        /// one gaining it; each call just recomputes every panel's visibility.
        /// </summary>
        private void radioButtonEntity_CheckedChanged(object sender, EventArgs e)
        {
            ShowSelectedEntityPanel();
        }

        /// <summary>
        /// Writes the CPR back into the text box. No event follows, because only leaving the field
        /// raises ChildCprChanged.
        /// </summary>
        public void PopulateChildInformation(string cpr, string name, string address, string phone, string family)
        {
            textBoxChildCpr.Text = cpr;
            labelChildName.Text = name;
            labelChildAddress.Text = address;
            labelChildPhone.Text = phone;
            labelChildFamily.Text = family;
        }

        /// <summary>
        /// Clears the looked-up details but leaves the typed CPR number in place.
        /// </summary>
        public void ClearChildInformation()
        {
            labelChildName.Text = "";
            labelChildAddress.Text = "";
            labelChildPhone.Text = "";
            labelChildFamily.Text = "";
        }

        public void PopulateParentInformation(string cpr, string name)
        {
            textBoxParentCpr.Text = cpr;
            labelParentName.Text = name;
        }

        public void ClearParentInformation()
        {
            labelParentName.Text = "";
        }

        public void PopulateInstitutionInformation(string name, string institutionCode)
        {
            // Example: name "A" and code "12" give "A (12)". A null argument concatenates as an
            // empty string, so "A" with a null code gives "A ()".
            labelInstitutionInformation.Text = name + " (" + institutionCode + ")";
        }

        public void ClearInstitutionInformation()
        {
            labelInstitutionInformation.Text = "";
        }

        public void PopulateGroupInformation(string name, string identifier)
        {
            labelGroupInformation.Text = name + " (" + identifier + ")";
        }

        public void ClearGroupInformation()
        {
            labelGroupInformation.Text = "";
        }

        public void PopulateClassInformation(string classIdentifier, string school, string classBranch, string classLevel)
        {
            // The level comes before the branch in the text even though the parameters are in the
            // opposite order. Example: ("3A", "S", "b", "3") gives "3A, S, klassetrin 3 spor b".
            labelClassInformation.Text = classIdentifier + ", " + school + ", klassetrin " + classLevel + " spor " + classBranch;
        }

        public void ClearClassInformation()
        {
            labelClassInformation.Text = "";
        }

        /// <summary>
        /// A typed CPR number is looked up when the field is left, unless the header is locked.
        /// </summary>
        private void textBoxChildCpr_Leave(object sender, EventArgs e)
        {
            // Leave fires whenever focus goes, whether or not the text changed, so a listener can
            // be called several times for the same number.
            if (!textBoxChildCpr.ReadOnly)
                ChildCprChanged?.Invoke(this, new TextChangedEventArgs(textBoxChildCpr.Text));
        }

        private void textBoxParentCpr_Leave(object sender, EventArgs e)
        {
            if (!textBoxParentCpr.ReadOnly)
                ParentCprChanged?.Invoke(this, new TextChangedEventArgs(textBoxParentCpr.Text));
        }
        #endregion

        /// <summary>
        /// Both save buttons follow the same rule.
        /// </summary>
        public void SetSaveEnabled(bool enabled)
        {
            buttonSave.Enabled = enabled;
            buttonSaveAndSend.Enabled = enabled;
        }

        private void buttonSave_Click(object sender, EventArgs e) { Save?.Invoke(this, EventArgs.Empty); }
        private void buttonSaveAndSend_Click(object sender, EventArgs e) { SaveAndSend?.Invoke(this, EventArgs.Empty); }
        private void buttonCancel_Click(object sender, EventArgs e) { Cancel?.Invoke(this, EventArgs.Empty); }
        private void buttonFindChild_Click(object sender, EventArgs e) { FindChild?.Invoke(this, EventArgs.Empty); }
        private void buttonFindParent_Click(object sender, EventArgs e) { FindParent?.Invoke(this, EventArgs.Empty); }
        private void buttonNotificationHistory_Click(object sender, EventArgs e) { ShowNotificationHistory?.Invoke(this, EventArgs.Empty); }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Layout helpers
        /// <summary>
        /// One static font shared by every control placed through Place, in every instance of this
        /// control.
        /// </summary>
        private static readonly Font VerdanaSmall = new Font("Verdana", 7F);

        /// <summary>
        /// Adding the control to the parent is the last step, so Controls order follows call order,
        /// and AddLabel relies on that order for its names.
        /// </summary>
        private static void Place(Control parent, Control control, string name, int x, int y, int width, int height, int tabIndex)
        {
            control.Font = VerdanaSmall;
            control.Location = new Point(x, y);
            control.Name = name;
            control.Size = new Size(width, height);
            control.TabIndex = tabIndex;
            parent.Controls.Add(control);
        }

        private static PrireRel.ObdeRa.Controls.Label AddLabel(Control parent, string text, int x, int y, int width)
        {
            PrireRel.ObdeRa.Controls.Label label = new PrireRel.ObdeRa.Controls.Label();
            label.BackColor = Color.Transparent;
            label.ForeColor = Color.Black;
            // The name comes from the parent's control count before the label is added. Example:
            // with two controls already in panelChild, the name is "label2panelChild". The y + 3
            // lines the 16-pixel label text up with the 19–20-pixel fields placed at the same y.
            Place(parent, label, "label" + parent.Controls.Count + parent.Name, x, y + 3, width, 16, 0);
            label.Text = text;
            return label;
        }

        private void Watch(Control control)
        {
            // Uses guiWatcher1, so guiWatcher1 must already exist when any SetUp helper that calls
            // Watch runs.
            guiWatcher1.SetNotifyOnChange(control, true);
        }

        private void SetUpComboBox(Control parent, PrireRel.ObdeRa.Controls.ComboBox comboBox, string name, int x, int y, int width, int tabIndex)
        {
            // Allows choosing from the list only; typed text is not accepted.
            comboBox.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBox.MaxDropDownItems = 25;
            Place(parent, comboBox, name, x, y, width, 20, tabIndex);
            Watch(comboBox);
        }

        private void SetUpTextBox(Control parent, PrireRel.ObdeRa.Controls.TextBox textBox, string name, int x, int y, int width, int tabIndex)
        {
            Place(parent, textBox, name, x, y, width, 19, tabIndex);
            Watch(textBox);
        }

        private void SetUpCheckBox(Control parent, PrireRel.ObdeRa.Controls.CheckBox checkBox, string name, string text, int x, int y, int width, int tabIndex)
        {
            checkBox.BackColor = Color.Transparent;
            checkBox.FlatStyle = FlatStyle.Flat;
            checkBox.Text = text;
            checkBox.UseVisualStyleBackColor = false;
            // Each check box starts with the value undetermined; the working-day boxes are then
            // checked afterwards in InitializeComponent.
            checkBox.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            Place(parent, checkBox, name, x, y, width, 16, tabIndex);
            Watch(checkBox);
        }

        private static void SetUpButton(Control parent, PrireRel.ObdeRa.Controls.Button button, string name, string text, int x, int y, int width, int tabIndex, EventHandler click)
        {
            button.BackColor = Color.FromArgb(230, 248, 227);
            button.Text = text;
            button.UseVisualStyleBackColor = false;
            Place(parent, button, name, x, y, width, 20, tabIndex);
            // A null click adds no handler, leaving the button to be wired elsewhere.
            if (click != null)
                button.Click += click;
        }

        private static void SetUpGroupBox(Control parent, PrireRel.ObdeRa.Controls.GroupBox groupBox, string name, string text, int x, int y, int width, int height, int tabIndex)
        {
            groupBox.BackColor = Color.FromArgb(242, 248, 253);
            groupBox.Text = text;
            groupBox.TabStop = false;
            Place(parent, groupBox, name, x, y, width, height, tabIndex);
        }

        /// <summary>
        /// Every entity radio button is placed in groupBoxEntity at y 18, 96 pixels wide, and only
        /// its x differs, so the five buttons sit in one row.
        /// </summary>
        private void SetUpEntityRadioButton(PrireRel.ObdeRa.Controls.RadioButton radioButton, string name, string text, int x)
        {
            radioButton.BackColor = Color.Transparent;
            radioButton.Text = text;
            radioButton.CheckedChanged += new EventHandler(radioButtonEntity_CheckedChanged);
            Place(groupBoxEntity, radioButton, name, x, 18, 96, 16, 0);
        }

        /// <summary>
        /// Every panel gets the same location and size and starts hidden, so panels overlap and
        /// visibility alone decides which one is shown.
        /// </summary>
        private static System.Windows.Forms.Panel AddEntityPanel(Control parent, string name)
        {
            System.Windows.Forms.Panel panel = new System.Windows.Forms.Panel();
            panel.Location = new Point(8, 38);
            panel.Name = name;
            panel.Size = new Size(784, 50);
            panel.Visible = false;
            parent.Controls.Add(panel);
            return panel;
        }
        #endregion

        #region Component Designer generated code
        /// <summary>
        /// All controls are created first, so helpers that reference guiWatcher1 or groupBoxEntity
        /// find them non-null. The title label is added to this.Controls last and docked to the
        /// top, and the group boxes start at y 24 to stay below its 16-pixel height. Layout is
        /// suspended throughout so the many Place calls cause no intermediate layout passes.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.labelTitle = new System.Windows.Forms.Label();
            this.groupBoxEntity = new PrireRel.ObdeRa.Controls.GroupBox();
            this.radioButtonChild = new PrireRel.ObdeRa.Controls.RadioButton();
            this.radioButtonParent = new PrireRel.ObdeRa.Controls.RadioButton();
            this.radioButtonClass = new PrireRel.ObdeRa.Controls.RadioButton();
            this.radioButtonGroup = new PrireRel.ObdeRa.Controls.RadioButton();
            this.radioButtonInstitution = new PrireRel.ObdeRa.Controls.RadioButton();
            this.textBoxChildCpr = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonFindChild = new PrireRel.ObdeRa.Controls.Button();
            this.textBoxParentCpr = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonFindParent = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxActivity = new PrireRel.ObdeRa.Controls.GroupBox();
            this.comboBoxActivityType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxSpecialist = new PrireRel.ObdeRa.Controls.ComboBox();
            this.dateTimePickerActivityDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.maskedTextBoxStartTime = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.maskedTextBoxEndTime = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.textBoxParticipantCount = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxDescription = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxWarnings = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxNotification = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxSMS = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxDigitalPost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNotifyHealthcarePerson = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxLatestInformed = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonNotificationHistory = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxFindTime = new PrireRel.ObdeRa.Controls.GroupBox();
            this.dateTimePickerFindTimeOffsetStartDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
            this.textBoxFindDuration = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxHourMask = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxWeekMask = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxCount = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxMonday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxTuesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxWednesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxThursday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFriday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSaturday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSunday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.buttonFindFirstTimeSlot = new PrireRel.ObdeRa.Controls.Button();
            this.buttonFindMoreTimeSlots = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxTravel = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxDLFrom = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxDLTo = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxDLVia = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxDistance = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSaveAndSend = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new Font("Verdana", 8.25F, FontStyle.Bold);
            this.labelTitle.ForeColor = Color.White;
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new Size(816, 16);
            this.labelTitle.Text = "Aktivitet";
            // 
            // groupBoxEntity
            // 
            SetUpGroupBox(this, this.groupBoxEntity, "groupBoxEntity", "Aktiviteten gælder", 8, 24, 800, 96, 0);
            SetUpEntityRadioButton(this.radioButtonChild, "radioButtonChild", "Barn", 16);
            SetUpEntityRadioButton(this.radioButtonParent, "radioButtonParent", "Forælder", 120);
            SetUpEntityRadioButton(this.radioButtonClass, "radioButtonClass", "Klasse", 224);
            SetUpEntityRadioButton(this.radioButtonGroup, "radioButtonGroup", "Gruppe", 328);
            SetUpEntityRadioButton(this.radioButtonInstitution, "radioButtonInstitution", "Institution", 432);
            this.panelChild = AddEntityPanel(this.groupBoxEntity, "panelChild");
            AddLabel(this.panelChild, "CPR-nr.", 0, 2, 56);
            Place(this.panelChild, this.textBoxChildCpr, "textBoxChildCpr", 64, 2, 96, 19, 1);
            this.textBoxChildCpr.Leave += new EventHandler(this.textBoxChildCpr_Leave);
            SetUpButton(this.panelChild, this.buttonFindChild, "buttonFindChild", "Find barn", 168, 2, 72, 2, new EventHandler(this.buttonFindChild_Click));
            this.labelChildName = AddLabel(this.panelChild, "", 256, 2, 256);
            this.labelChildFamily = AddLabel(this.panelChild, "", 520, 2, 256);
            this.labelChildAddress = AddLabel(this.panelChild, "", 64, 24, 440);
            this.labelChildPhone = AddLabel(this.panelChild, "", 520, 24, 256);
            this.panelParent = AddEntityPanel(this.groupBoxEntity, "panelParent");
            AddLabel(this.panelParent, "CPR-nr.", 0, 2, 56);
            Place(this.panelParent, this.textBoxParentCpr, "textBoxParentCpr", 64, 2, 96, 19, 1);
            this.textBoxParentCpr.Leave += new EventHandler(this.textBoxParentCpr_Leave);
            SetUpButton(this.panelParent, this.buttonFindParent, "buttonFindParent", "Find forælder", 168, 2, 88, 2, new EventHandler(this.buttonFindParent_Click));
            this.labelParentName = AddLabel(this.panelParent, "", 264, 2, 400);
            this.panelClass = AddEntityPanel(this.groupBoxEntity, "panelClass");
            this.labelClassInformation = AddLabel(this.panelClass, "", 0, 2, 776);
            this.panelGroup = AddEntityPanel(this.groupBoxEntity, "panelGroup");
            this.labelGroupInformation = AddLabel(this.panelGroup, "", 0, 2, 776);
            this.panelInstitution = AddEntityPanel(this.groupBoxEntity, "panelInstitution");
            this.labelInstitutionInformation = AddLabel(this.panelInstitution, "", 0, 2, 776);
            // 
            // groupBoxActivity
            // 
            SetUpGroupBox(this, this.groupBoxActivity, "groupBoxActivity", "Aktivitet", 8, 128, 520, 296, 1);
            AddLabel(this.groupBoxActivity, "Type", 8, 20, 88);
            SetUpComboBox(this.groupBoxActivity, this.comboBoxActivityType, "comboBoxActivityType", 104, 20, 200, 0);
            AddLabel(this.groupBoxActivity, "Status", 312, 20, 48);
            SetUpComboBox(this.groupBoxActivity, this.comboBoxStatus, "comboBoxStatus", 360, 20, 152, 1);
            AddLabel(this.groupBoxActivity, "Lokalområde", 8, 44, 88);
            SetUpComboBox(this.groupBoxActivity, this.comboBoxLocalArea, "comboBoxLocalArea", 104, 44, 200, 2);
            AddLabel(this.groupBoxActivity, "Distrikt", 8, 68, 88);
            SetUpComboBox(this.groupBoxActivity, this.comboBoxDistrict, "comboBoxDistrict", 104, 68, 200, 3);
            AddLabel(this.groupBoxActivity, "Fagperson", 8, 92, 88);
            SetUpComboBox(this.groupBoxActivity, this.comboBoxSpecialist, "comboBoxSpecialist", 104, 92, 200, 4);
            AddLabel(this.groupBoxActivity, "Dato", 8, 116, 88);
            this.dateTimePickerActivityDate.Format = DateTimePickerFormat.Short;
            Place(this.groupBoxActivity, this.dateTimePickerActivityDate, "dateTimePickerActivityDate", 104, 116, 96, 20, 5);
            Watch(this.dateTimePickerActivityDate);
            AddLabel(this.groupBoxActivity, "Kl.", 208, 116, 24);
            this.maskedTextBoxStartTime.Mask = "00:00";
            Place(this.groupBoxActivity, this.maskedTextBoxStartTime, "maskedTextBoxStartTime", 232, 116, 40, 19, 6);
            Watch(this.maskedTextBoxStartTime);
            AddLabel(this.groupBoxActivity, "til", 276, 116, 20);
            this.maskedTextBoxEndTime.Mask = "00:00";
            Place(this.groupBoxActivity, this.maskedTextBoxEndTime, "maskedTextBoxEndTime", 296, 116, 40, 19, 7);
            Watch(this.maskedTextBoxEndTime);
            AddLabel(this.groupBoxActivity, "Deltagere", 352, 116, 64);
            SetUpTextBox(this.groupBoxActivity, this.textBoxParticipantCount, "textBoxParticipantCount", 424, 116, 40, 8);
            AddLabel(this.groupBoxActivity, "Beskrivelse", 8, 140, 88);
            SetUpTextBox(this.groupBoxActivity, this.textBoxDescription, "textBoxDescription", 104, 140, 408, 9);
            AddLabel(this.groupBoxActivity, "Note", 8, 164, 88);
            this.textBoxNote.Multiline = true;
            this.textBoxNote.ScrollBars = ScrollBars.Vertical;
            SetUpTextBox(this.groupBoxActivity, this.textBoxNote, "textBoxNote", 104, 164, 408, 10);
            this.textBoxNote.Height = 60;
            AddLabel(this.groupBoxActivity, "Advarsler", 8, 232, 88);
            this.textBoxWarnings.Multiline = true;
            this.textBoxWarnings.ReadOnly = true;
            Place(this.groupBoxActivity, this.textBoxWarnings, "textBoxWarnings", 104, 232, 408, 36, 11);
            this.labelCreatedBy = AddLabel(this.groupBoxActivity, "Oprettet af", 8, 272, 88);
            this.labelCreatedByUserId = AddLabel(this.groupBoxActivity, "", 104, 272, 300);
            // 
            // groupBoxNotification
            // 
            SetUpGroupBox(this, this.groupBoxNotification, "groupBoxNotification", "Besked", 536, 128, 272, 120, 2);
            SetUpCheckBox(this.groupBoxNotification, this.checkBoxSMS, "checkBoxSMS", "SMS", 8, 20, 120, 0);
            SetUpCheckBox(this.groupBoxNotification, this.checkBoxDigitalPost, "checkBoxDigitalPost", "Digital post", 136, 20, 128, 1);
            SetUpCheckBox(this.groupBoxNotification, this.checkBoxNotifyHealthcarePerson, "checkBoxNotifyHealthcarePerson", "Giv fagpersonen besked", 8, 40, 256, 2);
            AddLabel(this.groupBoxNotification, "Senest informeret", 8, 60, 112);
            this.textBoxLatestInformed.ReadOnly = true;
            Place(this.groupBoxNotification, this.textBoxLatestInformed, "textBoxLatestInformed", 120, 60, 144, 19, 3);
            this.labelLatestInformed = AddLabel(this.groupBoxNotification, "", 8, 80, 176);
            SetUpButton(this.groupBoxNotification, this.buttonNotificationHistory, "buttonNotificationHistory", "Historik", 192, 92, 72, 4, new EventHandler(this.buttonNotificationHistory_Click));
            // 
            // groupBoxFindTime
            // 
            SetUpGroupBox(this, this.groupBoxFindTime, "groupBoxFindTime", "Find tid", 536, 256, 272, 168, 3);
            AddLabel(this.groupBoxFindTime, "Fra dato", 8, 20, 64);
            this.dateTimePickerFindTimeOffsetStartDate.Format = DateTimePickerFormat.Short;
            Place(this.groupBoxFindTime, this.dateTimePickerFindTimeOffsetStartDate, "dateTimePickerFindTimeOffsetStartDate", 80, 20, 96, 20, 0);
            AddLabel(this.groupBoxFindTime, "Varighed", 184, 20, 48);
            Place(this.groupBoxFindTime, this.textBoxFindDuration, "textBoxFindDuration", 232, 20, 32, 19, 1);
            AddLabel(this.groupBoxFindTime, "Tidspunkt", 8, 44, 64);
            this.comboBoxHourMask.DropDownStyle = ComboBoxStyle.DropDownList;
            Place(this.groupBoxFindTime, this.comboBoxHourMask, "comboBoxHourMask", 80, 44, 184, 20, 2);
            AddLabel(this.groupBoxFindTime, "Uger", 8, 68, 64);
            this.comboBoxWeekMask.DropDownStyle = ComboBoxStyle.DropDownList;
            Place(this.groupBoxFindTime, this.comboBoxWeekMask, "comboBoxWeekMask", 80, 68, 184, 20, 3);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxMonday, "checkBoxMonday", "Ma", 8, 94, 36, 4);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxTuesday, "checkBoxTuesday", "Ti", 44, 94, 36, 5);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxWednesday, "checkBoxWednesday", "On", 80, 94, 36, 6);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxThursday, "checkBoxThursday", "To", 116, 94, 36, 7);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxFriday, "checkBoxFriday", "Fr", 152, 94, 36, 8);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxSaturday, "checkBoxSaturday", "Lø", 188, 94, 36, 9);
            SetUpCheckBox(this.groupBoxFindTime, this.checkBoxSunday, "checkBoxSunday", "Sø", 224, 94, 36, 10);
            // The working days are searched unless the user changes them.
            this.checkBoxMonday.Checked = true;
            this.checkBoxTuesday.Checked = true;
            this.checkBoxWednesday.Checked = true;
            this.checkBoxThursday.Checked = true;
            this.checkBoxFriday.Checked = true;
            SetUpButton(this.groupBoxFindTime, this.buttonFindFirstTimeSlot, "buttonFindFirstTimeSlot", "Første ledige", 8, 140, 96, 11, null);
            this.comboBoxCount.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxCount.Items.AddRange(new object[] { "5", "10", "20", "50" });
            Place(this.groupBoxFindTime, this.comboBoxCount, "comboBoxCount", 112, 140, 48, 20, 12);
            SetUpButton(this.groupBoxFindTime, this.buttonFindMoreTimeSlots, "buttonFindMoreTimeSlots", "Find flere", 168, 140, 96, 13, null);
            // 
            // groupBoxTravel
            // 
            SetUpGroupBox(this, this.groupBoxTravel, "groupBoxTravel", "Kørsel", 8, 432, 800, 48, 4);
            AddLabel(this.groupBoxTravel, "Fra", 8, 20, 32);
            SetUpTextBox(this.groupBoxTravel, this.textBoxDLFrom, "textBoxDLFrom", 40, 20, 176, 0);
            AddLabel(this.groupBoxTravel, "Til", 224, 20, 32);
            SetUpTextBox(this.groupBoxTravel, this.textBoxDLTo, "textBoxDLTo", 256, 20, 176, 1);
            AddLabel(this.groupBoxTravel, "Via", 440, 20, 32);
            SetUpTextBox(this.groupBoxTravel, this.textBoxDLVia, "textBoxDLVia", 472, 20, 160, 2);
            AddLabel(this.groupBoxTravel, "Km", 640, 20, 32);
            SetUpTextBox(this.groupBoxTravel, this.textBoxDistance, "textBoxDistance", 672, 20, 56, 3);
            // 
            // buttons
            // 
            SetUpButton(this, this.buttonSaveAndSend, "buttonSaveAndSend", "Gem og &send", 568, 488, 96, 5, new EventHandler(this.buttonSaveAndSend_Click));
            SetUpButton(this, this.buttonSave, "buttonSave", "&Gem", 672, 488, 64, 6, new EventHandler(this.buttonSave_Click));
            SetUpButton(this, this.buttonCancel, "buttonCancel", "&Annuller", 744, 488, 64, 7, new EventHandler(this.buttonCancel_Click));
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // ctrlManageActivity
            // 
            this.BackColor = Color.White;
            this.Controls.Add(this.labelTitle);
            this.Name = "ctrlManageActivity";
            this.Size = new Size(816, 516);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
