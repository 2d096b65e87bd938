/*
 * Lays out a Windows Forms user control for a child's diet and breastfeeding record, split into
 * left and right docked halves of group boxes holding yes/no selectors, free-text fields,
 * read-only created and changed labels, and Save and Cancel buttons. Each yes/no selector's
 * ValueChanged handler enables its follow-up text box for one answer and disables and empties it
 * for any other. Edits to the controls registered with guiWatcher1 come out as the internal
 * ContentChanged event. Calling ConfigureSchemaSaveOption with hasContentChanged set to true is
 * what enables the two buttons, which start disabled. Their clicks raise the public Save and
 * Cancel events, and the control itself holds no record data, so loading and storing it fall to
 * the subscribers.
 */
namespace PrireRel.ObdeRa.Child.UI.Diet
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using System.Xml.Serialization;
    using PrireRel.ObdeRa;
    using PrireRel.Controls;
    using PrireRel.ObdeRa.Controls;
    using PrireRel.ObdeRa.Framework;
    using PrireRel.ObdeRa.Child.BM;
    using PrireRel.ObdeRa.Child.BM.DietSchema;

    /// <summary>
    /// Summary description for ctrlDiet.
    /// </summary>
    /// 
    public class ctrlDiet : System.Windows.Forms.UserControl
    {
        #region SaveAndCancelButton EventHandlers
        /// <summary>
        /// Raised when the diet schema is to be saved
        /// </summary>
        public event EventHandler Save;

        /// <summary>
        /// Raised when editing the diet schema is cancelled
        /// </summary>
        public event EventHandler Cancel;
        #endregion

        #region private methods

        /// <summary>
        /// Forwards the click with the button as sender, so subscribers to Save see ButtonDietSave
        /// rather than this control.
        /// </summary>
        private void ButtonDietSave_Click(object sender, EventArgs e)
        {
            // With no subscriber attached, the click does nothing.
            if (Save != null)
            {
                Save(sender, e);
            }
        }

        /// <summary>
        /// Same forwarding as the save handler, raising Cancel with ButtonDietCancel as sender.
        /// </summary>
        private void ButtonDietCancel_Click(object sender, EventArgs e)
        {
            if (Cancel != null)
            {
                Cancel(sender, e);
            }
        }

        #endregion //End of private methods
        
        
        #region Field Changed EventHandlers
        /// <summary>
        /// Raised whenever guiWatcher1 reports a change in any control registered with
        /// SetNotifyOnChange, which covers every yes/no selector and text box on the form.
        /// </summary>
        internal event EventHandler ContentChanged;

        /// <summary>
        /// Passes guiWatcher1's own sender and arguments through unchanged.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (ContentChanged!=null) 
            {
                ContentChanged(sender, e);
            }
        }
        #endregion

        #region Schema Update Methods

        /// <summary>
        /// Sets both buttons together, so Save and Cancel are always enabled or disabled as a pair.
        /// </summary>
        internal void ConfigureSchemaSaveOption(JournalSchemaDietDataObject obj, bool hasContentChanged)
        {
            // Whether obj is null only chooses the branch; each branch enables both buttons when
            // hasContentChanged is true and disables them when it is false.
            if (obj!=null)
            {
                if (hasContentChanged)
                {
                    ButtonDietSave.Enabled = true;
                    ButtonDietCancel.Enabled = true;
                }
                else
                {
                    ButtonDietSave.Enabled = false;
                    ButtonDietCancel.Enabled = false;
                }
            }
            else
            {
                // For example, a null obj with hasContentChanged true enables both buttons, the
                // same as a non-null obj would.
                ButtonDietSave.Enabled = hasContentChanged;
                ButtonDietCancel.Enabled = hasContentChanged;
            }
        }
        #endregion

        #region component


        /// <summary>
        /// These controls are internal, so other code in the assembly can read and fill them
        /// directly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panelMain;
        internal PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelRight;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxDietInstruction;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietInstructionNote;
        internal PrireRel.ObdeRa.Controls.Button ButtonDietCancel;
        internal PrireRel.ObdeRa.Controls.Button ButtonDietSave;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxDietBreastfeedingStatus;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusBreastMilkWithoutSuppWeek;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusBreastMilkWithoutSuppMonth;
        internal PrireRel.ObdeRa.Controls.Label LabelDietBreastMilkWithoutSupplement;
        internal PrireRel.ObdeRa.Controls.Label LabelDietStatusInfantFormula;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastStatusBreastWithoutWeek;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastStatusBreastWithoutMonth;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietBreastInformulaIfYes;
        internal PrireRel.ObdeRa.Controls.Label LabelDietBreastStatusInfantFormulaIfYes;
        internal PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelLeft;
        internal PrireRel.ObdeRa.Controls.Label LabelDietChangeByHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelDietChangeBy;
        internal PrireRel.ObdeRa.Controls.Label LabelDietChangDateToDay;
        internal PrireRel.ObdeRa.Controls.Label LabelDietChangeDate;
        internal PrireRel.ObdeRa.Controls.Label LabelDietCreateDateToDay;
        internal PrireRel.ObdeRa.Controls.Label LabelDietCreateDate;
        internal PrireRel.ObdeRa.Controls.Label LabelDietCreateByHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelDietCeateBy;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxNutritionEating;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionDifficulties;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionLaidBreast;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionExperience;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionMotherIntend;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionDifficultiesIfYes;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionDifficultiesIfYes;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionLaidBreastIfNo;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionLaidBreastIfNo;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietNutritionExperienceIfYes;
        internal PrireRel.ObdeRa.Controls.Label LabelDietNutritionExperienceIfYes;
        internal PrireRel.ObdeRa.Controls.Label labelDietNutritionMotherIntendIfNoWhy;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxDietNutritionMotherIntendIfNoWhy;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxVitaminsAndIron;
        internal PrireRel.ObdeRa.Controls.Label LabelDietVitaminAccording;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxDietVitaminsAccordingsIfNo;
        internal PrireRel.ObdeRa.Controls.Label LabelDietVitaminsAccordingsIfNo;
        /// <summary>
        /// Each CheckBoxYesNo starts at choices.undetermined; InitializeComponent assigns that
        /// Value before subscribing ValueChanged, so the follow-up handlers do not run at
        /// construction.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionMotherIntend;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionExperience;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutritionLaidBreast;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietNutrionDifficulties;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietVitaminAccording;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoDietBrastStatusInfantFormula;


        /// <summary>
        /// Created in the components container and told per control, through SetNotifyOnChange,
        /// which edits to report; its ContentChanged is wired to guiWatcher1_ContentChanged.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        /// <summary>
        /// Created in the components container with this control as its ContainerControl, and is
        /// disposed along with it.
        /// </summary>
        internal System.Windows.Forms.ErrorProvider errorProvider1;

        /// <summary>
        /// Also held in the components container; it is set up with CurrentState true and
        /// SetFocusOnError false.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// Registered with guiWatcher1 like the other selectors, but no ValueChanged handler is
        /// attached to it, so it has no dependent text box.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoBreastfeedingAt8Months;
        internal PrireRel.ObdeRa.Controls.Label label1;
        /// <summary>
        /// Holds errorProvider1, guiValidator1 and guiWatcher1 so that Dispose can release them
        /// together.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion component
        #region Constructor
        /// <summary>
        /// ctrlDiet constructor.
        /// </summary>
        public ctrlDiet()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The container is released only on an explicit dispose, not when called with
            // disposing false.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // The base call runs on both paths so the child controls are torn down.
            base.Dispose(disposing);
        }
        #endregion

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDiet));
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.panelMain = new PrireRel.ObdeRa.Controls.Panel();
            this.groupBoxPanelRight = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBoxDietInstruction = new PrireRel.ObdeRa.Controls.GroupBox();
            this.TextBoxDietInstructionNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.ButtonDietCancel = new PrireRel.ObdeRa.Controls.Button();
            this.ButtonDietSave = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxDietBreastfeedingStatus = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoBreastfeedingAt8Months = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoDietBrastStatusInfantFormula = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.LabelDietStatusBreastMilkWithoutSuppMonth = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietBreastMilkWithoutSupplement = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietStatusInfantFormula = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxDietBreastStatusBreastWithoutWeek = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxDietBreastStatusBreastWithoutMonth = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxDietBreastInformulaIfYes = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelDietBreastStatusInfantFormulaIfYes = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietStatusBreastMilkWithoutSuppWeek = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxPanelLeft = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
            this.groupBoxVitaminsAndIron = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoDietVitaminAccording = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.LabelDietVitaminAccording = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxDietVitaminsAccordingsIfNo = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelDietVitaminsAccordingsIfNo = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietChangeByHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietChangeBy = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietChangDateToDay = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietChangeDate = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietCreateDateToDay = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietCreateByHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietCeateBy = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxNutritionEating = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoDietNutrionDifficulties = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoDietNutritionLaidBreast = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoDietNutritionExperience = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoDietNutritionMotherIntend = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.LabelDietNutritionDifficulties = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietNutritionLaidBreast = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietNutritionExperience = new PrireRel.ObdeRa.Controls.Label();
            this.LabelDietNutritionMotherIntend = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxDietNutritionDifficultiesIfYes = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelDietNutritionDifficultiesIfYes = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxDietNutritionLaidBreastIfNo = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelDietNutritionLaidBreastIfNo = new PrireRel.ObdeRa.Controls.Label();
            this.TextBoxDietNutritionExperienceIfYes = new PrireRel.ObdeRa.Controls.TextBox();
            this.LabelDietNutritionExperienceIfYes = new PrireRel.ObdeRa.Controls.Label();
            this.labelDietNutritionMotherIntendIfNoWhy = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxDietNutritionMotherIntendIfNoWhy = new PrireRel.ObdeRa.Controls.TextBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panelMain.SuspendLayout();
            this.groupBoxPanelRight.SuspendLayout();
            this.groupBoxDietInstruction.SuspendLayout();
            this.groupBoxDietBreastfeedingStatus.SuspendLayout();
            this.groupBoxPanelLeft.SuspendLayout();
            this.groupBoxVitaminsAndIron.SuspendLayout();
            this.groupBoxNutritionEating.SuspendLayout();
            this.SuspendLayout();
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // panelMain
            // 
            this.panelMain.Controls.Add(this.groupBoxPanelRight);
            this.panelMain.Controls.Add(this.groupBoxPanelLeft);
            this.panelMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMain.Location = new System.Drawing.Point(0, 0);
            this.panelMain.Name = "panelMain";
            this.panelMain.Size = new System.Drawing.Size(880, 530);
            this.panelMain.TabIndex = 2;
            // 
            // groupBoxPanelRight
            // 
            this.groupBoxPanelRight.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanelRight.Controls.Add(this.groupBoxDietInstruction);
            this.groupBoxPanelRight.Controls.Add(this.groupBoxDietBreastfeedingStatus);
            this.groupBoxPanelRight.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanelRight.Font = new System.Drawing.Font("Verdana", 7F);
            this.groupBoxPanelRight.Location = new System.Drawing.Point(440, 0);
            this.groupBoxPanelRight.Name = "groupBoxPanelRight";
            this.groupBoxPanelRight.Size = new System.Drawing.Size(440, 530);
            this.groupBoxPanelRight.TabIndex = 1;
            // 
            // groupBoxDietInstruction
            // 
            this.groupBoxDietInstruction.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxDietInstruction.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxDietInstruction.Controls.Add(this.TextBoxDietInstructionNote);
            this.groupBoxDietInstruction.Controls.Add(this.ButtonDietCancel);
            this.groupBoxDietInstruction.Controls.Add(this.ButtonDietSave);
            this.groupBoxDietInstruction.Location = new System.Drawing.Point(0, 294);
            this.groupBoxDietInstruction.Name = "groupBoxDietInstruction";
            this.groupBoxDietInstruction.Size = new System.Drawing.Size(440, 236);
            this.groupBoxDietInstruction.TabIndex = 1;
            this.groupBoxDietInstruction.TabStop = false;
            this.groupBoxDietInstruction.Text = "Vejledning";
            // 
            // TextBoxDietInstructionNote
            // 
            this.TextBoxDietInstructionNote.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxDietInstructionNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietInstructionNote.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietInstructionNote.Location = new System.Drawing.Point(8, 24);
            this.TextBoxDietInstructionNote.MaxLength = 1024;
            this.TextBoxDietInstructionNote.Multiline = true;
            this.TextBoxDietInstructionNote.Name = "TextBoxDietInstructionNote";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietInstructionNote, true);
            this.TextBoxDietInstructionNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.TextBoxDietInstructionNote.Size = new System.Drawing.Size(424, 176);
            this.TextBoxDietInstructionNote.TabIndex = 1;
            // 
            // ButtonDietCancel
            // 
            this.ButtonDietCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonDietCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.ButtonDietCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonDietCancel.Enabled = false;
            this.ButtonDietCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonDietCancel.Location = new System.Drawing.Point(360, 208);
            this.ButtonDietCancel.Name = "ButtonDietCancel";
            this.ButtonDietCancel.Size = new System.Drawing.Size(72, 20);
            this.ButtonDietCancel.TabIndex = 21;
            this.ButtonDietCancel.Text = "&Annulér";
            this.ButtonDietCancel.UseVisualStyleBackColor = false;
            this.ButtonDietCancel.Click += new System.EventHandler(this.ButtonDietCancel_Click);
            // 
            // ButtonDietSave
            // 
            this.ButtonDietSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonDietSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.ButtonDietSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonDietSave.Enabled = false;
            this.ButtonDietSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonDietSave.Location = new System.Drawing.Point(280, 208);
            this.ButtonDietSave.Name = "ButtonDietSave";
            this.ButtonDietSave.Size = new System.Drawing.Size(72, 20);
            this.ButtonDietSave.TabIndex = 20;
            this.ButtonDietSave.Text = "&Gem";
            this.ButtonDietSave.UseVisualStyleBackColor = false;
            this.ButtonDietSave.Click += new System.EventHandler(this.ButtonDietSave_Click);
            // 
            // groupBoxDietBreastfeedingStatus
            // 
            this.groupBoxDietBreastfeedingStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxDietBreastfeedingStatus.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.CheckBoxYesNoBreastfeedingAt8Months);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.label1);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.CheckBoxYesNoDietBrastStatusInfantFormula);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusBreastMilkWithoutSuppMonth);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietBreastMilkWithoutSupplement);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusInfantFormula);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastStatusBreastWithoutWeek);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastStatusBreastWithoutMonth);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.TextBoxDietBreastInformulaIfYes);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietBreastStatusInfantFormulaIfYes);
            this.groupBoxDietBreastfeedingStatus.Controls.Add(this.LabelDietStatusBreastMilkWithoutSuppWeek);
            this.groupBoxDietBreastfeedingStatus.Location = new System.Drawing.Point(0, 0);
            this.groupBoxDietBreastfeedingStatus.Name = "groupBoxDietBreastfeedingStatus";
            this.groupBoxDietBreastfeedingStatus.Size = new System.Drawing.Size(440, 313);
            this.groupBoxDietBreastfeedingStatus.TabIndex = 0;
            this.groupBoxDietBreastfeedingStatus.TabStop = false;
            this.groupBoxDietBreastfeedingStatus.Text = "Ammestatus";
            // 
            // CheckBoxYesNoBreastfeedingAt8Months
            // 
            this.CheckBoxYesNoBreastfeedingAt8Months.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoBreastfeedingAt8Months.Location = new System.Drawing.Point(340, 152);
            this.CheckBoxYesNoBreastfeedingAt8Months.Name = "CheckBoxYesNoBreastfeedingAt8Months";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoBreastfeedingAt8Months, true);
            this.CheckBoxYesNoBreastfeedingAt8Months.NullableBoolean = null;
            this.CheckBoxYesNoBreastfeedingAt8Months.NullableValue = null;
            this.CheckBoxYesNoBreastfeedingAt8Months.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoBreastfeedingAt8Months.TabIndex = 27;
            this.CheckBoxYesNoBreastfeedingAt8Months.UseMorFarLabels = false;
            this.CheckBoxYesNoBreastfeedingAt8Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 153);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(296, 15);
            this.label1.TabIndex = 28;
            this.label1.Text = "Ammes delvist ved 8 måneder:";
            // 
            // CheckBoxYesNoDietBrastStatusInfantFormula
            // 
            this.CheckBoxYesNoDietBrastStatusInfantFormula.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Location = new System.Drawing.Point(340, 24);
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Name = "CheckBoxYesNoDietBrastStatusInfantFormula";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietBrastStatusInfantFormula, true);
            this.CheckBoxYesNoDietBrastStatusInfantFormula.NullableBoolean = null;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.NullableValue = null;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoDietBrastStatusInfantFormula.TabIndex = 1;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.UseMorFarLabels = false;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietBrastStatusInfantFormula.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietBrastStatusInfantFormula_ValueChanged);
            // 
            // LabelDietStatusBreastMilkWithoutSuppMonth
            // 
            this.LabelDietStatusBreastMilkWithoutSuppMonth.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Location = new System.Drawing.Point(284, 104);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Name = "LabelDietStatusBreastMilkWithoutSuppMonth";
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Size = new System.Drawing.Size(53, 16);
            this.LabelDietStatusBreastMilkWithoutSuppMonth.TabIndex = 25;
            this.LabelDietStatusBreastMilkWithoutSuppMonth.Text = "Måneder";
            // 
            // LabelDietBreastMilkWithoutSupplement
            // 
            this.LabelDietBreastMilkWithoutSupplement.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietBreastMilkWithoutSupplement.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietBreastMilkWithoutSupplement.ForeColor = System.Drawing.Color.Black;
            this.LabelDietBreastMilkWithoutSupplement.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietBreastMilkWithoutSupplement.Location = new System.Drawing.Point(8, 88);
            this.LabelDietBreastMilkWithoutSupplement.Name = "LabelDietBreastMilkWithoutSupplement";
            this.LabelDietBreastMilkWithoutSupplement.Size = new System.Drawing.Size(344, 16);
            this.LabelDietBreastMilkWithoutSupplement.TabIndex = 24;
            this.LabelDietBreastMilkWithoutSupplement.Text = "Fuld amning efter Sundhedsstyrelsens anbefalinger";
            // 
            // LabelDietStatusInfantFormula
            // 
            this.LabelDietStatusInfantFormula.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusInfantFormula.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusInfantFormula.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusInfantFormula.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusInfantFormula.Location = new System.Drawing.Point(8, 25);
            this.LabelDietStatusInfantFormula.Name = "LabelDietStatusInfantFormula";
            this.LabelDietStatusInfantFormula.Size = new System.Drawing.Size(296, 15);
            this.LabelDietStatusInfantFormula.TabIndex = 22;
            this.LabelDietStatusInfantFormula.Text = "Tilskud af MME under indlæggelse";
            // 
            // TextBoxDietBreastStatusBreastWithoutWeek
            // 
            this.TextBoxDietBreastStatusBreastWithoutWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastStatusBreastWithoutWeek.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietBreastStatusBreastWithoutWeek.Location = new System.Drawing.Point(404, 104);
            this.TextBoxDietBreastStatusBreastWithoutWeek.MaxLength = 2;
            this.TextBoxDietBreastStatusBreastWithoutWeek.Name = "TextBoxDietBreastStatusBreastWithoutWeek";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietBreastStatusBreastWithoutWeek, true);
            this.TextBoxDietBreastStatusBreastWithoutWeek.Size = new System.Drawing.Size(24, 19);
            this.TextBoxDietBreastStatusBreastWithoutWeek.TabIndex = 4;
            this.TextBoxDietBreastStatusBreastWithoutWeek.Validating += new System.ComponentModel.CancelEventHandler(this.TextBoxDietBreastStatusBreastWithoutWeek_Validating);
            // 
            // TextBoxDietBreastStatusBreastWithoutMonth
            // 
            this.TextBoxDietBreastStatusBreastWithoutMonth.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastStatusBreastWithoutMonth.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietBreastStatusBreastWithoutMonth.Location = new System.Drawing.Point(340, 104);
            this.TextBoxDietBreastStatusBreastWithoutMonth.MaxLength = 2;
            this.TextBoxDietBreastStatusBreastWithoutMonth.Name = "TextBoxDietBreastStatusBreastWithoutMonth";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietBreastStatusBreastWithoutMonth, true);
            this.TextBoxDietBreastStatusBreastWithoutMonth.Size = new System.Drawing.Size(24, 19);
            this.TextBoxDietBreastStatusBreastWithoutMonth.TabIndex = 3;
            this.TextBoxDietBreastStatusBreastWithoutMonth.Validating += new System.ComponentModel.CancelEventHandler(this.TextBoxDietBreastStatusBreastWithoutMonth_Validating);
            // 
            // TextBoxDietBreastInformulaIfYes
            // 
            this.TextBoxDietBreastInformulaIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietBreastInformulaIfYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietBreastInformulaIfYes.Location = new System.Drawing.Point(108, 48);
            this.TextBoxDietBreastInformulaIfYes.MaxLength = 255;
            this.TextBoxDietBreastInformulaIfYes.Name = "TextBoxDietBreastInformulaIfYes";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietBreastInformulaIfYes, true);
            this.TextBoxDietBreastInformulaIfYes.Size = new System.Drawing.Size(320, 19);
            this.TextBoxDietBreastInformulaIfYes.TabIndex = 2;
            // 
            // LabelDietBreastStatusInfantFormulaIfYes
            // 
            this.LabelDietBreastStatusInfantFormulaIfYes.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietBreastStatusInfantFormulaIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietBreastStatusInfantFormulaIfYes.ForeColor = System.Drawing.Color.Black;
            this.LabelDietBreastStatusInfantFormulaIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietBreastStatusInfantFormulaIfYes.Location = new System.Drawing.Point(8, 48);
            this.LabelDietBreastStatusInfantFormulaIfYes.Name = "LabelDietBreastStatusInfantFormulaIfYes";
            this.LabelDietBreastStatusInfantFormulaIfYes.Size = new System.Drawing.Size(94, 16);
            this.LabelDietBreastStatusInfantFormulaIfYes.TabIndex = 9;
            this.LabelDietBreastStatusInfantFormulaIfYes.Text = "Hvis ja, hvornår";
            // 
            // LabelDietStatusBreastMilkWithoutSuppWeek
            // 
            this.LabelDietStatusBreastMilkWithoutSuppWeek.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.ForeColor = System.Drawing.Color.Black;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Location = new System.Drawing.Point(373, 104);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Name = "LabelDietStatusBreastMilkWithoutSuppWeek";
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Size = new System.Drawing.Size(32, 16);
            this.LabelDietStatusBreastMilkWithoutSuppWeek.TabIndex = 26;
            this.LabelDietStatusBreastMilkWithoutSuppWeek.Text = "Uger";
            // 
            // groupBoxPanelLeft
            // 
            this.groupBoxPanelLeft.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanelLeft.Controls.Add(this.groupBoxVitaminsAndIron);
            this.groupBoxPanelLeft.Controls.Add(this.groupBoxNutritionEating);
            this.groupBoxPanelLeft.Dock = System.Windows.Forms.DockStyle.Left;
            this.groupBoxPanelLeft.Font = new System.Drawing.Font("Verdana", 7F);
            this.groupBoxPanelLeft.Location = new System.Drawing.Point(0, 0);
            this.groupBoxPanelLeft.Name = "groupBoxPanelLeft";
            this.groupBoxPanelLeft.Size = new System.Drawing.Size(440, 530);
            this.groupBoxPanelLeft.TabIndex = 0;
            // 
            // groupBoxVitaminsAndIron
            // 
            this.groupBoxVitaminsAndIron.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxVitaminsAndIron.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxVitaminsAndIron.Controls.Add(this.CheckBoxYesNoDietVitaminAccording);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietVitaminAccording);
            this.groupBoxVitaminsAndIron.Controls.Add(this.TextBoxDietVitaminsAccordingsIfNo);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietVitaminsAccordingsIfNo);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietChangeByHealthVisitor);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietChangeBy);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietChangDateToDay);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietChangeDate);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietCreateDateToDay);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietCreateDate);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietCreateByHealthVisitor);
            this.groupBoxVitaminsAndIron.Controls.Add(this.LabelDietCeateBy);
            this.groupBoxVitaminsAndIron.Location = new System.Drawing.Point(0, 294);
            this.groupBoxVitaminsAndIron.Name = "groupBoxVitaminsAndIron";
            this.groupBoxVitaminsAndIron.Size = new System.Drawing.Size(440, 236);
            this.groupBoxVitaminsAndIron.TabIndex = 1;
            this.groupBoxVitaminsAndIron.TabStop = false;
            this.groupBoxVitaminsAndIron.Text = "Vitaminer";
            // 
            // CheckBoxYesNoDietVitaminAccording
            // 
            this.CheckBoxYesNoDietVitaminAccording.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietVitaminAccording.Location = new System.Drawing.Point(344, 24);
            this.CheckBoxYesNoDietVitaminAccording.Name = "CheckBoxYesNoDietVitaminAccording";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietVitaminAccording, true);
            this.CheckBoxYesNoDietVitaminAccording.NullableBoolean = null;
            this.CheckBoxYesNoDietVitaminAccording.NullableValue = null;
            this.CheckBoxYesNoDietVitaminAccording.Size = new System.Drawing.Size(88, 19);
            this.CheckBoxYesNoDietVitaminAccording.TabIndex = 1;
            this.CheckBoxYesNoDietVitaminAccording.UseMorFarLabels = false;
            this.CheckBoxYesNoDietVitaminAccording.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietVitaminAccording.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietVitaminAccording_ValueChanged);
            // 
            // LabelDietVitaminAccording
            // 
            this.LabelDietVitaminAccording.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietVitaminAccording.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietVitaminAccording.ForeColor = System.Drawing.Color.Black;
            this.LabelDietVitaminAccording.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietVitaminAccording.Location = new System.Drawing.Point(8, 32);
            this.LabelDietVitaminAccording.Name = "LabelDietVitaminAccording";
            this.LabelDietVitaminAccording.Size = new System.Drawing.Size(272, 16);
            this.LabelDietVitaminAccording.TabIndex = 30;
            this.LabelDietVitaminAccording.Text = "Vitaminer ifølge Sundhedsstyrelsen";
            // 
            // TextBoxDietVitaminsAccordingsIfNo
            // 
            this.TextBoxDietVitaminsAccordingsIfNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietVitaminsAccordingsIfNo.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietVitaminsAccordingsIfNo.Location = new System.Drawing.Point(128, 48);
            this.TextBoxDietVitaminsAccordingsIfNo.MaxLength = 255;
            this.TextBoxDietVitaminsAccordingsIfNo.Name = "TextBoxDietVitaminsAccordingsIfNo";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietVitaminsAccordingsIfNo, true);
            this.TextBoxDietVitaminsAccordingsIfNo.Size = new System.Drawing.Size(304, 19);
            this.TextBoxDietVitaminsAccordingsIfNo.TabIndex = 2;
            // 
            // LabelDietVitaminsAccordingsIfNo
            // 
            this.LabelDietVitaminsAccordingsIfNo.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietVitaminsAccordingsIfNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietVitaminsAccordingsIfNo.ForeColor = System.Drawing.Color.Black;
            this.LabelDietVitaminsAccordingsIfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietVitaminsAccordingsIfNo.Location = new System.Drawing.Point(8, 48);
            this.LabelDietVitaminsAccordingsIfNo.Name = "LabelDietVitaminsAccordingsIfNo";
            this.LabelDietVitaminsAccordingsIfNo.Size = new System.Drawing.Size(120, 16);
            this.LabelDietVitaminsAccordingsIfNo.TabIndex = 18;
            this.LabelDietVitaminsAccordingsIfNo.Text = "Hvis nej, beskriv";
            // 
            // LabelDietChangeByHealthVisitor
            // 
            this.LabelDietChangeByHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietChangeByHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietChangeByHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.LabelDietChangeByHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietChangeByHealthVisitor.Location = new System.Drawing.Point(96, 208);
            this.LabelDietChangeByHealthVisitor.Name = "LabelDietChangeByHealthVisitor";
            this.LabelDietChangeByHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.LabelDietChangeByHealthVisitor.TabIndex = 25;
            // 
            // LabelDietChangeBy
            // 
            this.LabelDietChangeBy.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietChangeBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietChangeBy.ForeColor = System.Drawing.Color.Black;
            this.LabelDietChangeBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietChangeBy.Location = new System.Drawing.Point(16, 208);
            this.LabelDietChangeBy.Name = "LabelDietChangeBy";
            this.LabelDietChangeBy.Size = new System.Drawing.Size(72, 16);
            this.LabelDietChangeBy.TabIndex = 24;
            this.LabelDietChangeBy.Text = "Ændret af";
            // 
            // LabelDietChangDateToDay
            // 
            this.LabelDietChangDateToDay.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietChangDateToDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietChangDateToDay.ForeColor = System.Drawing.Color.Black;
            this.LabelDietChangDateToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietChangDateToDay.Location = new System.Drawing.Point(352, 208);
            this.LabelDietChangDateToDay.Name = "LabelDietChangDateToDay";
            this.LabelDietChangDateToDay.Size = new System.Drawing.Size(80, 16);
            this.LabelDietChangDateToDay.TabIndex = 23;
            // 
            // LabelDietChangeDate
            // 
            this.LabelDietChangeDate.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietChangeDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietChangeDate.ForeColor = System.Drawing.Color.Black;
            this.LabelDietChangeDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietChangeDate.Location = new System.Drawing.Point(224, 208);
            this.LabelDietChangeDate.Name = "LabelDietChangeDate";
            this.LabelDietChangeDate.Size = new System.Drawing.Size(112, 16);
            this.LabelDietChangeDate.TabIndex = 22;
            this.LabelDietChangeDate.Text = "Seneste ændringsdato";
            // 
            // LabelDietCreateDateToDay
            // 
            this.LabelDietCreateDateToDay.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietCreateDateToDay.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietCreateDateToDay.ForeColor = System.Drawing.Color.Black;
            this.LabelDietCreateDateToDay.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietCreateDateToDay.Location = new System.Drawing.Point(352, 184);
            this.LabelDietCreateDateToDay.Name = "LabelDietCreateDateToDay";
            this.LabelDietCreateDateToDay.Size = new System.Drawing.Size(80, 16);
            this.LabelDietCreateDateToDay.TabIndex = 21;
            // 
            // LabelDietCreateDate
            // 
            this.LabelDietCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietCreateDate.ForeColor = System.Drawing.Color.Black;
            this.LabelDietCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietCreateDate.Location = new System.Drawing.Point(280, 184);
            this.LabelDietCreateDate.Name = "LabelDietCreateDate";
            this.LabelDietCreateDate.Size = new System.Drawing.Size(64, 16);
            this.LabelDietCreateDate.TabIndex = 20;
            this.LabelDietCreateDate.Text = "Opret dato";
            // 
            // LabelDietCreateByHealthVisitor
            // 
            this.LabelDietCreateByHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietCreateByHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietCreateByHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.LabelDietCreateByHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietCreateByHealthVisitor.Location = new System.Drawing.Point(96, 184);
            this.LabelDietCreateByHealthVisitor.Name = "LabelDietCreateByHealthVisitor";
            this.LabelDietCreateByHealthVisitor.Size = new System.Drawing.Size(72, 16);
            this.LabelDietCreateByHealthVisitor.TabIndex = 19;
            // 
            // LabelDietCeateBy
            // 
            this.LabelDietCeateBy.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietCeateBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietCeateBy.ForeColor = System.Drawing.Color.Black;
            this.LabelDietCeateBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietCeateBy.Location = new System.Drawing.Point(16, 184);
            this.LabelDietCeateBy.Name = "LabelDietCeateBy";
            this.LabelDietCeateBy.Size = new System.Drawing.Size(72, 16);
            this.LabelDietCeateBy.TabIndex = 18;
            this.LabelDietCeateBy.Text = "Oprettet af";
            // 
            // groupBoxNutritionEating
            // 
            this.groupBoxNutritionEating.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutrionDifficulties);
            this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionLaidBreast);
            this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionExperience);
            this.groupBoxNutritionEating.Controls.Add(this.CheckBoxYesNoDietNutritionMotherIntend);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionDifficulties);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionLaidBreast);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionExperience);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionMotherIntend);
            this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionDifficultiesIfYes);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionDifficultiesIfYes);
            this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionLaidBreastIfNo);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionLaidBreastIfNo);
            this.groupBoxNutritionEating.Controls.Add(this.TextBoxDietNutritionExperienceIfYes);
            this.groupBoxNutritionEating.Controls.Add(this.LabelDietNutritionExperienceIfYes);
            this.groupBoxNutritionEating.Controls.Add(this.labelDietNutritionMotherIntendIfNoWhy);
            this.groupBoxNutritionEating.Controls.Add(this.textBoxDietNutritionMotherIntendIfNoWhy);
            this.groupBoxNutritionEating.Location = new System.Drawing.Point(0, 0);
            this.groupBoxNutritionEating.Name = "groupBoxNutritionEating";
            this.groupBoxNutritionEating.Size = new System.Drawing.Size(440, 312);
            this.groupBoxNutritionEating.TabIndex = 0;
            this.groupBoxNutritionEating.TabStop = false;
            this.groupBoxNutritionEating.Text = "Ernæring og spisning";
            // 
            // CheckBoxYesNoDietNutrionDifficulties
            // 
            this.CheckBoxYesNoDietNutrionDifficulties.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietNutrionDifficulties.Location = new System.Drawing.Point(344, 192);
            this.CheckBoxYesNoDietNutrionDifficulties.Name = "CheckBoxYesNoDietNutrionDifficulties";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietNutrionDifficulties, true);
            this.CheckBoxYesNoDietNutrionDifficulties.NullableBoolean = null;
            this.CheckBoxYesNoDietNutrionDifficulties.NullableValue = null;
            this.CheckBoxYesNoDietNutrionDifficulties.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoDietNutrionDifficulties.TabIndex = 9;
            this.CheckBoxYesNoDietNutrionDifficulties.UseMorFarLabels = false;
            this.CheckBoxYesNoDietNutrionDifficulties.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietNutrionDifficulties.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutrionDifficulties_ValueChanged);
            // 
            // CheckBoxYesNoDietNutritionLaidBreast
            // 
            this.CheckBoxYesNoDietNutritionLaidBreast.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietNutritionLaidBreast.Location = new System.Drawing.Point(344, 136);
            this.CheckBoxYesNoDietNutritionLaidBreast.Name = "CheckBoxYesNoDietNutritionLaidBreast";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietNutritionLaidBreast, true);
            this.CheckBoxYesNoDietNutritionLaidBreast.NullableBoolean = null;
            this.CheckBoxYesNoDietNutritionLaidBreast.NullableValue = null;
            this.CheckBoxYesNoDietNutritionLaidBreast.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoDietNutritionLaidBreast.TabIndex = 7;
            this.CheckBoxYesNoDietNutritionLaidBreast.UseMorFarLabels = false;
            this.CheckBoxYesNoDietNutritionLaidBreast.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietNutritionLaidBreast.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionLaidBreast_ValueChanged);
            // 
            // CheckBoxYesNoDietNutritionExperience
            // 
            this.CheckBoxYesNoDietNutritionExperience.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietNutritionExperience.Location = new System.Drawing.Point(344, 80);
            this.CheckBoxYesNoDietNutritionExperience.Name = "CheckBoxYesNoDietNutritionExperience";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietNutritionExperience, true);
            this.CheckBoxYesNoDietNutritionExperience.NullableBoolean = null;
            this.CheckBoxYesNoDietNutritionExperience.NullableValue = null;
            this.CheckBoxYesNoDietNutritionExperience.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoDietNutritionExperience.TabIndex = 5;
            this.CheckBoxYesNoDietNutritionExperience.UseMorFarLabels = false;
            this.CheckBoxYesNoDietNutritionExperience.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietNutritionExperience.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionExperience_ValueChanged);
            // 
            // CheckBoxYesNoDietNutritionMotherIntend
            // 
            this.CheckBoxYesNoDietNutritionMotherIntend.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
            this.CheckBoxYesNoDietNutritionMotherIntend.Location = new System.Drawing.Point(344, 24);
            this.CheckBoxYesNoDietNutritionMotherIntend.Name = "CheckBoxYesNoDietNutritionMotherIntend";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDietNutritionMotherIntend, true);
            this.CheckBoxYesNoDietNutritionMotherIntend.NullableBoolean = null;
            this.CheckBoxYesNoDietNutritionMotherIntend.NullableValue = null;
            this.CheckBoxYesNoDietNutritionMotherIntend.Size = new System.Drawing.Size(88, 17);
            this.CheckBoxYesNoDietNutritionMotherIntend.TabIndex = 1;
            this.CheckBoxYesNoDietNutritionMotherIntend.UseMorFarLabels = false;
            this.CheckBoxYesNoDietNutritionMotherIntend.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoDietNutritionMotherIntend.ValueChanged += new System.EventHandler(this.ctrlCheckBoxYesNoDietNutritionMotherIntend_ValueChanged);
            // 
            // LabelDietNutritionDifficulties
            // 
            this.LabelDietNutritionDifficulties.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionDifficulties.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionDifficulties.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionDifficulties.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionDifficulties.Location = new System.Drawing.Point(8, 200);
            this.LabelDietNutritionDifficulties.Name = "LabelDietNutritionDifficulties";
            this.LabelDietNutritionDifficulties.Size = new System.Drawing.Size(272, 16);
            this.LabelDietNutritionDifficulties.TabIndex = 33;
            this.LabelDietNutritionDifficulties.Text = "Vanskeligheder med etablering af amningen";
            // 
            // LabelDietNutritionLaidBreast
            // 
            this.LabelDietNutritionLaidBreast.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionLaidBreast.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionLaidBreast.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionLaidBreast.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionLaidBreast.Location = new System.Drawing.Point(8, 144);
            this.LabelDietNutritionLaidBreast.Name = "LabelDietNutritionLaidBreast";
            this.LabelDietNutritionLaidBreast.Size = new System.Drawing.Size(272, 16);
            this.LabelDietNutritionLaidBreast.TabIndex = 31;
            this.LabelDietNutritionLaidBreast.Text = "Lagt til brystet indenfor de første 2 timer efter fødslen";
            // 
            // LabelDietNutritionExperience
            // 
            this.LabelDietNutritionExperience.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionExperience.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionExperience.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionExperience.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionExperience.Location = new System.Drawing.Point(8, 88);
            this.LabelDietNutritionExperience.Name = "LabelDietNutritionExperience";
            this.LabelDietNutritionExperience.Size = new System.Drawing.Size(272, 16);
            this.LabelDietNutritionExperience.TabIndex = 29;
            this.LabelDietNutritionExperience.Text = "Erfaring og viden om amning";
            // 
            // LabelDietNutritionMotherIntend
            // 
            this.LabelDietNutritionMotherIntend.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionMotherIntend.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionMotherIntend.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionMotherIntend.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionMotherIntend.Location = new System.Drawing.Point(8, 32);
            this.LabelDietNutritionMotherIntend.Name = "LabelDietNutritionMotherIntend";
            this.LabelDietNutritionMotherIntend.Size = new System.Drawing.Size(272, 16);
            this.LabelDietNutritionMotherIntend.TabIndex = 27;
            this.LabelDietNutritionMotherIntend.Text = "Ønsker mor at amme";
            // 
            // TextBoxDietNutritionDifficultiesIfYes
            // 
            this.TextBoxDietNutritionDifficultiesIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietNutritionDifficultiesIfYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietNutritionDifficultiesIfYes.Location = new System.Drawing.Point(128, 216);
            this.TextBoxDietNutritionDifficultiesIfYes.MaxLength = 255;
            this.TextBoxDietNutritionDifficultiesIfYes.Name = "TextBoxDietNutritionDifficultiesIfYes";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietNutritionDifficultiesIfYes, true);
            this.TextBoxDietNutritionDifficultiesIfYes.Size = new System.Drawing.Size(304, 19);
            this.TextBoxDietNutritionDifficultiesIfYes.TabIndex = 10;
            // 
            // LabelDietNutritionDifficultiesIfYes
            // 
            this.LabelDietNutritionDifficultiesIfYes.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionDifficultiesIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionDifficultiesIfYes.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionDifficultiesIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionDifficultiesIfYes.Location = new System.Drawing.Point(8, 216);
            this.LabelDietNutritionDifficultiesIfYes.Name = "LabelDietNutritionDifficultiesIfYes";
            this.LabelDietNutritionDifficultiesIfYes.Size = new System.Drawing.Size(99, 16);
            this.LabelDietNutritionDifficultiesIfYes.TabIndex = 17;
            this.LabelDietNutritionDifficultiesIfYes.Text = "Hvis ja, beskriv";
            // 
            // TextBoxDietNutritionLaidBreastIfNo
            // 
            this.TextBoxDietNutritionLaidBreastIfNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietNutritionLaidBreastIfNo.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietNutritionLaidBreastIfNo.Location = new System.Drawing.Point(128, 160);
            this.TextBoxDietNutritionLaidBreastIfNo.MaxLength = 255;
            this.TextBoxDietNutritionLaidBreastIfNo.Name = "TextBoxDietNutritionLaidBreastIfNo";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietNutritionLaidBreastIfNo, true);
            this.TextBoxDietNutritionLaidBreastIfNo.Size = new System.Drawing.Size(304, 19);
            this.TextBoxDietNutritionLaidBreastIfNo.TabIndex = 8;
            // 
            // LabelDietNutritionLaidBreastIfNo
            // 
            this.LabelDietNutritionLaidBreastIfNo.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionLaidBreastIfNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionLaidBreastIfNo.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionLaidBreastIfNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionLaidBreastIfNo.Location = new System.Drawing.Point(8, 160);
            this.LabelDietNutritionLaidBreastIfNo.Name = "LabelDietNutritionLaidBreastIfNo";
            this.LabelDietNutritionLaidBreastIfNo.Size = new System.Drawing.Size(120, 16);
            this.LabelDietNutritionLaidBreastIfNo.TabIndex = 12;
            this.LabelDietNutritionLaidBreastIfNo.Text = "Hvis nej, beskriv";
            // 
            // TextBoxDietNutritionExperienceIfYes
            // 
            this.TextBoxDietNutritionExperienceIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxDietNutritionExperienceIfYes.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxDietNutritionExperienceIfYes.Location = new System.Drawing.Point(128, 104);
            this.TextBoxDietNutritionExperienceIfYes.MaxLength = 255;
            this.TextBoxDietNutritionExperienceIfYes.Name = "TextBoxDietNutritionExperienceIfYes";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxDietNutritionExperienceIfYes, true);
            this.TextBoxDietNutritionExperienceIfYes.Size = new System.Drawing.Size(304, 19);
            this.TextBoxDietNutritionExperienceIfYes.TabIndex = 6;
            // 
            // LabelDietNutritionExperienceIfYes
            // 
            this.LabelDietNutritionExperienceIfYes.BackColor = System.Drawing.Color.Transparent;
            this.LabelDietNutritionExperienceIfYes.Font = new System.Drawing.Font("Verdana", 7F);
            this.LabelDietNutritionExperienceIfYes.ForeColor = System.Drawing.Color.Black;
            this.LabelDietNutritionExperienceIfYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelDietNutritionExperienceIfYes.Location = new System.Drawing.Point(8, 104);
            this.LabelDietNutritionExperienceIfYes.Name = "LabelDietNutritionExperienceIfYes";
            this.LabelDietNutritionExperienceIfYes.Size = new System.Drawing.Size(94, 16);
            this.LabelDietNutritionExperienceIfYes.TabIndex = 7;
            this.LabelDietNutritionExperienceIfYes.Text = "Hvis ja, beskriv";
            // 
            // labelDietNutritionMotherIntendIfNoWhy
            // 
            this.labelDietNutritionMotherIntendIfNoWhy.BackColor = System.Drawing.Color.Transparent;
            this.labelDietNutritionMotherIntendIfNoWhy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDietNutritionMotherIntendIfNoWhy.ForeColor = System.Drawing.Color.Black;
            this.labelDietNutritionMotherIntendIfNoWhy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelDietNutritionMotherIntendIfNoWhy.Location = new System.Drawing.Point(8, 48);
            this.labelDietNutritionMotherIntendIfNoWhy.Name = "labelDietNutritionMotherIntendIfNoWhy";
            this.labelDietNutritionMotherIntendIfNoWhy.Size = new System.Drawing.Size(98, 16);
            this.labelDietNutritionMotherIntendIfNoWhy.TabIndex = 2;
            this.labelDietNutritionMotherIntendIfNoWhy.Text = "Hvis nej, beskriv";
            // 
            // textBoxDietNutritionMotherIntendIfNoWhy
            // 
            this.textBoxDietNutritionMotherIntendIfNoWhy.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxDietNutritionMotherIntendIfNoWhy.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxDietNutritionMotherIntendIfNoWhy.Location = new System.Drawing.Point(128, 48);
            this.textBoxDietNutritionMotherIntendIfNoWhy.MaxLength = 255;
            this.textBoxDietNutritionMotherIntendIfNoWhy.Name = "textBoxDietNutritionMotherIntendIfNoWhy";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxDietNutritionMotherIntendIfNoWhy, true);
            this.textBoxDietNutritionMotherIntendIfNoWhy.Size = new System.Drawing.Size(304, 19);
            this.textBoxDietNutritionMotherIntendIfNoWhy.TabIndex = 3;
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlDiet
            // 
            this.Controls.Add(this.panelMain);
            this.Name = "ctrlDiet";
            this.Size = new System.Drawing.Size(880, 530);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelMain.ResumeLayout(false);
            this.groupBoxPanelRight.ResumeLayout(false);
            this.groupBoxDietInstruction.ResumeLayout(false);
            this.groupBoxDietInstruction.PerformLayout();
            this.groupBoxDietBreastfeedingStatus.ResumeLayout(false);
            this.groupBoxDietBreastfeedingStatus.PerformLayout();
            this.groupBoxPanelLeft.ResumeLayout(false);
            this.groupBoxVitaminsAndIron.ResumeLayout(false);
            this.groupBoxVitaminsAndIron.PerformLayout();
            this.groupBoxNutritionEating.ResumeLayout(false);
            this.groupBoxNutritionEating.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion Component Designer generated code

        #region EventsHandlers
        /// <summary>
        /// The text box is enabled only for a "no" answer; yes and undetermined both disable it and
        /// clear its text.
        /// </summary>
        private void ctrlCheckBoxYesNoDietNutritionMotherIntend_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietNutritionMotherIntend.Value == choices.no)
            {
                textBoxDietNutritionMotherIntendIfNoWhy.Enabled = true;
            }
            else
            {
                // Disabling comes before clearing, so an emptied box can't be typed into again
                // until the answer is switched back to no.
                textBoxDietNutritionMotherIntendIfNoWhy.Enabled = false;
                textBoxDietNutritionMotherIntendIfNoWhy.Text = "";
            }
        }

        /// <summary>
        /// Mirrors the handler above but opens its text box on a "yes" answer; no and undetermined
        /// disable and clear it.
        /// </summary>
        private void ctrlCheckBoxYesNoDietNutritionExperience_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietNutritionExperience.Value == choices.yes)
            {
                TextBoxDietNutritionExperienceIfYes.Enabled = true;
            }
            else
            {
                TextBoxDietNutritionExperienceIfYes.Enabled = false;
                TextBoxDietNutritionExperienceIfYes.Text = "";
            }
        }

        /// <summary>
        /// Opens its text box on "no"; for example, switching from no to yes disables
        /// TextBoxDietNutritionLaidBreastIfNo and drops any text typed there.
        /// </summary>
        private void ctrlCheckBoxYesNoDietNutritionLaidBreast_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietNutritionLaidBreast.Value == choices.no)
            {
                TextBoxDietNutritionLaidBreastIfNo.Enabled = true;
            }
            else
            {
                TextBoxDietNutritionLaidBreastIfNo.Enabled = false;
                TextBoxDietNutritionLaidBreastIfNo.Text = "";
            }
        }

        /// <summary>
        /// Opens its text box on "yes"; any other value empties and disables it.
        /// </summary>
        private void ctrlCheckBoxYesNoDietNutrionDifficulties_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietNutrionDifficulties.Value == choices.yes)
            {
                TextBoxDietNutritionDifficultiesIfYes.Enabled = true;
            }
            else
            {
                TextBoxDietNutritionDifficultiesIfYes.Enabled = false;
                TextBoxDietNutritionDifficultiesIfYes.Text = "";
            }
        }

        /// <summary>
        /// Opens its text box on "no"; yes or undetermined disables and empties it.
        /// </summary>
        private void ctrlCheckBoxYesNoDietVitaminAccording_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietVitaminAccording.Value == choices.no)
            {
                TextBoxDietVitaminsAccordingsIfNo.Enabled = true;
            }
            else
            {
                TextBoxDietVitaminsAccordingsIfNo.Enabled = false;
                TextBoxDietVitaminsAccordingsIfNo.Text = "";
            }
        }

        /// <summary>
        /// Opens its text box on "yes"; any other value disables and empties it.
        /// </summary>
        private void ctrlCheckBoxYesNoDietBrastStatusInfantFormula_ValueChanged(object sender, EventArgs e)
        {
            if (CheckBoxYesNoDietBrastStatusInfantFormula.Value == choices.yes)
            {
                TextBoxDietBreastInformulaIfYes.Enabled = true;
            }
            else
            {
                TextBoxDietBreastInformulaIfYes.Enabled = false;
                TextBoxDietBreastInformulaIfYes.Text = "";
            }
        }

        #endregion


        #region ValueValidation
        private void TextBoxDietBreastStatusBreastWithoutMonth_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
          
        }

        private void TextBoxDietBreastStatusBreastWithoutWeek_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
        
            
        }
        #endregion
    }
}
