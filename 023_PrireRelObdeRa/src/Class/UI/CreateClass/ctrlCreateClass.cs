/*
 * Lays out a form for creating a class, with fields for school code, school name, class level,
 * branch, ID/description and a drop-down list of professionals, above a bottom-docked panel
 * holding Save and Cancel buttons. Clicking either button only raises the Create or Cancel event;
 * the control itself neither reads nor validates the fields.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using GroupBox = PrireRel.ObdeRa.Controls.GroupBox;
using Label = PrireRel.ObdeRa.Controls.Label;
using TextBox = PrireRel.ObdeRa.Controls.TextBox;
using ComboBox = PrireRel.ObdeRa.Controls.ComboBox;
using Button = PrireRel.ObdeRa.Controls.Button;

namespace PrireRel.ObdeRa.Class.UI.CreateClass
{
    public class ctrlCreateClass : UserControl
    {
        internal GroupBox groupBoxCreateClass;
        internal Label LabelCreateClassClassId;
        internal Label LabelClassCreateClassName;
        internal TextBox TextBoxCreateClassSchoolName;
        internal Label LabelCreateClassSchoolName;
        internal TextBox TextBoxCreateClassSchoolCode;
        internal Label LabelCreateClassSchoolCode;
        internal ComboBox ComboBoxCreateClassHealthVisitor;
        internal Label labelCreateClassHealthVisitor;
        internal System.Windows.Forms.Panel panelButtons;
        public Button buttonCreateClassSave;
        public Button buttonCreateClassCancel;
        internal TextBox TextBoxCreateClassClassLevel;
        internal TextBox textBoxClassBranch;
        internal TextBox TextBoxClassId;
        private Container components;

        public ctrlCreateClass()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Designer-generated code

        /// <summary>
        /// TabIndex 1 to 8 runs through school code, school name, level, branch, ID, drop-down,
        /// Save, Cancel. panelButtons is added after the group box, so it docks first, and the Fill
        /// group box takes the 202 pixels left above the 42-pixel panel (244 - 42).
        /// </summary>
        private void InitializeComponent()
        {
            groupBoxCreateClass = new GroupBox();
            textBoxClassBranch = new TextBox();
            TextBoxClassId = new TextBox();
            TextBoxCreateClassClassLevel = new TextBox();
            LabelCreateClassClassId = new Label();
            LabelClassCreateClassName = new Label();
            TextBoxCreateClassSchoolName = new TextBox();
            LabelCreateClassSchoolName = new Label();
            TextBoxCreateClassSchoolCode = new TextBox();
            LabelCreateClassSchoolCode = new Label();
            ComboBoxCreateClassHealthVisitor = new ComboBox();
            labelCreateClassHealthVisitor = new Label();
            panelButtons = new System.Windows.Forms.Panel();
            buttonCreateClassSave = new Button();
            buttonCreateClassCancel = new Button();

            groupBoxCreateClass.SuspendLayout();
            panelButtons.SuspendLayout();
            SuspendLayout();
            //
            //groupBoxCreateClass
            // 
            groupBoxCreateClass.BackColor = Color.Red;
            groupBoxCreateClass.Controls.Add(textBoxClassBranch);
            groupBoxCreateClass.Controls.Add(TextBoxClassId);
            groupBoxCreateClass.Controls.Add(TextBoxCreateClassClassLevel);
            groupBoxCreateClass.Controls.Add(LabelCreateClassClassId);
            groupBoxCreateClass.Controls.Add(LabelClassCreateClassName);
            groupBoxCreateClass.Controls.Add(TextBoxCreateClassSchoolName);
            groupBoxCreateClass.Controls.Add(LabelCreateClassSchoolName);
            groupBoxCreateClass.Controls.Add(TextBoxCreateClassSchoolCode);
            groupBoxCreateClass.Controls.Add(LabelCreateClassSchoolCode);
            groupBoxCreateClass.Controls.Add(ComboBoxCreateClassHealthVisitor);
            groupBoxCreateClass.Controls.Add(labelCreateClassHealthVisitor);
            groupBoxCreateClass.Dock = DockStyle.Fill;
            groupBoxCreateClass.Location = new Point(0, 0);
            groupBoxCreateClass.Name = "groupBoxCreateClass";
            groupBoxCreateClass.Size = new Size(306, 202);
            groupBoxCreateClass.TabIndex = 13;
            groupBoxCreateClass.TabStop = false;
            groupBoxCreateClass.Text = "Opret klasse";
            // 
            // textBoxClassBranch
            // 
            textBoxClassBranch.Font = new Font("Verdana", 7F);
            textBoxClassBranch.ForeColor = Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            textBoxClassBranch.Location = new Point(168, 96);
            textBoxClassBranch.Name = "textBoxClassBranch";
            textBoxClassBranch.Size = new Size(32, 19);
            textBoxClassBranch.TabIndex = 4;
            textBoxClassBranch.Text = "";
            // 
            // TextBoxClassId
            // 
            TextBoxClassId.Font = new Font("Verdana", 7F);
            TextBoxClassId.ForeColor = Color.FromArgb(((int)(((Byte)(0)))), ((int)(((Byte)(0)))), ((int)(((Byte)(0)))));
            TextBoxClassId.Location = new Point(120, 128);
            TextBoxClassId.Name = "TextBoxClassId";
            TextBoxClassId.Size = new Size(80, 19);
            TextBoxClassId.TabIndex = 5;
            TextBoxClassId.Text = "";
            // 
            // TextBoxCreateClassClassLevel
            // 
            TextBoxCreateClassClassLevel.Font = new Font("Verdana", 7F);
            TextBoxCreateClassClassLevel.ForeColor = Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            TextBoxCreateClassClassLevel.Location = new Point(120, 96);
            TextBoxCreateClassClassLevel.Name = "TextBoxCreateClassClassLevel";
            TextBoxCreateClassClassLevel.Size = new Size(32, 19);
            TextBoxCreateClassClassLevel.TabIndex = 3;
            TextBoxCreateClassClassLevel.Text = "";
            // 
            // LabelCreateClassClassId
            // 
            LabelCreateClassClassId.BackColor = Color.Transparent;
            LabelCreateClassClassId.Font = new Font("Verdana", 7F);
            LabelCreateClassClassId.ForeColor = Color.Black;
            LabelCreateClassClassId.ImeMode = ImeMode.NoControl;
            LabelCreateClassClassId.Location = new Point(16, 128);
            LabelCreateClassClassId.Name = "LabelCreateClassClassId";
            LabelCreateClassClassId.Size = new Size(72, 16);
            LabelCreateClassClassId.TabIndex = 17;
            LabelCreateClassClassId.Text = "ID/beskrivelse";
            // 
            // LabelClassCreateClassName
            // 
            LabelClassCreateClassName.BackColor = Color.Transparent;
            LabelClassCreateClassName.Font = new Font("Verdana", 7F);
            LabelClassCreateClassName.ForeColor = Color.Black;
            LabelClassCreateClassName.ImeMode = ImeMode.NoControl;
            LabelClassCreateClassName.Location = new Point(16, 96);
            LabelClassCreateClassName.Name = "LabelClassCreateClassName";
            LabelClassCreateClassName.Size = new Size(96, 16);
            LabelClassCreateClassName.TabIndex = 16;
            LabelClassCreateClassName.Text = "Klassetrin";
            // 
            // TextBoxCreateClassSchoolName
            // 
            TextBoxCreateClassSchoolName.Font = new Font("Verdana", 7F);
            TextBoxCreateClassSchoolName.ForeColor = Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            TextBoxCreateClassSchoolName.Location = new Point(120, 64);
            TextBoxCreateClassSchoolName.Name = "TextBoxCreateClassSchoolName";
            TextBoxCreateClassSchoolName.Size = new Size(168, 19);
            TextBoxCreateClassSchoolName.TabIndex = 2;
            TextBoxCreateClassSchoolName.Text = "";
            // 
            // LabelCreateClassSchoolName
            // 
            LabelCreateClassSchoolName.BackColor = Color.Transparent;
            LabelCreateClassSchoolName.Font = new Font("Verdana", 7F);
            LabelCreateClassSchoolName.ForeColor = Color.Black;
            LabelCreateClassSchoolName.ImeMode = ImeMode.NoControl;
            LabelCreateClassSchoolName.Location = new Point(16, 64);
            LabelCreateClassSchoolName.Name = "LabelCreateClassSchoolName";
            LabelCreateClassSchoolName.Size = new Size(104, 16);
            LabelCreateClassSchoolName.TabIndex = 14;
            LabelCreateClassSchoolName.Text = "Skole";
            // 
            // TextBoxCreateClassSchoolCode
            // 
            TextBoxCreateClassSchoolCode.Font = new Font("Verdana", 7F);
            TextBoxCreateClassSchoolCode.ForeColor = Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            TextBoxCreateClassSchoolCode.Location = new Point(120, 32);
            TextBoxCreateClassSchoolCode.Name = "TextBoxCreateClassSchoolCode";
            TextBoxCreateClassSchoolCode.Size = new Size(80, 19);
            TextBoxCreateClassSchoolCode.TabIndex = 1;
            TextBoxCreateClassSchoolCode.Text = "";
            // 
            // LabelCreateClassSchoolCode
            // 
            LabelCreateClassSchoolCode.BackColor = Color.Transparent;
            LabelCreateClassSchoolCode.Font = new Font("Verdana", 7F);
            LabelCreateClassSchoolCode.ForeColor = Color.Black;
            LabelCreateClassSchoolCode.ImeMode = ImeMode.NoControl;
            LabelCreateClassSchoolCode.Location = new Point(16, 32);
            LabelCreateClassSchoolCode.Name = "LabelCreateClassSchoolCode";
            LabelCreateClassSchoolCode.Size = new Size(72, 16);
            LabelCreateClassSchoolCode.TabIndex = 12;
            LabelCreateClassSchoolCode.Text = "Skolekode";
            // 
            // ComboBoxCreateClassHealthVisitor
            // 
            ComboBoxCreateClassHealthVisitor.DropDownStyle = ComboBoxStyle.DropDownList;
            ComboBoxCreateClassHealthVisitor.Font = new Font("Verdana", 7F);
            ComboBoxCreateClassHealthVisitor.ItemHeight = 12;
            ComboBoxCreateClassHealthVisitor.Location = new Point(120, 160);
            ComboBoxCreateClassHealthVisitor.Name = "ComboBoxCreateClassHealthVisitor";
            ComboBoxCreateClassHealthVisitor.Size = new Size(168, 19);
            ComboBoxCreateClassHealthVisitor.TabIndex = 6;
            // 
            // labelCreateClassHealthVisitor
            // 
            labelCreateClassHealthVisitor.BackColor = Color.Transparent;
            labelCreateClassHealthVisitor.Font = new Font("Verdana", 7F);
            labelCreateClassHealthVisitor.ForeColor = Color.Black;
            labelCreateClassHealthVisitor.ImeMode = ImeMode.NoControl;
            labelCreateClassHealthVisitor.Location = new Point(16, 160);
            labelCreateClassHealthVisitor.Name = "labelCreateClassHealthVisitor";
            labelCreateClassHealthVisitor.Size = new Size(88, 16);
            labelCreateClassHealthVisitor.TabIndex = 9;
            labelCreateClassHealthVisitor.Text = "Fagperson";
            // 
            // panelButtons
            // 
            panelButtons.Controls.Add(buttonCreateClassSave);
            panelButtons.Controls.Add(buttonCreateClassCancel);
            panelButtons.Dock = DockStyle.Bottom;
            panelButtons.Location = new Point(0, 202);
            panelButtons.Name = "panelButtons";
            panelButtons.Size = new Size(306, 42);
            panelButtons.TabIndex = 14;
            // 
            // buttonCreateClassSave
            // 
            buttonCreateClassSave.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Right);
            buttonCreateClassSave.BackColor = Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            buttonCreateClassSave.DialogResult = DialogResult.None;
            buttonCreateClassSave.ImeMode = ImeMode.NoControl;
            buttonCreateClassSave.Location = new Point(120, 12);
            buttonCreateClassSave.Name = "buttonCreateClassSave";
            buttonCreateClassSave.Size = new Size(80, 20);
            buttonCreateClassSave.TabIndex = 7;
            buttonCreateClassSave.Text = "&Gem";
            buttonCreateClassSave.Click += buttonCreateClassSave_Click;
            // 
            // buttonCreateClassCancel
            // 
            buttonCreateClassCancel.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Right);
            buttonCreateClassCancel.BackColor = Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            buttonCreateClassCancel.DialogResult = DialogResult.None;
            buttonCreateClassCancel.ImeMode = ImeMode.NoControl;
            buttonCreateClassCancel.Location = new Point(210, 12);
            buttonCreateClassCancel.Name = "buttonCreateClassCancel";
            buttonCreateClassCancel.Size = new Size(80, 20);
            buttonCreateClassCancel.TabIndex = 8;
            buttonCreateClassCancel.Text = "&Annuller";
            buttonCreateClassCancel.Click += buttonCreateClassCancel_Click;
            // 
            // ctrlCreateClass
            // 
            BackColor = Color.White;
            Controls.Add(groupBoxCreateClass);
            Controls.Add(panelButtons);
            Name = "ctrlCreateClass";
            Size = new Size(306, 244);

            groupBoxCreateClass.ResumeLayout(false);
            panelButtons.ResumeLayout(false);
            ResumeLayout(false);
        }
        #endregion

        #region Event handling

        /// <summary>
        /// Raises Create with this control as sender and null event args.
        /// </summary>
        private void buttonCreateClassSave_Click(object sender, EventArgs e)
        {
            Create(this, null);
        }

        /// <summary>
        /// Raises Cancel the same way, with this control as sender and null args.
        /// </summary>
        private void buttonCreateClassCancel_Click(object sender, EventArgs e)
        {
            Cancel(this, null);
        }

        public event EventHandler Create;
        public event EventHandler Cancel;

        #endregion
    }
}
