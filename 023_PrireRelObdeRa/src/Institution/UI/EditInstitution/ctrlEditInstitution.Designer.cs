#region Using Directives

using System;
using System.Resources;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Controls;

#endregion

namespace PrireRel.ObdeRa.Institution.UI.EditInstitution {
    /// <summary>
    /// Summary description for ctrlEditInstitution.
    /// </summary>
    public class ctrlEditInstitution : System.Windows.Forms.UserControl {
        #region UI Controls

        internal PrireRel.ObdeRa.Controls.TabControl TabControlInstitution;
        internal TabPage TabPageInstitutionInformation;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxInstitutionActivities;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxInstitutionChildrenAssociate;
        private System.Windows.Forms.Panel PanelInstitutionAndHealthCare;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxInstitutionInformationHealthcare;
            internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxInstitutionHealthcareVisitor3;
            internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxInstitutionHealthcareVisitor2;
            internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxInstitutionHealthcareVisitor1;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionHealthcareVisitor3;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionHealthcareVisitor2;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionHealthcareVisitor1;
            internal PrireRel.ObdeRa.Controls.Button ButtonInstitutionInformationSave;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxInstitutionData;
            internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxInstitutionType;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionConcact;
            internal PrireRel.ObdeRa.Controls.TextBox TextBoxInstitutionConcact;
            internal PrireRel.ObdeRa.Controls.TextBox TextBoxInstitutionName;
            internal PrireRel.ObdeRa.Controls.TextBox TextBoxInstitutionCode;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionType;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionlName;
            internal PrireRel.ObdeRa.Controls.Label LabelInstitutionCode;
        internal TabPage TabPageInstitutionContinuation;
        internal System.Windows.Forms.Panel panelActivities;
        internal System.Windows.Forms.Panel panelRelations;
        internal System.Windows.Forms.Label LabelClass;
        internal GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxEditedSinceCreation;
    internal TabPage tabPageDocuments;
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;
        #endregion UI Controls

        #region Constructor

        public ctrlEditInstitution() {
            // Required designer support
            InitializeComponent();
        }
        #endregion Constructor

        #region Dispose
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing ) {
            if(disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion Dispose

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.TabControlInstitution = new PrireRel.ObdeRa.Controls.TabControl();
            this.TabPageInstitutionInformation = new System.Windows.Forms.TabPage();
            this.GroupBoxInstitutionActivities = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelActivities = new System.Windows.Forms.Panel();
            this.GroupBoxInstitutionChildrenAssociate = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelRelations = new System.Windows.Forms.Panel();
            this.ButtonInstitutionInformationSave = new PrireRel.ObdeRa.Controls.Button();
            this.PanelInstitutionAndHealthCare = new System.Windows.Forms.Panel();
            this.GroupBoxInstitutionData = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ComboBoxInstitutionType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.LabelInstitutionConcact = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxInstitutionConcact = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxInstitutionName = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxInstitutionCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelInstitutionType = new PrireRel.ObdeRa.Controls.Label();
            this.LabelInstitutionlName = new PrireRel.ObdeRa.Controls.Label();
            this.LabelInstitutionCode = new PrireRel.ObdeRa.Controls.Label();
            this.GroupBoxInstitutionInformationHealthcare = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxEditedSinceCreation = new PrireRel.ObdeRa.Controls.CheckBox();
            this.ComboBoxInstitutionHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxInstitutionHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxInstitutionHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.ComboBox();
            this.LabelInstitutionHealthcareVisitor3 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelInstitutionHealthcareVisitor2 = new PrireRel.ObdeRa.Controls.Label();
            this.LabelInstitutionHealthcareVisitor1 = new PrireRel.ObdeRa.Controls.Label();
            this.TabPageInstitutionContinuation = new System.Windows.Forms.TabPage();
            this.LabelClass = new System.Windows.Forms.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.tabPageDocuments = new System.Windows.Forms.TabPage();
            this.TabControlInstitution.SuspendLayout();
            this.TabPageInstitutionInformation.SuspendLayout();
            this.GroupBoxInstitutionActivities.SuspendLayout();
            this.GroupBoxInstitutionChildrenAssociate.SuspendLayout();
            this.PanelInstitutionAndHealthCare.SuspendLayout();
            this.GroupBoxInstitutionData.SuspendLayout();
            this.GroupBoxInstitutionInformationHealthcare.SuspendLayout();
            this.SuspendLayout();
            // 
            // TabControlInstitution
            // 
            this.TabControlInstitution.AllowCloseTabs = false;
            this.TabControlInstitution.AllowTabReordering = false;
            this.TabControlInstitution.Controls.Add(this.TabPageInstitutionInformation);
            this.TabControlInstitution.Controls.Add(this.TabPageInstitutionContinuation);
            this.TabControlInstitution.Controls.Add(this.tabPageDocuments);
            this.TabControlInstitution.Dock = DockStyle.Fill;
            this.TabControlInstitution.ItemSize = new Size(85, 21);
            this.TabControlInstitution.Location = new Point(0, 16);
            this.TabControlInstitution.Name = "TabControlInstitution";
            this.TabControlInstitution.SelectedIndex = 0;
            this.TabControlInstitution.Size = new Size(816, 552);
            this.TabControlInstitution.SwitchPageViaKeyboard = true;
            this.TabControlInstitution.TabIndex = 2;
            // 
            // TabPageInstitutionInformation
            // 
            this.TabPageInstitutionInformation.BackColor = Color.White;
            this.TabPageInstitutionInformation.Controls.Add(this.GroupBoxInstitutionActivities);
            this.TabPageInstitutionInformation.Controls.Add(this.GroupBoxInstitutionChildrenAssociate);
            this.TabPageInstitutionInformation.Controls.Add(this.ButtonInstitutionInformationSave);
            this.TabPageInstitutionInformation.Controls.Add(this.PanelInstitutionAndHealthCare);
            this.TabPageInstitutionInformation.Location = new Point(4, 25);
            this.TabPageInstitutionInformation.Name = "TabPageInstitutionInformation";
            this.TabPageInstitutionInformation.Size = new Size(808, 523);
            this.TabPageInstitutionInformation.TabIndex = 0;
            this.TabPageInstitutionInformation.Text = "Information";
            // 
            // GroupBoxInstitutionActivities
            // 
            this.GroupBoxInstitutionActivities.Anchor = ((AnchorStyles.Top | AnchorStyles.Bottom) 
                | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.GroupBoxInstitutionActivities.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxInstitutionActivities.Controls.Add(this.panelActivities);
            this.GroupBoxInstitutionActivities.Location = new Point(8, 309);
            this.GroupBoxInstitutionActivities.Name = "GroupBoxInstitutionActivities";
            this.GroupBoxInstitutionActivities.Size = new Size(792, 187);
            this.GroupBoxInstitutionActivities.TabIndex = 3;
            this.GroupBoxInstitutionActivities.TabStop = false;
            this.GroupBoxInstitutionActivities.Text = "Institutionsaktiviteter";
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
            // GroupBoxInstitutionChildrenAssociate
            // 
            this.GroupBoxInstitutionChildrenAssociate.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.GroupBoxInstitutionChildrenAssociate.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxInstitutionChildrenAssociate.Controls.Add(this.panelRelations);
            this.GroupBoxInstitutionChildrenAssociate.Location = new Point(8, 143);
            this.GroupBoxInstitutionChildrenAssociate.Name = "GroupBoxInstitutionChildrenAssociate";
            this.GroupBoxInstitutionChildrenAssociate.Size = new Size(792, 184);
            this.GroupBoxInstitutionChildrenAssociate.TabIndex = 2;
            this.GroupBoxInstitutionChildrenAssociate.TabStop = false;
            this.GroupBoxInstitutionChildrenAssociate.Text = "Tilknyttede børn";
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
            // ButtonInstitutionInformationSave
            // 
            this.ButtonInstitutionInformationSave.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.ButtonInstitutionInformationSave.BackColor = Color.FromArgb(((byte)(230)), ((byte)(248)), ((byte)(227)));
            this.ButtonInstitutionInformationSave.DialogResult = DialogResult.None;
            this.ButtonInstitutionInformationSave.ImeMode = ImeMode.NoControl;
            this.ButtonInstitutionInformationSave.Location = new Point(720, 499);
            this.ButtonInstitutionInformationSave.Name = "ButtonInstitutionInformationSave";
            this.ButtonInstitutionInformationSave.Size = new Size(80, 20);
            this.ButtonInstitutionInformationSave.TabIndex = 4;
            this.ButtonInstitutionInformationSave.Text = "&Gem";
            this.ButtonInstitutionInformationSave.UseVisualStyleBackColor = false;
            this.ButtonInstitutionInformationSave.Click += new System.EventHandler(this.ButtonInstitutionInformationSave_Click);
            // 
            // PanelInstitutionAndHealthCare
            // 
            this.PanelInstitutionAndHealthCare.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.PanelInstitutionAndHealthCare.Controls.Add(this.GroupBoxInstitutionData);
            this.PanelInstitutionAndHealthCare.Controls.Add(this.GroupBoxInstitutionInformationHealthcare);
            this.PanelInstitutionAndHealthCare.Location = new Point(8, 8);
            this.PanelInstitutionAndHealthCare.Name = "PanelInstitutionAndHealthCare";
            this.PanelInstitutionAndHealthCare.Size = new Size(792, 152);
            this.PanelInstitutionAndHealthCare.TabIndex = 6;
            this.PanelInstitutionAndHealthCare.Paint += new PaintEventHandler(this.panel1_Paint);
            this.PanelInstitutionAndHealthCare.Resize += new System.EventHandler(this.PanelInstitutionAndHealthCare_Resize);
            // 
            // GroupBoxInstitutionData
            // 
            this.GroupBoxInstitutionData.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxInstitutionData.Controls.Add(this.ComboBoxInstitutionType);
            this.GroupBoxInstitutionData.Controls.Add(this.LabelInstitutionConcact);
            this.GroupBoxInstitutionData.Controls.Add(this.TextBoxInstitutionConcact);
            this.GroupBoxInstitutionData.Controls.Add(this.TextBoxInstitutionName);
            this.GroupBoxInstitutionData.Controls.Add(this.TextBoxInstitutionCode);
            this.GroupBoxInstitutionData.Controls.Add(this.LabelInstitutionType);
            this.GroupBoxInstitutionData.Controls.Add(this.LabelInstitutionlName);
            this.GroupBoxInstitutionData.Controls.Add(this.LabelInstitutionCode);
            this.GroupBoxInstitutionData.Location = new Point(0, 0);
            this.GroupBoxInstitutionData.Name = "GroupBoxInstitutionData";
            this.GroupBoxInstitutionData.Size = new Size(392, 152);
            this.GroupBoxInstitutionData.TabIndex = 0;
            this.GroupBoxInstitutionData.TabStop = false;
            this.GroupBoxInstitutionData.Text = "Institutionsdata";
            // 
            // ComboBoxInstitutionType
            // 
            this.ComboBoxInstitutionType.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxInstitutionType.Font = new Font("Verdana", 7F);
            this.ComboBoxInstitutionType.ItemHeight = 12;
            this.ComboBoxInstitutionType.Location = new Point(120, 88);
            this.ComboBoxInstitutionType.MaxDropDownItems = 25;
            this.ComboBoxInstitutionType.Name = "ComboBoxInstitutionType";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxInstitutionType, true);
            this.ComboBoxInstitutionType.Size = new Size(136, 19);
            this.ComboBoxInstitutionType.TabIndex = 10;
            // 
            // LabelInstitutionConcact
            // 
            this.LabelInstitutionConcact.BackColor = Color.Transparent;
            this.LabelInstitutionConcact.ForeColor = Color.Black;
            this.LabelInstitutionConcact.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionConcact.Location = new Point(16, 114);
            this.LabelInstitutionConcact.Name = "LabelInstitutionConcact";
            this.LabelInstitutionConcact.Size = new Size(104, 16);
            this.LabelInstitutionConcact.TabIndex = 9;
            this.LabelInstitutionConcact.Text = "Kontaktperson";
            // 
            // TextBoxInstitutionConcact
            // 
            this.TextBoxInstitutionConcact.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.TextBoxInstitutionConcact.Font = new Font("Verdana", 7F);
            this.TextBoxInstitutionConcact.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxInstitutionConcact.Location = new Point(120, 112);
            this.TextBoxInstitutionConcact.Name = "TextBoxInstitutionConcact";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxInstitutionConcact, true);
            this.TextBoxInstitutionConcact.Size = new Size(264, 19);
            this.TextBoxInstitutionConcact.TabIndex = 8;
            // 
            // TextBoxInstitutionName
            // 
            this.TextBoxInstitutionName.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.TextBoxInstitutionName.Font = new Font("Verdana", 7F);
            this.TextBoxInstitutionName.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxInstitutionName.Location = new Point(120, 56);
            this.TextBoxInstitutionName.Name = "TextBoxInstitutionName";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxInstitutionName, true);
            this.TextBoxInstitutionName.Size = new Size(264, 19);
            this.TextBoxInstitutionName.TabIndex = 5;
            // 
            // TextBoxInstitutionCode
            // 
            this.TextBoxInstitutionCode.Font = new Font("Verdana", 7F);
            this.TextBoxInstitutionCode.ForeColor = Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
            this.TextBoxInstitutionCode.Location = new Point(120, 32);
            this.TextBoxInstitutionCode.Name = "TextBoxInstitutionCode";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxInstitutionCode, true);
            this.TextBoxInstitutionCode.Size = new Size(64, 19);
            this.TextBoxInstitutionCode.TabIndex = 4;
            // 
            // LabelInstitutionType
            // 
            this.LabelInstitutionType.BackColor = Color.Transparent;
            this.LabelInstitutionType.ForeColor = Color.Black;
            this.LabelInstitutionType.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionType.Location = new Point(16, 89);
            this.LabelInstitutionType.Name = "LabelInstitutionType";
            this.LabelInstitutionType.Size = new Size(96, 16);
            this.LabelInstitutionType.TabIndex = 2;
            this.LabelInstitutionType.Text = "Type";
            // 
            // LabelInstitutionlName
            // 
            this.LabelInstitutionlName.BackColor = Color.Transparent;
            this.LabelInstitutionlName.ForeColor = Color.Black;
            this.LabelInstitutionlName.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionlName.Location = new Point(16, 57);
            this.LabelInstitutionlName.Name = "LabelInstitutionlName";
            this.LabelInstitutionlName.Size = new Size(104, 16);
            this.LabelInstitutionlName.TabIndex = 1;
            this.LabelInstitutionlName.Text = "Institution";
            // 
            // LabelInstitutionCode
            // 
            this.LabelInstitutionCode.BackColor = Color.Transparent;
            this.LabelInstitutionCode.ForeColor = Color.Black;
            this.LabelInstitutionCode.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionCode.Location = new Point(16, 32);
            this.LabelInstitutionCode.Name = "LabelInstitutionCode";
            this.LabelInstitutionCode.Size = new Size(88, 16);
            this.LabelInstitutionCode.TabIndex = 0;
            this.LabelInstitutionCode.Text = "Institutionskode";
            // 
            // GroupBoxInstitutionInformationHealthcare
            // 
            this.GroupBoxInstitutionInformationHealthcare.Anchor = (AnchorStyles.Top | AnchorStyles.Right);
            this.GroupBoxInstitutionInformationHealthcare.BackColor = Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.CheckBoxEditedSinceCreation);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.ComboBoxInstitutionHealthcareVisitor3);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.ComboBoxInstitutionHealthcareVisitor2);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.ComboBoxInstitutionHealthcareVisitor1);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.LabelInstitutionHealthcareVisitor3);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.LabelInstitutionHealthcareVisitor2);
            this.GroupBoxInstitutionInformationHealthcare.Controls.Add(this.LabelInstitutionHealthcareVisitor1);
            this.GroupBoxInstitutionInformationHealthcare.Location = new Point(392, 0);
            this.GroupBoxInstitutionInformationHealthcare.Name = "GroupBoxInstitutionInformationHealthcare";
            this.GroupBoxInstitutionInformationHealthcare.Size = new Size(400, 152);
            this.GroupBoxInstitutionInformationHealthcare.TabIndex = 1;
            this.GroupBoxInstitutionInformationHealthcare.TabStop = false;
            this.GroupBoxInstitutionInformationHealthcare.Text = "Sundhedsplejen";
            this.GroupBoxInstitutionInformationHealthcare.Enter += new System.EventHandler(this.GroupBoxInstitutionInformationHealthcare_Enter);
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
            // ComboBoxInstitutionHealthcareVisitor3
            // 
            this.ComboBoxInstitutionHealthcareVisitor3.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxInstitutionHealthcareVisitor3.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxInstitutionHealthcareVisitor3.Font = new Font("Verdana", 7F);
            this.ComboBoxInstitutionHealthcareVisitor3.ItemHeight = 12;
            this.ComboBoxInstitutionHealthcareVisitor3.Location = new Point(168, 80);
            this.ComboBoxInstitutionHealthcareVisitor3.MaxDropDownItems = 25;
            this.ComboBoxInstitutionHealthcareVisitor3.Name = "ComboBoxInstitutionHealthcareVisitor3";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxInstitutionHealthcareVisitor3, true);
            this.ComboBoxInstitutionHealthcareVisitor3.Size = new Size(224, 20);
            this.ComboBoxInstitutionHealthcareVisitor3.TabIndex = 5;
            // 
            // ComboBoxInstitutionHealthcareVisitor2
            // 
            this.ComboBoxInstitutionHealthcareVisitor2.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxInstitutionHealthcareVisitor2.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxInstitutionHealthcareVisitor2.Font = new Font("Verdana", 7F);
            this.ComboBoxInstitutionHealthcareVisitor2.ItemHeight = 12;
            this.ComboBoxInstitutionHealthcareVisitor2.Location = new Point(168, 56);
            this.ComboBoxInstitutionHealthcareVisitor2.MaxDropDownItems = 25;
            this.ComboBoxInstitutionHealthcareVisitor2.Name = "ComboBoxInstitutionHealthcareVisitor2";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxInstitutionHealthcareVisitor2, true);
            this.ComboBoxInstitutionHealthcareVisitor2.Size = new Size(224, 20);
            this.ComboBoxInstitutionHealthcareVisitor2.TabIndex = 4;
            // 
            // ComboBoxInstitutionHealthcareVisitor1
            // 
            this.ComboBoxInstitutionHealthcareVisitor1.Anchor = (AnchorStyles.Top | AnchorStyles.Left) 
                | AnchorStyles.Right;
            this.ComboBoxInstitutionHealthcareVisitor1.DropDownStyle = ComboBoxStyle.DropDownList;
            this.ComboBoxInstitutionHealthcareVisitor1.Font = new Font("Verdana", 7F);
            this.ComboBoxInstitutionHealthcareVisitor1.ItemHeight = 12;
            this.ComboBoxInstitutionHealthcareVisitor1.Location = new Point(168, 32);
            this.ComboBoxInstitutionHealthcareVisitor1.MaxDropDownItems = 25;
            this.ComboBoxInstitutionHealthcareVisitor1.Name = "ComboBoxInstitutionHealthcareVisitor1";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxInstitutionHealthcareVisitor1, true);
            this.ComboBoxInstitutionHealthcareVisitor1.Size = new Size(224, 20);
            this.ComboBoxInstitutionHealthcareVisitor1.TabIndex = 3;
            // 
            // LabelInstitutionHealthcareVisitor3
            // 
            this.LabelInstitutionHealthcareVisitor3.BackColor = Color.Transparent;
            this.LabelInstitutionHealthcareVisitor3.ForeColor = Color.Black;
            this.LabelInstitutionHealthcareVisitor3.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionHealthcareVisitor3.Location = new Point(16, 80);
            this.LabelInstitutionHealthcareVisitor3.Name = "LabelInstitutionHealthcareVisitor3";
            this.LabelInstitutionHealthcareVisitor3.Size = new Size(152, 16);
            this.LabelInstitutionHealthcareVisitor3.TabIndex = 2;
            this.LabelInstitutionHealthcareVisitor3.Text = "Fagperson";
            // 
            // LabelInstitutionHealthcareVisitor2
            // 
            this.LabelInstitutionHealthcareVisitor2.BackColor = Color.Transparent;
            this.LabelInstitutionHealthcareVisitor2.ForeColor = Color.Black;
            this.LabelInstitutionHealthcareVisitor2.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionHealthcareVisitor2.Location = new Point(16, 56);
            this.LabelInstitutionHealthcareVisitor2.Name = "LabelInstitutionHealthcareVisitor2";
            this.LabelInstitutionHealthcareVisitor2.Size = new Size(152, 16);
            this.LabelInstitutionHealthcareVisitor2.TabIndex = 1;
            this.LabelInstitutionHealthcareVisitor2.Text = "Fagperson";
            // 
            // LabelInstitutionHealthcareVisitor1
            // 
            this.LabelInstitutionHealthcareVisitor1.BackColor = Color.Transparent;
            this.LabelInstitutionHealthcareVisitor1.ForeColor = Color.Black;
            this.LabelInstitutionHealthcareVisitor1.ImeMode = ImeMode.NoControl;
            this.LabelInstitutionHealthcareVisitor1.Location = new Point(16, 32);
            this.LabelInstitutionHealthcareVisitor1.Name = "LabelInstitutionHealthcareVisitor1";
            this.LabelInstitutionHealthcareVisitor1.Size = new Size(152, 16);
            this.LabelInstitutionHealthcareVisitor1.TabIndex = 0;
            this.LabelInstitutionHealthcareVisitor1.Text = "Fagperson";
            // 
            // TabPageInstitutionContinuation
            // 
            this.TabPageInstitutionContinuation.BackColor = Color.White;
            this.TabPageInstitutionContinuation.Location = new Point(4, 25);
            this.TabPageInstitutionContinuation.Name = "TabPageInstitutionContinuation";
            this.TabPageInstitutionContinuation.Size = new Size(808, 523);
            this.TabPageInstitutionContinuation.TabIndex = 1;
            this.TabPageInstitutionContinuation.Text = "Kontinuation";
            this.TabPageInstitutionContinuation.Visible = false;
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
            this.LabelClass.Text = "INSTITUTION";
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
            // ctrlEditInstitution
            // 
            this.BackColor = Color.White;
            this.Controls.Add(this.TabControlInstitution);
            this.Controls.Add(this.LabelClass);
            this.Name = "ctrlEditInstitution";
            this.Size = new Size(816, 568);
            this.TabControlInstitution.ResumeLayout(false);
            this.TabPageInstitutionInformation.ResumeLayout(false);
            this.GroupBoxInstitutionActivities.ResumeLayout(false);
            this.GroupBoxInstitutionChildrenAssociate.ResumeLayout(false);
            this.PanelInstitutionAndHealthCare.ResumeLayout(false);
            this.GroupBoxInstitutionData.ResumeLayout(false);
            this.GroupBoxInstitutionData.PerformLayout();
            this.GroupBoxInstitutionInformationHealthcare.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion Component Designer generated code

        #region Graphical adjustments & calculations

        private void panel1_Paint(object sender, PaintEventArgs e) {

        }

        #endregion Graphical adjustments & calculations

        #region Resize and relocation

        private void PanelInstitutionAndHealthCare_Resize(object sender, System.EventArgs e) {
            int HalfSpace = ((GroupBoxInstitutionInformationHealthcare.Right - GroupBoxInstitutionData.Left ) - 8) / 2;
            this.GroupBoxInstitutionData.Width = HalfSpace;
            this.GroupBoxInstitutionInformationHealthcare.Left = this.GroupBoxInstitutionData.Right + 8;
            this.GroupBoxInstitutionInformationHealthcare.Width = HalfSpace;
            this.GroupBoxInstitutionInformationHealthcare.Invalidate(true);
            this.GroupBoxInstitutionData.Invalidate(true);

        }
        #endregion Resize and relocation

        #region Event handlers
        private void GroupBoxInstitutionInformationHealthcare_Enter(object sender, System.EventArgs e) {

        }
        #endregion Event handlers

        private void ButtonInstitutionInformationSave_Click(object sender, EventArgs e) {
            Save(this, null);
        }

        private void ButtonInstitutionInformationCancel_Click(object sender, EventArgs e) {
            Cancel(this, null);
        }

        public event EventHandler Save, Cancel;
    }
}
