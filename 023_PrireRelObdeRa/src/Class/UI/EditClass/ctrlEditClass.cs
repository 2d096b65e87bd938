/*
 * Builds the class editing screen entirely in InitializeComponent and leaves loading and saving to
 * other code. The save button only raises Save, and the class data text boxes, the visitor combos
 * and the archived box are registered with guiWatcher1 for change notification. Resizing the top
 * panel splits its width evenly between the class data box and the health visitor box.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Class.UI.EditClass {
    /// <summary>
    /// The class record: school, class level, branch, identifier and teacher beside the class's
    /// three health visitors, its pupils (relations panel) and activities below, and tabs for the
    /// continuation and the documents. Save raises Save; the UIP does the saving.
    /// </summary>
    public class ctrlEditClass : System.Windows.Forms.UserControl {
        #region UI Controls

        /// <summary>
        /// Docked Fill and added to Controls before LabelClass, so the Top-docked header is laid
        /// out first and the tabs take the remaining 552 pixels of height.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TabControl TabControlClass;
        internal TabPage TabPageClassInformation;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxClassActivities;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxClassChildrenAssociate;
        private System.Windows.Forms.Panel PanelClassAndHealthCare;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxClassInformationHealthcare;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxClassHealthcareVisitor3;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxClassHealthcareVisitor2;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxClassHealthcareVisitor1;
        internal PrireRel.ObdeRa.Controls.Label LabelClassHealthcareVisitor3;
        internal PrireRel.ObdeRa.Controls.Label LabelClassHealthcareVisitor2;
        internal PrireRel.ObdeRa.Controls.Label LabelClassHealthcareVisitor1;
        /// <summary>
        /// The count starts at "0" and nothing in this control changes it.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label labelChildCount;
        internal PrireRel.ObdeRa.Controls.Label labelChildCountValue;
        /// <summary>
        /// Sits in the health visitor box and starts undetermined, while labelArchived at the top
        /// right of the Information tab starts hidden.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxArchived;
        internal PrireRel.ObdeRa.Controls.Label labelArchived;
        internal PrireRel.ObdeRa.Controls.Button ButtonClassInformationSave;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxClassData;
        internal PrireRel.ObdeRa.Controls.Label LabelClassSchoolCode;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassSchoolCode;
        internal PrireRel.ObdeRa.Controls.Label LabelClassSchoolName;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassSchoolName;
        internal PrireRel.ObdeRa.Controls.Label LabelClassNoStartYear;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassNoStartYear;
        internal PrireRel.ObdeRa.Controls.Label LabelClassLevel;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassLevel;
        internal PrireRel.ObdeRa.Controls.Label LabelClassBranch;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxClassBranch;
        internal PrireRel.ObdeRa.Controls.Label LabelClassTeacher;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassTeacher;
        internal TabPage TabPageClassContinuation;
        /// <summary>
        /// Both panels are empty here and docked Fill inside their group boxes, so anything added
        /// to them takes the box's inner area.
        /// </summary>
        internal System.Windows.Forms.Panel panelActivities;
        internal System.Windows.Forms.Panel panelRelations;
        internal System.Windows.Forms.Label LabelClass;
        /// <summary>
        /// Ten controls are registered with SetNotifyOnChange: six class data text boxes, three
        /// visitor combos and checkBoxArchived.
        /// </summary>
        internal GUIWatcher guiWatcher1;
        /// <summary>
        /// Disabled and not registered with guiWatcher1, so it is display only.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxEditedSinceCreation;
        internal TabPage tabPageDocuments;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        #endregion UI Controls

        /// <summary>
        /// Raised with no data, so handlers must read the fields themselves.
        /// </summary>
        public event EventHandler Save;

        public ctrlEditClass() {
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing ) {
            // components is the container passed to guiWatcher1's constructor.
            if(disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.TabControlClass = new PrireRel.ObdeRa.Controls.TabControl();
            this.TabPageClassInformation = new System.Windows.Forms.TabPage();
            this.GroupBoxClassActivities = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelActivities = new System.Windows.Forms.Panel();
            this.GroupBoxClassChildrenAssociate = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelRelations = new System.Windows.Forms.Panel();
            this.ButtonClassInformationSave = new PrireRel.ObdeRa.Controls.Button();
            this.PanelClassAndHealthCare = new System.Windows.Forms.Panel();
            this.GroupBoxClassData = new PrireRel.ObdeRa.Controls.GroupBox();
            this.LabelClassSchoolCode = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxClassSchoolCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelClassSchoolName = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxClassSchoolName = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelClassNoStartYear = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxClassNoStartYear = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelClassLevel = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxClassLevel = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelClassBranch = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxClassBranch = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelClassTeacher = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxClassTeacher = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelChildCount = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildCountValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxArchived = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelArchived = new PrireRel.ObdeRa.Controls.Label();
            this.GroupBoxClassInformationHealthcare = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxEditedSinceCreation = new PrireRel.ObdeRa.Controls.CheckBox();
            this.ComboBoxClassHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxClassHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxClassHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.LabelClassHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelClassHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelClassHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.Label();
            this.TabPageClassContinuation = new System.Windows.Forms.TabPage();
            this.LabelClass = new System.Windows.Forms.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.tabPageDocuments = new System.Windows.Forms.TabPage();
            this.TabControlClass.SuspendLayout();
            this.TabPageClassInformation.SuspendLayout();
            this.GroupBoxClassActivities.SuspendLayout();
            this.GroupBoxClassChildrenAssociate.SuspendLayout();
            this.PanelClassAndHealthCare.SuspendLayout();
            this.GroupBoxClassData.SuspendLayout();
            this.GroupBoxClassInformationHealthcare.SuspendLayout();
            this.SuspendLayout();
            // 
            // TabControlClass
            // 
            this.TabControlClass.AllowCloseTabs = false;
            this.TabControlClass.AllowTabReordering = false;
            this.TabControlClass.Controls.Add(this.TabPageClassInformation);
            this.TabControlClass.Controls.Add(this.TabPageClassContinuation);
            this.TabControlClass.Controls.Add(this.tabPageDocuments);
            this.TabControlClass.Dock = DockStyle.Fill;
            this.TabControlClass.ItemSize = new Size(85, 21);
            this.TabControlClass.Location = new Point(0, 16);
            this.TabControlClass.Name = "TabControlClass";
            this.TabControlClass.SelectedIndex = 0;
            this.TabControlClass.Size = new Size(816, 552);
            this.TabControlClass.SwitchPageViaKeyboard = true;
            this.TabControlClass.TabIndex = 2;
            // 
            // TabPageClassInformation
            // 
            this.TabPageClassInformation.BackColor = Color.White;
            this.TabPageClassInformation.Controls.Add(this.GroupBoxClassActivities);
            this.TabPageClassInformation.Controls.Add(this.GroupBoxClassChildrenAssociate);
            this.TabPageClassInformation.Controls.Add(this.ButtonClassInformationSave);
            this.TabPageClassInformation.Controls.Add(this.PanelClassAndHealthCare);
            this.TabPageClassInformation.Location = new Point(4, 25);
            this.TabPageClassInformation.Name = "TabPageClassInformation";
            this.TabPageClassInformation.Size = new Size(808, 523);
            this.TabPageClassInformation.TabIndex = 0;
            this.TabPageClassInformation.Text = "Information";
            // 
            // GroupBoxClassActivities
            // 
            this.GroupBoxClassActivities.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom) 
                | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.GroupBoxClassActivities.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxClassActivities.Controls.Add(this.panelActivities);
            this.GroupBoxClassActivities.Location = new Point(8, 309);
            this.GroupBoxClassActivities.Name = "GroupBoxClassActivities";
            this.GroupBoxClassActivities.Size = new Size(792, 187);
            this.GroupBoxClassActivities.TabIndex = 3;
            this.GroupBoxClassActivities.TabStop = false;
            this.GroupBoxClassActivities.Text = "Klasseaktiviteter";
            // 
            // panelActivities
            // 
            this.panelActivities.BackColor = Color.White;
            this.panelActivities.Dock = DockStyle.Fill;
            this.panelActivities.Location = new Point(4, 19);
            this.panelActivities.Name = "panelActivities";
            this.panelActivities.Size = new Size(784, 162);
            this.panelActivities.TabIndex = 2;
            // 
            // GroupBoxClassChildrenAssociate
            // 
            this.GroupBoxClassChildrenAssociate.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.GroupBoxClassChildrenAssociate.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxClassChildrenAssociate.Controls.Add(this.panelRelations);
            this.GroupBoxClassChildrenAssociate.Location = new Point(8, 143);
            this.GroupBoxClassChildrenAssociate.Name = "GroupBoxClassChildrenAssociate";
            this.GroupBoxClassChildrenAssociate.Size = new Size(792, 184);
            this.GroupBoxClassChildrenAssociate.TabIndex = 2;
            this.GroupBoxClassChildrenAssociate.TabStop = false;
            this.GroupBoxClassChildrenAssociate.Text = "Tilknyttede børn";
            // 
            // panelRelations
            // 
            this.panelRelations.BackColor = Color.White;
            this.panelRelations.Dock = DockStyle.Fill;
            this.panelRelations.Location = new Point(4, 19);
            this.panelRelations.Name = "panelRelations";
            this.panelRelations.Size = new Size(784, 159);
            this.panelRelations.TabIndex = 1;
            // 
            // ButtonClassInformationSave
            // 
            this.ButtonClassInformationSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.ButtonClassInformationSave.BackColor = Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.ButtonClassInformationSave.DialogResult = DialogResult.None;
            this.ButtonClassInformationSave.ImeMode = ImeMode.NoControl;
            this.ButtonClassInformationSave.Location = new Point(720, 499);
            this.ButtonClassInformationSave.Name = "ButtonClassInformationSave";
            this.ButtonClassInformationSave.Size = new Size(80, 20);
            this.ButtonClassInformationSave.TabIndex = 4;
            this.ButtonClassInformationSave.Text = "&Gem";
            this.ButtonClassInformationSave.UseVisualStyleBackColor = false;
            this.ButtonClassInformationSave.Click += new System.EventHandler(this.ButtonClassInformationSave_Click);
            // 
            // PanelClassAndHealthCare
            // 
            this.PanelClassAndHealthCare.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.PanelClassAndHealthCare.Controls.Add(this.GroupBoxClassData);
            this.PanelClassAndHealthCare.Controls.Add(this.GroupBoxClassInformationHealthcare);
            this.PanelClassAndHealthCare.Location = new Point(8, 8);
            this.PanelClassAndHealthCare.Name = "PanelClassAndHealthCare";
            this.PanelClassAndHealthCare.Size = new Size(792, 152);
            this.PanelClassAndHealthCare.TabIndex = 6;
            this.PanelClassAndHealthCare.Paint += new PaintEventHandler(this.PanelClassAndHealthCare_Paint);
            this.PanelClassAndHealthCare.Resize += new System.EventHandler(this.PanelClassAndHealthCare_Resize);
            // 
            // GroupBoxClassData
            // 
            this.GroupBoxClassData.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxClassData.Location = new Point(0, 0);
            this.GroupBoxClassData.Name = "GroupBoxClassData";
            this.GroupBoxClassData.Size = new Size(392, 152);
            this.GroupBoxClassData.TabIndex = 0;
            this.GroupBoxClassData.TabStop = false;
            this.GroupBoxClassData.Text = "Klassedata";
            // 
            // LabelClassSchoolCode
            // 
            this.LabelClassSchoolCode.BackColor = Color.Transparent;
            this.LabelClassSchoolCode.ForeColor = Color.Black;
            this.LabelClassSchoolCode.Location = new Point(16, 33);
            this.LabelClassSchoolCode.Name = "LabelClassSchoolCode";
            this.LabelClassSchoolCode.Size = new Size(96, 16);
            this.LabelClassSchoolCode.Text = "Skolekode";
            this.GroupBoxClassData.Controls.Add(this.LabelClassSchoolCode);
            // 
            // TextBoxClassSchoolCode
            // 
            this.TextBoxClassSchoolCode.Font = new Font("Verdana", 7F);
            this.TextBoxClassSchoolCode.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxClassSchoolCode.Location = new Point(120, 32);
            this.TextBoxClassSchoolCode.Name = "TextBoxClassSchoolCode";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassSchoolCode, true);
            this.TextBoxClassSchoolCode.Size = new Size(64, 19);
            this.TextBoxClassSchoolCode.TabIndex = 4;
            this.GroupBoxClassData.Controls.Add(this.TextBoxClassSchoolCode);
            // 
            // LabelClassSchoolName
            // 
            this.LabelClassSchoolName.BackColor = Color.Transparent;
            this.LabelClassSchoolName.ForeColor = Color.Black;
            this.LabelClassSchoolName.Location = new Point(16, 57);
            this.LabelClassSchoolName.Name = "LabelClassSchoolName";
            this.LabelClassSchoolName.Size = new Size(96, 16);
            this.LabelClassSchoolName.Text = "Skole";
            this.GroupBoxClassData.Controls.Add(this.LabelClassSchoolName);
            // 
            // TextBoxClassSchoolName
            // 
            this.TextBoxClassSchoolName.Font = new Font("Verdana", 7F);
            this.TextBoxClassSchoolName.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxClassSchoolName.Location = new Point(120, 56);
            this.TextBoxClassSchoolName.Name = "TextBoxClassSchoolName";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassSchoolName, true);
            this.TextBoxClassSchoolName.Size = new Size(264, 19);
            this.TextBoxClassSchoolName.TabIndex = 5;
            this.GroupBoxClassData.Controls.Add(this.TextBoxClassSchoolName);
            // 
            // LabelClassNoStartYear
            // 
            this.LabelClassNoStartYear.BackColor = Color.Transparent;
            this.LabelClassNoStartYear.ForeColor = Color.Black;
            this.LabelClassNoStartYear.Location = new Point(16, 81);
            this.LabelClassNoStartYear.Name = "LabelClassNoStartYear";
            this.LabelClassNoStartYear.Size = new Size(96, 16);
            this.LabelClassNoStartYear.Text = "ID/beskrivelse";
            this.GroupBoxClassData.Controls.Add(this.LabelClassNoStartYear);
            // 
            // TextBoxClassNoStartYear
            // 
            this.TextBoxClassNoStartYear.Font = new Font("Verdana", 7F);
            this.TextBoxClassNoStartYear.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxClassNoStartYear.Location = new Point(120, 80);
            this.TextBoxClassNoStartYear.Name = "TextBoxClassNoStartYear";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassNoStartYear, true);
            this.TextBoxClassNoStartYear.Size = new Size(136, 19);
            this.TextBoxClassNoStartYear.TabIndex = 6;
            this.GroupBoxClassData.Controls.Add(this.TextBoxClassNoStartYear);
            // 
            // LabelClassLevel
            // 
            this.LabelClassLevel.BackColor = Color.Transparent;
            this.LabelClassLevel.ForeColor = Color.Black;
            this.LabelClassLevel.Location = new Point(16, 105);
            this.LabelClassLevel.Name = "LabelClassLevel";
            this.LabelClassLevel.Size = new Size(96, 16);
            this.LabelClassLevel.Text = "Klassetrin";
            this.GroupBoxClassData.Controls.Add(this.LabelClassLevel);
            // 
            // TextBoxClassLevel
            // 
            this.TextBoxClassLevel.Font = new Font("Verdana", 7F);
            this.TextBoxClassLevel.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxClassLevel.Location = new Point(120, 104);
            this.TextBoxClassLevel.Name = "TextBoxClassLevel";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassLevel, true);
            this.TextBoxClassLevel.Size = new Size(40, 19);
            this.TextBoxClassLevel.TabIndex = 7;
            this.GroupBoxClassData.Controls.Add(this.TextBoxClassLevel);
            // 
            // LabelClassBranch
            // 
            this.LabelClassBranch.BackColor = Color.Transparent;
            this.LabelClassBranch.ForeColor = Color.Black;
            this.LabelClassBranch.Location = new Point(176, 105);
            this.LabelClassBranch.Name = "LabelClassBranch";
            this.LabelClassBranch.Size = new Size(44, 16);
            this.LabelClassBranch.Text = "Spor";
            this.GroupBoxClassData.Controls.Add(this.LabelClassBranch);
            // 
            // textBoxClassBranch
            // 
            this.textBoxClassBranch.Font = new Font("Verdana", 7F);
            this.textBoxClassBranch.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.textBoxClassBranch.Location = new Point(224, 104);
            this.textBoxClassBranch.Name = "textBoxClassBranch";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxClassBranch, true);
            this.textBoxClassBranch.Size = new Size(40, 19);
            this.textBoxClassBranch.TabIndex = 8;
            this.GroupBoxClassData.Controls.Add(this.textBoxClassBranch);
            // 
            // LabelClassTeacher
            // 
            this.LabelClassTeacher.BackColor = Color.Transparent;
            this.LabelClassTeacher.ForeColor = Color.Black;
            this.LabelClassTeacher.Location = new Point(16, 129);
            this.LabelClassTeacher.Name = "LabelClassTeacher";
            this.LabelClassTeacher.Size = new Size(96, 16);
            this.LabelClassTeacher.Text = "Lærer";
            this.GroupBoxClassData.Controls.Add(this.LabelClassTeacher);
            // 
            // TextBoxClassTeacher
            // 
            this.TextBoxClassTeacher.Font = new Font("Verdana", 7F);
            this.TextBoxClassTeacher.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxClassTeacher.Location = new Point(120, 128);
            this.TextBoxClassTeacher.Name = "TextBoxClassTeacher";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxClassTeacher, true);
            this.TextBoxClassTeacher.Size = new Size(264, 19);
            this.TextBoxClassTeacher.TabIndex = 9;
            this.GroupBoxClassData.Controls.Add(this.TextBoxClassTeacher);
            // 
            // labelChildCount
            // 
            this.labelChildCount.BackColor = Color.Transparent;
            this.labelChildCount.ForeColor = Color.Black;
            this.labelChildCount.Location = new Point(16, 96);
            this.labelChildCount.Name = "labelChildCount";
            this.labelChildCount.Size = new Size(96, 16);
            this.labelChildCount.Text = "Antal elever";
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.labelChildCount);
            // 
            // labelChildCountValue
            // 
            this.labelChildCountValue.BackColor = Color.Transparent;
            this.labelChildCountValue.ForeColor = Color.Black;
            this.labelChildCountValue.Location = new Point(168, 96);
            this.labelChildCountValue.Name = "labelChildCountValue";
            this.labelChildCountValue.Size = new Size(64, 16);
            this.labelChildCountValue.Text = "0";
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.labelChildCountValue);
            // 
            // checkBoxArchived
            // 
            this.checkBoxArchived.BackColor = Color.Transparent;
            this.checkBoxArchived.FlatStyle = FlatStyle.Flat;
            this.checkBoxArchived.Font = new Font("Verdana", 7F);
            this.checkBoxArchived.Location = new Point(248, 120);
            this.checkBoxArchived.Name = "checkBoxArchived";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxArchived, true);
            this.checkBoxArchived.Size = new Size(136, 16);
            this.checkBoxArchived.TabIndex = 7;
            this.checkBoxArchived.Text = "Arkiveret";
            this.checkBoxArchived.UseVisualStyleBackColor = false;
            this.checkBoxArchived.Value = ObdeRa.Framework.choices.undetermined;
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.checkBoxArchived);
            // 
            // labelArchived
            // 
            this.labelArchived.BackColor = Color.Transparent;
            this.labelArchived.Font = new Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelArchived.ForeColor = Color.Red;
            this.labelArchived.Location = new Point(720, 4);
            this.labelArchived.Name = "labelArchived";
            this.labelArchived.Size = new Size(88, 16);
            this.labelArchived.Text = "ARKIVERET";
            this.labelArchived.Visible = false;
            this.TabPageClassInformation.Controls.Add(this.labelArchived);
            // 
            // GroupBoxClassInformationHealthcare
            // 
            this.GroupBoxClassInformationHealthcare.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.GroupBoxClassInformationHealthcare.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.CheckBoxEditedSinceCreation);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.ComboBoxClassHealthcareVisitor3);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.ComboBoxClassHealthcareVisitor2);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.ComboBoxClassHealthcareVisitor1);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.LabelClassHealthcareVisitor3);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.LabelClassHealthcareVisitor2);
            this.GroupBoxClassInformationHealthcare.Controls.Add(this.LabelClassHealthcareVisitor1);
            this.GroupBoxClassInformationHealthcare.Location = new Point(392, 0);
            this.GroupBoxClassInformationHealthcare.Name = "GroupBoxClassInformationHealthcare";
            this.GroupBoxClassInformationHealthcare.Size = new Size(400, 152);
            this.GroupBoxClassInformationHealthcare.TabIndex = 1;
            this.GroupBoxClassInformationHealthcare.TabStop = false;
            this.GroupBoxClassInformationHealthcare.Text = "Sundhedsplejen";
            this.GroupBoxClassInformationHealthcare.Enter += new System.EventHandler(this.GroupBoxClassInformationHealthcare_Enter);
            // 
            // CheckBoxEditedSinceCreation
            // 
            this.CheckBoxEditedSinceCreation.BackColor = Color.Transparent;
            this.CheckBoxEditedSinceCreation.Enabled = false;
            this.CheckBoxEditedSinceCreation.FlatStyle = FlatStyle.Flat;
            this.CheckBoxEditedSinceCreation.Font = new Font("Verdana", 7F);
            this.CheckBoxEditedSinceCreation.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.CheckBoxEditedSinceCreation.ImeMode = ImeMode.NoControl;
            this.CheckBoxEditedSinceCreation.Location = new Point(16, 120);
            this.CheckBoxEditedSinceCreation.Name = "CheckBoxEditedSinceCreation";
            this.CheckBoxEditedSinceCreation.Size = new Size(216, 16);
            this.CheckBoxEditedSinceCreation.TabIndex = 6;
            this.CheckBoxEditedSinceCreation.Text = "Redigeret siden oprettelsen";
            this.CheckBoxEditedSinceCreation.UseVisualStyleBackColor = false;
            this.CheckBoxEditedSinceCreation.Value = ObdeRa.Framework.choices.undetermined;
            // 
            // ComboBoxClassHealthcareVisitor3
            // 
            this.ComboBoxClassHealthcareVisitor3.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxClassHealthcareVisitor3.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxClassHealthcareVisitor3.Font = new Font("Verdana", 7F);
            this.ComboBoxClassHealthcareVisitor3.ItemHeight = 12;
            this.ComboBoxClassHealthcareVisitor3.Location = new Point(168, 80);
            this.ComboBoxClassHealthcareVisitor3.MaxDropDownItems = 25;
            this.ComboBoxClassHealthcareVisitor3.Name = "ComboBoxClassHealthcareVisitor3";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxClassHealthcareVisitor3, true);
            this.ComboBoxClassHealthcareVisitor3.Size = new Size(224, 20);
            this.ComboBoxClassHealthcareVisitor3.TabIndex = 5;
            // 
            // ComboBoxClassHealthcareVisitor2
            // 
            this.ComboBoxClassHealthcareVisitor2.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxClassHealthcareVisitor2.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxClassHealthcareVisitor2.Font = new Font("Verdana", 7F);
            this.ComboBoxClassHealthcareVisitor2.ItemHeight = 12;
            this.ComboBoxClassHealthcareVisitor2.Location = new Point(168, 56);
            this.ComboBoxClassHealthcareVisitor2.MaxDropDownItems = 25;
            this.ComboBoxClassHealthcareVisitor2.Name = "ComboBoxClassHealthcareVisitor2";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxClassHealthcareVisitor2, true);
            this.ComboBoxClassHealthcareVisitor2.Size = new Size(224, 20);
            this.ComboBoxClassHealthcareVisitor2.TabIndex = 4;
            // 
            // ComboBoxClassHealthcareVisitor1
            // 
            this.ComboBoxClassHealthcareVisitor1.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxClassHealthcareVisitor1.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxClassHealthcareVisitor1.Font = new Font("Verdana", 7F);
            this.ComboBoxClassHealthcareVisitor1.ItemHeight = 12;
            this.ComboBoxClassHealthcareVisitor1.Location = new Point(168, 32);
            this.ComboBoxClassHealthcareVisitor1.MaxDropDownItems = 25;
            this.ComboBoxClassHealthcareVisitor1.Name = "ComboBoxClassHealthcareVisitor1";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxClassHealthcareVisitor1, true);
            this.ComboBoxClassHealthcareVisitor1.Size = new Size(224, 20);
            this.ComboBoxClassHealthcareVisitor1.TabIndex = 3;
            // 
            // LabelClassHealthcareVisitor3
            // 
            this.LabelClassHealthcareVisitor3.BackColor = Color.Transparent;
            this.LabelClassHealthcareVisitor3.ForeColor = Color.Black;
            this.LabelClassHealthcareVisitor3.ImeMode = ImeMode.NoControl;
            this.LabelClassHealthcareVisitor3.Location = new Point(16, 80);
            this.LabelClassHealthcareVisitor3.Name = "LabelClassHealthcareVisitor3";
            this.LabelClassHealthcareVisitor3.Size = new Size(152, 16);
            this.LabelClassHealthcareVisitor3.TabIndex = 2;
            this.LabelClassHealthcareVisitor3.Text = "Fagperson";
            // 
            // LabelClassHealthcareVisitor2
            // 
            this.LabelClassHealthcareVisitor2.BackColor = Color.Transparent;
            this.LabelClassHealthcareVisitor2.ForeColor = Color.Black;
            this.LabelClassHealthcareVisitor2.ImeMode = ImeMode.NoControl;
            this.LabelClassHealthcareVisitor2.Location = new Point(16, 56);
            this.LabelClassHealthcareVisitor2.Name = "LabelClassHealthcareVisitor2";
            this.LabelClassHealthcareVisitor2.Size = new Size(152, 16);
            this.LabelClassHealthcareVisitor2.TabIndex = 1;
            this.LabelClassHealthcareVisitor2.Text = "Fagperson";
            // 
            // LabelClassHealthcareVisitor1
            // 
            this.LabelClassHealthcareVisitor1.BackColor = Color.Transparent;
            this.LabelClassHealthcareVisitor1.ForeColor = Color.Black;
            this.LabelClassHealthcareVisitor1.ImeMode = ImeMode.NoControl;
            this.LabelClassHealthcareVisitor1.Location = new Point(16, 32);
            this.LabelClassHealthcareVisitor1.Name = "LabelClassHealthcareVisitor1";
            this.LabelClassHealthcareVisitor1.Size = new Size(152, 16);
            this.LabelClassHealthcareVisitor1.TabIndex = 0;
            this.LabelClassHealthcareVisitor1.Text = "Fagperson";
            // 
            // TabPageClassContinuation
            // 
            this.TabPageClassContinuation.BackColor = Color.White;
            this.TabPageClassContinuation.Location = new Point(4, 25);
            this.TabPageClassContinuation.Name = "TabPageClassContinuation";
            this.TabPageClassContinuation.Size = new Size(808, 523);
            this.TabPageClassContinuation.TabIndex = 1;
            this.TabPageClassContinuation.Text = "Kontinuation";
            this.TabPageClassContinuation.Visible = false;
            // 
            // LabelClass
            // 
            this.LabelClass.BackColor = Color.FromArgb(((byte)(115)), ((byte)(204)), ((byte)(188)));
            this.LabelClass.Dock = DockStyle.Top;
            this.LabelClass.Font = new Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.LabelClass.ForeColor = Color.White;
            this.LabelClass.ImeMode = ImeMode.NoControl;
            this.LabelClass.Location = new Point(0, 0);
            this.LabelClass.Name = "LabelClass";
            this.LabelClass.Size = new Size(816, 16);
            this.LabelClass.TabIndex = 4;
            this.LabelClass.Text = "KLASSE";
            // 
            // tabPageDocuments
            // 
            this.tabPageDocuments.Location = new Point(4, 25);
            this.tabPageDocuments.Name = "tabPageDocuments";
            this.tabPageDocuments.Size = new Size(808, 523);
            this.tabPageDocuments.TabIndex = 2;
            this.tabPageDocuments.Text = "Dokumenter";
            this.tabPageDocuments.UseVisualStyleBackColor = true;
            // 
            // ctrlEditClass
            // 
            this.BackColor = Color.White;
            this.Controls.Add(this.TabControlClass);
            this.Controls.Add(this.LabelClass);
            this.Name = "ctrlEditClass";
            this.Size = new Size(816, 568);
            this.TabControlClass.ResumeLayout(false);
            this.TabPageClassInformation.ResumeLayout(false);
            this.GroupBoxClassActivities.ResumeLayout(false);
            this.GroupBoxClassChildrenAssociate.ResumeLayout(false);
            this.PanelClassAndHealthCare.ResumeLayout(false);
            this.GroupBoxClassData.ResumeLayout(false);
            this.GroupBoxClassData.PerformLayout();
            this.GroupBoxClassInformationHealthcare.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code

        private void PanelClassAndHealthCare_Paint(object sender, PaintEventArgs e) {
        }

        /// <summary>
        /// The data and health visitor boxes share the panel's width half and half.
        /// </summary>
        private void PanelClassAndHealthCare_Resize(object sender, System.EventArgs e) {
            // Measured from the data box's left edge to the health box's right edge, which moves
            // with the panel because that box is anchored Top and Right. For a span of 0 to 792,
            // the 8-pixel gap leaves (792-8)/2 = 392 for each box, so the health box then starts
            // at 400. With an odd span, integer division drops one pixel at the right edge.
            int HalfSpace = ((GroupBoxClassInformationHealthcare.Right - GroupBoxClassData.Left ) - 8) / 2;
            this.GroupBoxClassData.Width = HalfSpace;
            this.GroupBoxClassInformationHealthcare.Left = this.GroupBoxClassData.Right + 8;
            this.GroupBoxClassInformationHealthcare.Width = HalfSpace;
            // Invalidate(true) repaints the children too, because the combos inside the health box
            // are anchored Left and Right and change width with it.
            this.GroupBoxClassInformationHealthcare.Invalidate(true);
            this.GroupBoxClassData.Invalidate(true);
        }

        private void GroupBoxClassInformationHealthcare_Enter(object sender, System.EventArgs e) {
        }

        private void ButtonClassInformationSave_Click(object sender, EventArgs e) {
            // With no subscriber, clicking does nothing.
            Save?.Invoke(this, EventArgs.Empty);
        }
    }
}
