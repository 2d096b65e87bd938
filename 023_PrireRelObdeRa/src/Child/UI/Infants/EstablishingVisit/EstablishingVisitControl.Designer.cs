namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
    public partial class EstablishingVisitControl : System.Windows.Forms.UserControl
    {
        #region Windows Form Designer generated code
        /// <summary>
        /// Designer-built layout; handlers and watcher hooks live in the other partial file.
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.panelExaminationsLeft = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingExaminationsIALabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxExaminationsIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelExaminationsIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxSignalReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxParentChildOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildActivities = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildSignals = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelParentChildComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxParentChildComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPregnancyOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPregnancyParents = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxPregnancyComplications = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPregnancyComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPregnancyComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelExaminationsMiddle = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxExaminationComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxNutritionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxExaminationReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSignalsIALabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxSignalsIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelBoxSignalsIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxLaborOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignOutOver6days = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignOut4_6days = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignOut2_3days = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignOut24hr = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignOut6hr = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxLaborAtHome = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxLaborClinic = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxHospitals = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelHospitals = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxParentChildReferred = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panelBirthPlaceLeft = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingBirthplaceLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelBirthPlace = new PrireRel.ObdeRa.Controls.Label();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingNutritionIALabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxNutritionIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelBoxNutritionIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxNutritionOnlyMME = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxNutritionComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.label19 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxNutritionOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNutritionEatingDisorder = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNutritionSupplementMME = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingChildIALabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxParentChildIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelParentChildIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSignalComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxSignalOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignalIrritable = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignalCrying = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignalSleep = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSignalDayRythm = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingBirthLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxBirthIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelBoxBirthIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxBirthComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelBirthComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxBirthOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBirthComplications = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBirthParents = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPregnancytLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPregnancyIA = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.establishingVisSchemaErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.label25 = new PrireRel.ObdeRa.Controls.Label();
            this.label24 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerVisitationDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelEstablishingVisitationDocumentedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEstablishingVisitationCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.labelA1 = new PrireRel.ObdeRa.Controls.Label();
            this.labelctrlEstablishingVisitationCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelEstablishingVisitationDocumentedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelDetail.SuspendLayout();
            this.panelExaminationsLeft.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panelExaminationsMiddle.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panelBirthPlaceLeft.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.establishingVisSchemaErrorProvider)).BeginInit();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelMid.Controls.Add(this.panelDetail);
            this.panelMid.Location = new System.Drawing.Point(0, 53);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 390);
            this.panelMid.TabIndex = 1;
            // 
            // panelDetail
            // 
            this.panelDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelDetail.AutoScroll = true;
            this.panelDetail.AutoScrollMinSize = new System.Drawing.Size(675, 390);
            this.panelDetail.Controls.Add(this.panelExaminationsLeft);
            this.panelDetail.Controls.Add(this.panel28);
            this.panelDetail.Controls.Add(this.panel23);
            this.panelDetail.Controls.Add(this.panel7);
            this.panelDetail.Controls.Add(this.panelExaminationsMiddle);
            this.panelDetail.Controls.Add(this.panel18);
            this.panelDetail.Controls.Add(this.panel13);
            this.panelDetail.Controls.Add(this.panel25);
            this.panelDetail.Controls.Add(this.panel4);
            this.panelDetail.Controls.Add(this.panel27);
            this.panelDetail.Controls.Add(this.panelBirthPlaceLeft);
            this.panelDetail.Controls.Add(this.panel15);
            this.panelDetail.Controls.Add(this.panel14);
            this.panelDetail.Controls.Add(this.panel21);
            this.panelDetail.Controls.Add(this.panel24);
            this.panelDetail.Controls.Add(this.panel3);
            this.panelDetail.Controls.Add(this.panel6);
            this.panelDetail.Controls.Add(this.panel5);
            this.panelDetail.Location = new System.Drawing.Point(0, 0);
            this.panelDetail.Name = "panelDetail";
            this.panelDetail.Size = new System.Drawing.Size(680, 390);
            this.panelDetail.TabIndex = 0;
            // 
            // panelExaminationsLeft
            // 
            this.panelExaminationsLeft.BackColor = System.Drawing.Color.White;
            this.panelExaminationsLeft.BackColor2 = System.Drawing.Color.White;
            this.panelExaminationsLeft.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelExaminationsLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelExaminationsLeft.Controls.Add(this.validatingExaminationsIALabel);
            this.panelExaminationsLeft.Controls.Add(this.checkBoxExaminationsIA);
            this.panelExaminationsLeft.Controls.Add(this.labelExaminationsIA);
            this.panelExaminationsLeft.Location = new System.Drawing.Point(0, 146);
            this.panelExaminationsLeft.Name = "panelExaminationsLeft";
            this.panelExaminationsLeft.Size = new System.Drawing.Size(144, 50);
            this.panelExaminationsLeft.TabIndex = 6;
            // 
            // validatingExaminationsIALabel
            // 
            this.validatingExaminationsIALabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingExaminationsIALabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingExaminationsIALabel.ForeColor = System.Drawing.Color.Black;
            this.validatingExaminationsIALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingExaminationsIALabel.Location = new System.Drawing.Point(113, 8);
            this.validatingExaminationsIALabel.Name = "validatingExaminationsIALabel";
            this.validatingExaminationsIALabel.Size = new System.Drawing.Size(10, 16);
            this.validatingExaminationsIALabel.TabIndex = 15;
            this.validatingExaminationsIALabel.Text = "A";
            this.validatingExaminationsIALabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxExaminationsIA
            // 
            this.checkBoxExaminationsIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxExaminationsIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxExaminationsIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxExaminationsIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxExaminationsIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxExaminationsIA.Location = new System.Drawing.Point(8, 32);
            this.checkBoxExaminationsIA.Name = "checkBoxExaminationsIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxExaminationsIA, true);
            this.checkBoxExaminationsIA.Size = new System.Drawing.Size(136, 16);
            this.checkBoxExaminationsIA.TabIndex = 1;
            this.checkBoxExaminationsIA.Text = "Ingen bemærkninger";
            this.checkBoxExaminationsIA.UseVisualStyleBackColor = false;
            this.checkBoxExaminationsIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxExaminationsIA.CheckedChanged += new System.EventHandler(this.checkBoxExaminationsIA_CheckedChanged);
            // 
            // labelExaminationsIA
            // 
            this.labelExaminationsIA.BackColor = System.Drawing.Color.Transparent;
            this.labelExaminationsIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelExaminationsIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelExaminationsIA.Location = new System.Drawing.Point(8, 8);
            this.labelExaminationsIA.Name = "labelExaminationsIA";
            this.labelExaminationsIA.Size = new System.Drawing.Size(96, 24);
            this.labelExaminationsIA.TabIndex = 0;
            this.labelExaminationsIA.Text = "Undersøgelser og observationer";
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxSignalReferred);
            this.panel28.Location = new System.Drawing.Point(608, 332);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(72, 58);
            this.panel28.TabIndex = 261;
            // 
            // checkBoxSignalReferred
            // 
            this.checkBoxSignalReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalReferred.Enabled = false;
            this.checkBoxSignalReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxSignalReferred.Name = "checkBoxSignalReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalReferred, true);
            this.checkBoxSignalReferred.Size = new System.Drawing.Size(80, 16);
            this.checkBoxSignalReferred.TabIndex = 0;
            this.checkBoxSignalReferred.Text = "Henvist";
            this.checkBoxSignalReferred.UseVisualStyleBackColor = false;
            this.checkBoxSignalReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.White;
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.checkBoxParentChildOther);
            this.panel23.Controls.Add(this.checkBoxParentChildActivities);
            this.panel23.Controls.Add(this.checkBoxParentChildCare);
            this.panel23.Controls.Add(this.checkBoxParentChildSignals);
            this.panel23.Controls.Add(this.labelParentChildComments);
            this.panel23.Controls.Add(this.textBoxParentChildComments);
            this.panel23.Location = new System.Drawing.Point(144, 252);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(464, 80);
            this.panel23.TabIndex = 201;
            // 
            // checkBoxParentChildOther
            // 
            this.checkBoxParentChildOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildOther.Location = new System.Drawing.Point(408, 40);
            this.checkBoxParentChildOther.Name = "checkBoxParentChildOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildOther, true);
            this.checkBoxParentChildOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxParentChildOther.TabIndex = 4;
            this.checkBoxParentChildOther.Text = "Andet";
            this.checkBoxParentChildOther.UseVisualStyleBackColor = false;
            this.checkBoxParentChildOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildOther.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxParentChildActivities
            // 
            this.checkBoxParentChildActivities.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildActivities.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildActivities.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildActivities.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildActivities.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildActivities.Location = new System.Drawing.Point(184, 8);
            this.checkBoxParentChildActivities.Name = "checkBoxParentChildActivities";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildActivities, true);
            this.checkBoxParentChildActivities.Size = new System.Drawing.Size(248, 16);
            this.checkBoxParentChildActivities.TabIndex = 1;
            this.checkBoxParentChildActivities.Text = "Forældre handler på barnets signaler og behov";
            this.checkBoxParentChildActivities.UseVisualStyleBackColor = false;
            this.checkBoxParentChildActivities.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildActivities.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxParentChildCare
            // 
            this.checkBoxParentChildCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildCare.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildCare.Location = new System.Drawing.Point(8, 8);
            this.checkBoxParentChildCare.Name = "checkBoxParentChildCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildCare, true);
            this.checkBoxParentChildCare.Size = new System.Drawing.Size(164, 16);
            this.checkBoxParentChildCare.TabIndex = 0;
            this.checkBoxParentChildCare.Text = "Barn signalerer basale behov";
            this.checkBoxParentChildCare.UseVisualStyleBackColor = false;
            this.checkBoxParentChildCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildCare.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // checkBoxParentChildSignals
            // 
            this.checkBoxParentChildSignals.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildSignals.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildSignals.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildSignals.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildSignals.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildSignals.Location = new System.Drawing.Point(8, 24);
            this.checkBoxParentChildSignals.Name = "checkBoxParentChildSignals";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildSignals, true);
            this.checkBoxParentChildSignals.Size = new System.Drawing.Size(440, 16);
            this.checkBoxParentChildSignals.TabIndex = 2;
            this.checkBoxParentChildSignals.Text = "Barn og forældre i begyndende samspil";
            this.checkBoxParentChildSignals.UseVisualStyleBackColor = false;
            this.checkBoxParentChildSignals.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildSignals.CheckedChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // labelParentChildComments
            // 
            this.labelParentChildComments.BackColor = System.Drawing.Color.Transparent;
            this.labelParentChildComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentChildComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentChildComments.Location = new System.Drawing.Point(8, 56);
            this.labelParentChildComments.Name = "labelParentChildComments";
            this.labelParentChildComments.Size = new System.Drawing.Size(80, 16);
            this.labelParentChildComments.TabIndex = 5;
            this.labelParentChildComments.Text = "Bemærkninger";
            // 
            // textBoxParentChildComments
            // 
            this.textBoxParentChildComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxParentChildComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxParentChildComments.Location = new System.Drawing.Point(104, 56);
            this.textBoxParentChildComments.MaxLength = 255;
            this.textBoxParentChildComments.Name = "textBoxParentChildComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxParentChildComments, true);
            this.textBoxParentChildComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxParentChildComments.TabIndex = 6;
            this.textBoxParentChildComments.TextChanged += new System.EventHandler(this.ParentChild_Changed);
            // 
            // panel7
            // 
            this.panel7.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel7.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.checkBoxPregnancyOther);
            this.panel7.Controls.Add(this.checkBoxPregnancyParents);
            this.panel7.Controls.Add(this.checkBoxPregnancyComplications);
            this.panel7.Controls.Add(this.labelPregnancyComments);
            this.panel7.Controls.Add(this.textBoxPregnancyComments);
            this.panel7.Location = new System.Drawing.Point(144, 0);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(536, 48);
            this.panel7.TabIndex = 1;
            // 
            // checkBoxPregnancyOther
            // 
            this.checkBoxPregnancyOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPregnancyOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPregnancyOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPregnancyOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPregnancyOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPregnancyOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxPregnancyOther.Name = "checkBoxPregnancyOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPregnancyOther, true);
            this.checkBoxPregnancyOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxPregnancyOther.TabIndex = 2;
            this.checkBoxPregnancyOther.Text = "Andet";
            this.checkBoxPregnancyOther.UseVisualStyleBackColor = false;
            this.checkBoxPregnancyOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPregnancyParents
            // 
            this.checkBoxPregnancyParents.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPregnancyParents.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPregnancyParents.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPregnancyParents.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPregnancyParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPregnancyParents.Location = new System.Drawing.Point(144, 8);
            this.checkBoxPregnancyParents.Name = "checkBoxPregnancyParents";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPregnancyParents, true);
            this.checkBoxPregnancyParents.Size = new System.Drawing.Size(224, 16);
            this.checkBoxPregnancyParents.TabIndex = 1;
            this.checkBoxPregnancyParents.Text = "Forældrenes oplevelse af graviditeten";
            this.checkBoxPregnancyParents.UseVisualStyleBackColor = false;
            this.checkBoxPregnancyParents.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxPregnancyComplications
            // 
            this.checkBoxPregnancyComplications.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPregnancyComplications.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPregnancyComplications.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPregnancyComplications.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPregnancyComplications.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPregnancyComplications.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPregnancyComplications.Name = "checkBoxPregnancyComplications";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPregnancyComplications, true);
            this.checkBoxPregnancyComplications.Size = new System.Drawing.Size(97, 16);
            this.checkBoxPregnancyComplications.TabIndex = 0;
            this.checkBoxPregnancyComplications.Text = "Komplikationer";
            this.checkBoxPregnancyComplications.UseVisualStyleBackColor = false;
            this.checkBoxPregnancyComplications.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelPregnancyComments
            // 
            this.labelPregnancyComments.BackColor = System.Drawing.Color.Transparent;
            this.labelPregnancyComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPregnancyComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPregnancyComments.Location = new System.Drawing.Point(8, 24);
            this.labelPregnancyComments.Name = "labelPregnancyComments";
            this.labelPregnancyComments.Size = new System.Drawing.Size(80, 16);
            this.labelPregnancyComments.TabIndex = 3;
            this.labelPregnancyComments.Text = "Bemærkninger";
            // 
            // textBoxPregnancyComments
            // 
            this.textBoxPregnancyComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPregnancyComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxPregnancyComments.Location = new System.Drawing.Point(104, 24);
            this.textBoxPregnancyComments.MaxLength = 255;
            this.textBoxPregnancyComments.Name = "textBoxPregnancyComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPregnancyComments, true);
            this.textBoxPregnancyComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxPregnancyComments.TabIndex = 4;
            // 
            // panelExaminationsMiddle
            // 
            this.panelExaminationsMiddle.BackColor = System.Drawing.Color.White;
            this.panelExaminationsMiddle.BackColor2 = System.Drawing.Color.White;
            this.panelExaminationsMiddle.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelExaminationsMiddle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelExaminationsMiddle.Controls.Add(this.textBoxExaminationComments);
            this.panelExaminationsMiddle.Controls.Add(this.label13);
            this.panelExaminationsMiddle.Location = new System.Drawing.Point(144, 146);
            this.panelExaminationsMiddle.Name = "panelExaminationsMiddle";
            this.panelExaminationsMiddle.Size = new System.Drawing.Size(464, 50);
            this.panelExaminationsMiddle.TabIndex = 7;
            // 
            // textBoxExaminationComments
            // 
            this.textBoxExaminationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxExaminationComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxExaminationComments.Location = new System.Drawing.Point(104, 18);
            this.textBoxExaminationComments.MaxLength = 255;
            this.textBoxExaminationComments.Name = "textBoxExaminationComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxExaminationComments, true);
            this.textBoxExaminationComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxExaminationComments.TabIndex = 1;
            this.textBoxExaminationComments.TextChanged += new System.EventHandler(this.Examination_Changed);
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 7F);
            this.label13.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label13.Location = new System.Drawing.Point(8, 18);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(80, 16);
            this.label13.TabIndex = 0;
            this.label13.Text = "Bemærkninger";
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.checkBoxNutritionReferred);
            this.panel18.Location = new System.Drawing.Point(608, 196);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(72, 56);
            this.panel18.TabIndex = 11;
            // 
            // checkBoxNutritionReferred
            // 
            this.checkBoxNutritionReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionReferred.Enabled = false;
            this.checkBoxNutritionReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxNutritionReferred.Name = "checkBoxNutritionReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionReferred, true);
            this.checkBoxNutritionReferred.Size = new System.Drawing.Size(80, 16);
            this.checkBoxNutritionReferred.TabIndex = 0;
            this.checkBoxNutritionReferred.Text = "Henvist";
            this.checkBoxNutritionReferred.UseVisualStyleBackColor = false;
            this.checkBoxNutritionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel13
            // 
            this.panel13.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel13.BackColor = System.Drawing.Color.White;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.checkBoxExaminationReferred);
            this.panel13.Location = new System.Drawing.Point(608, 146);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(72, 50);
            this.panel13.TabIndex = 8;
            // 
            // checkBoxExaminationReferred
            // 
            this.checkBoxExaminationReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxExaminationReferred.Enabled = false;
            this.checkBoxExaminationReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxExaminationReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxExaminationReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxExaminationReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxExaminationReferred.Location = new System.Drawing.Point(8, 16);
            this.checkBoxExaminationReferred.Name = "checkBoxExaminationReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxExaminationReferred, true);
            this.checkBoxExaminationReferred.Size = new System.Drawing.Size(80, 16);
            this.checkBoxExaminationReferred.TabIndex = 0;
            this.checkBoxExaminationReferred.Text = "Henvist";
            this.checkBoxExaminationReferred.UseVisualStyleBackColor = false;
            this.checkBoxExaminationReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.validatingSignalsIALabel);
            this.panel25.Controls.Add(this.checkBoxSignalsIA);
            this.panel25.Controls.Add(this.labelBoxSignalsIA);
            this.panel25.Location = new System.Drawing.Point(0, 332);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(144, 58);
            this.panel25.TabIndex = 221;
            // 
            // validatingSignalsIALabel
            // 
            this.validatingSignalsIALabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSignalsIALabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSignalsIALabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSignalsIALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSignalsIALabel.Location = new System.Drawing.Point(113, 18);
            this.validatingSignalsIALabel.Name = "validatingSignalsIALabel";
            this.validatingSignalsIALabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSignalsIALabel.TabIndex = 19;
            this.validatingSignalsIALabel.Text = "A";
            this.validatingSignalsIALabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxSignalsIA
            // 
            this.checkBoxSignalsIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalsIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalsIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalsIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalsIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalsIA.Location = new System.Drawing.Point(8, 32);
            this.checkBoxSignalsIA.Name = "checkBoxSignalsIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalsIA, true);
            this.checkBoxSignalsIA.Size = new System.Drawing.Size(144, 16);
            this.checkBoxSignalsIA.TabIndex = 1;
            this.checkBoxSignalsIA.Text = "Ingen bemærkninger";
            this.checkBoxSignalsIA.UseVisualStyleBackColor = false;
            this.checkBoxSignalsIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalsIA.CheckedChanged += new System.EventHandler(this.checkBoxSignalIA_CheckedChanged);
            // 
            // labelBoxSignalsIA
            // 
            this.labelBoxSignalsIA.BackColor = System.Drawing.Color.Transparent;
            this.labelBoxSignalsIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBoxSignalsIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBoxSignalsIA.Location = new System.Drawing.Point(8, 8);
            this.labelBoxSignalsIA.Name = "labelBoxSignalsIA";
            this.labelBoxSignalsIA.Size = new System.Drawing.Size(128, 32);
            this.labelBoxSignalsIA.TabIndex = 0;
            this.labelBoxSignalsIA.Text = "Barnets signaler og reaktioner";
            // 
            // panel4
            // 
            this.panel4.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel4.BackColor2 = System.Drawing.Color.White;
            this.panel4.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel4.Controls.Add(this.checkBoxLaborOther);
            this.panel4.Controls.Add(this.checkBoxSignOutOver6days);
            this.panel4.Controls.Add(this.checkBoxSignOut4_6days);
            this.panel4.Controls.Add(this.checkBoxSignOut2_3days);
            this.panel4.Controls.Add(this.checkBoxSignOut24hr);
            this.panel4.Controls.Add(this.checkBoxSignOut6hr);
            this.panel4.Controls.Add(this.label10);
            this.panel4.Controls.Add(this.checkBoxLaborAtHome);
            this.panel4.Controls.Add(this.checkBoxLaborClinic);
            this.panel4.Controls.Add(this.comboBoxHospitals);
            this.panel4.Controls.Add(this.labelHospitals);
            this.panel4.Location = new System.Drawing.Point(144, 95);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(536, 51);
            this.panel4.TabIndex = 5;
            // 
            // checkBoxLaborOther
            // 
            this.checkBoxLaborOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLaborOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLaborOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLaborOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxLaborOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLaborOther.Location = new System.Drawing.Point(408, 16);
            this.checkBoxLaborOther.Name = "checkBoxLaborOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLaborOther, true);
            this.checkBoxLaborOther.Size = new System.Drawing.Size(96, 16);
            this.checkBoxLaborOther.TabIndex = 4;
            this.checkBoxLaborOther.Text = "Andet";
            this.checkBoxLaborOther.UseVisualStyleBackColor = false;
            this.checkBoxLaborOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLaborOther.CheckedChanged += new System.EventHandler(this.checkBoxLaborOther_CheckedChanged);
            // 
            // checkBoxSignOutOver6days
            // 
            this.checkBoxSignOutOver6days.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignOutOver6days.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignOutOver6days.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignOutOver6days.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignOutOver6days.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignOutOver6days.Location = new System.Drawing.Point(408, 32);
            this.checkBoxSignOutOver6days.Name = "checkBoxSignOutOver6days";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignOutOver6days, true);
            this.checkBoxSignOutOver6days.Size = new System.Drawing.Size(104, 16);
            this.checkBoxSignOutOver6days.TabIndex = 10;
            this.checkBoxSignOutOver6days.Text = "mere end 6 døgn";
            this.checkBoxSignOutOver6days.UseVisualStyleBackColor = false;
            this.checkBoxSignOutOver6days.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignOutOver6days.CheckedChanged += new System.EventHandler(this.checkBoxSignOutOver6days_CheckedChanged);
            // 
            // checkBoxSignOut4_6days
            // 
            this.checkBoxSignOut4_6days.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignOut4_6days.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignOut4_6days.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignOut4_6days.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignOut4_6days.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignOut4_6days.Location = new System.Drawing.Point(301, 32);
            this.checkBoxSignOut4_6days.Name = "checkBoxSignOut4_6days";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignOut4_6days, true);
            this.checkBoxSignOut4_6days.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSignOut4_6days.TabIndex = 9;
            this.checkBoxSignOut4_6days.Text = "4-6 døgn";
            this.checkBoxSignOut4_6days.UseVisualStyleBackColor = false;
            this.checkBoxSignOut4_6days.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignOut4_6days.CheckedChanged += new System.EventHandler(this.checkBoxSignOut4_6days_CheckedChanged);
            // 
            // checkBoxSignOut2_3days
            // 
            this.checkBoxSignOut2_3days.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignOut2_3days.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignOut2_3days.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignOut2_3days.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignOut2_3days.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignOut2_3days.Location = new System.Drawing.Point(231, 32);
            this.checkBoxSignOut2_3days.Name = "checkBoxSignOut2_3days";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignOut2_3days, true);
            this.checkBoxSignOut2_3days.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSignOut2_3days.TabIndex = 8;
            this.checkBoxSignOut2_3days.Text = "2-3 døgn";
            this.checkBoxSignOut2_3days.UseVisualStyleBackColor = false;
            this.checkBoxSignOut2_3days.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignOut2_3days.CheckedChanged += new System.EventHandler(this.checkBoxSignOut2_3days_CheckedChanged);
            // 
            // checkBoxSignOut24hr
            // 
            this.checkBoxSignOut24hr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignOut24hr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignOut24hr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignOut24hr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignOut24hr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignOut24hr.Location = new System.Drawing.Point(160, 32);
            this.checkBoxSignOut24hr.Name = "checkBoxSignOut24hr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignOut24hr, true);
            this.checkBoxSignOut24hr.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSignOut24hr.TabIndex = 7;
            this.checkBoxSignOut24hr.Text = "24 timer";
            this.checkBoxSignOut24hr.UseVisualStyleBackColor = false;
            this.checkBoxSignOut24hr.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignOut24hr.CheckedChanged += new System.EventHandler(this.checkBoxSignOut24hr_CheckedChanged);
            // 
            // checkBoxSignOut6hr
            // 
            this.checkBoxSignOut6hr.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignOut6hr.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignOut6hr.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignOut6hr.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignOut6hr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignOut6hr.Location = new System.Drawing.Point(88, 32);
            this.checkBoxSignOut6hr.Name = "checkBoxSignOut6hr";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignOut6hr, true);
            this.checkBoxSignOut6hr.Size = new System.Drawing.Size(56, 16);
            this.checkBoxSignOut6hr.TabIndex = 6;
            this.checkBoxSignOut6hr.Text = "6 timer";
            this.checkBoxSignOut6hr.UseVisualStyleBackColor = false;
            this.checkBoxSignOut6hr.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignOut6hr.CheckedChanged += new System.EventHandler(this.checkBoxSignOut6hr_CheckedChanged);
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(8, 32);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(128, 16);
            this.label10.TabIndex = 5;
            this.label10.Text = "Udskrevet";
            // 
            // checkBoxLaborAtHome
            // 
            this.checkBoxLaborAtHome.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLaborAtHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLaborAtHome.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLaborAtHome.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxLaborAtHome.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLaborAtHome.Location = new System.Drawing.Point(301, 16);
            this.checkBoxLaborAtHome.Name = "checkBoxLaborAtHome";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLaborAtHome, true);
            this.checkBoxLaborAtHome.Size = new System.Drawing.Size(107, 16);
            this.checkBoxLaborAtHome.TabIndex = 3;
            this.checkBoxLaborAtHome.Text = "Hjemmefødsel";
            this.checkBoxLaborAtHome.UseVisualStyleBackColor = false;
            this.checkBoxLaborAtHome.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLaborAtHome.CheckedChanged += new System.EventHandler(this.checkBoxLaborAtHome_CheckedChanged);
            // 
            // checkBoxLaborClinic
            // 
            this.checkBoxLaborClinic.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLaborClinic.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLaborClinic.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLaborClinic.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxLaborClinic.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLaborClinic.Location = new System.Drawing.Point(231, 16);
            this.checkBoxLaborClinic.Name = "checkBoxLaborClinic";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLaborClinic, true);
            this.checkBoxLaborClinic.Size = new System.Drawing.Size(67, 16);
            this.checkBoxLaborClinic.TabIndex = 2;
            this.checkBoxLaborClinic.Text = "Hospital";
            this.checkBoxLaborClinic.UseVisualStyleBackColor = false;
            this.checkBoxLaborClinic.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLaborClinic.CheckedChanged += new System.EventHandler(this.checkBoxLaborClinic_CheckedChanged);
            // 
            // comboBoxHospitals
            // 
            this.comboBoxHospitals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxHospitals.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHospitals.ItemHeight = 12;
            this.comboBoxHospitals.Location = new System.Drawing.Point(98, 10);
            this.comboBoxHospitals.MaxDropDownItems = 25;
            this.comboBoxHospitals.Name = "comboBoxHospitals";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxHospitals, true);
            this.comboBoxHospitals.Size = new System.Drawing.Size(120, 19);
            this.comboBoxHospitals.TabIndex = 1;
            // 
            // labelHospitals
            // 
            this.labelHospitals.BackColor = System.Drawing.Color.Transparent;
            this.labelHospitals.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelHospitals.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelHospitals.Location = new System.Drawing.Point(8, 16);
            this.labelHospitals.Name = "labelHospitals";
            this.labelHospitals.Size = new System.Drawing.Size(112, 16);
            this.labelHospitals.TabIndex = 0;
            this.labelHospitals.Text = "Sygehus, hvilket";
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxParentChildReferred);
            this.panel27.Location = new System.Drawing.Point(608, 252);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(72, 80);
            this.panel27.TabIndex = 211;
            // 
            // checkBoxParentChildReferred
            // 
            this.checkBoxParentChildReferred.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildReferred.Enabled = false;
            this.checkBoxParentChildReferred.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildReferred.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildReferred.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildReferred.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildReferred.Location = new System.Drawing.Point(8, 32);
            this.checkBoxParentChildReferred.Name = "checkBoxParentChildReferred";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildReferred, true);
            this.checkBoxParentChildReferred.Size = new System.Drawing.Size(80, 16);
            this.checkBoxParentChildReferred.TabIndex = 0;
            this.checkBoxParentChildReferred.Text = "Henvist";
            this.checkBoxParentChildReferred.UseVisualStyleBackColor = false;
            this.checkBoxParentChildReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelBirthPlaceLeft
            // 
            this.panelBirthPlaceLeft.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panelBirthPlaceLeft.BackColor2 = System.Drawing.Color.White;
            this.panelBirthPlaceLeft.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelBirthPlaceLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBirthPlaceLeft.Controls.Add(this.validatingBirthplaceLabel);
            this.panelBirthPlaceLeft.Controls.Add(this.labelBirthPlace);
            this.panelBirthPlaceLeft.Location = new System.Drawing.Point(0, 95);
            this.panelBirthPlaceLeft.Name = "panelBirthPlaceLeft";
            this.panelBirthPlaceLeft.Size = new System.Drawing.Size(144, 51);
            this.panelBirthPlaceLeft.TabIndex = 4;
            // 
            // validatingBirthplaceLabel
            // 
            this.validatingBirthplaceLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingBirthplaceLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingBirthplaceLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingBirthplaceLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingBirthplaceLabel.Location = new System.Drawing.Point(113, 24);
            this.validatingBirthplaceLabel.Name = "validatingBirthplaceLabel";
            this.validatingBirthplaceLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingBirthplaceLabel.TabIndex = 14;
            this.validatingBirthplaceLabel.Text = "A";
            this.validatingBirthplaceLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelBirthPlace
            // 
            this.labelBirthPlace.BackColor = System.Drawing.Color.Transparent;
            this.labelBirthPlace.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBirthPlace.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBirthPlace.Location = new System.Drawing.Point(8, 8);
            this.labelBirthPlace.Name = "labelBirthPlace";
            this.labelBirthPlace.Size = new System.Drawing.Size(128, 24);
            this.labelBirthPlace.TabIndex = 0;
            this.labelBirthPlace.Text = "Fødested og Udskrivelse";
            // 
            // panel15
            // 
            this.panel15.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.validatingNutritionIALabel);
            this.panel15.Controls.Add(this.checkBoxNutritionIA);
            this.panel15.Controls.Add(this.labelBoxNutritionIA);
            this.panel15.Location = new System.Drawing.Point(0, 196);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(144, 56);
            this.panel15.TabIndex = 9;
            // 
            // validatingNutritionIALabel
            // 
            this.validatingNutritionIALabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingNutritionIALabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingNutritionIALabel.ForeColor = System.Drawing.Color.Black;
            this.validatingNutritionIALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingNutritionIALabel.Location = new System.Drawing.Point(113, 10);
            this.validatingNutritionIALabel.Name = "validatingNutritionIALabel";
            this.validatingNutritionIALabel.Size = new System.Drawing.Size(10, 16);
            this.validatingNutritionIALabel.TabIndex = 16;
            this.validatingNutritionIALabel.Text = "A";
            this.validatingNutritionIALabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxNutritionIA
            // 
            this.checkBoxNutritionIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionIA.Location = new System.Drawing.Point(8, 32);
            this.checkBoxNutritionIA.Name = "checkBoxNutritionIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionIA, true);
            this.checkBoxNutritionIA.Size = new System.Drawing.Size(134, 16);
            this.checkBoxNutritionIA.TabIndex = 1;
            this.checkBoxNutritionIA.Text = "Ingen bemærkninger";
            this.checkBoxNutritionIA.UseVisualStyleBackColor = false;
            this.checkBoxNutritionIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNutritionIA.CheckedChanged += new System.EventHandler(this.checkBoxNutritionIA_CheckedChanged);
            // 
            // labelBoxNutritionIA
            // 
            this.labelBoxNutritionIA.BackColor = System.Drawing.Color.Transparent;
            this.labelBoxNutritionIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBoxNutritionIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBoxNutritionIA.Location = new System.Drawing.Point(8, 8);
            this.labelBoxNutritionIA.Name = "labelBoxNutritionIA";
            this.labelBoxNutritionIA.Size = new System.Drawing.Size(104, 24);
            this.labelBoxNutritionIA.TabIndex = 0;
            this.labelBoxNutritionIA.Text = "Barnets ernæring og spisning";
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.checkBoxNutritionOnlyMME);
            this.panel14.Controls.Add(this.textBoxNutritionComments);
            this.panel14.Controls.Add(this.label19);
            this.panel14.Controls.Add(this.checkBoxNutritionOther);
            this.panel14.Controls.Add(this.checkBoxNutritionEatingDisorder);
            this.panel14.Controls.Add(this.checkBoxNutritionSupplementMME);
            this.panel14.Location = new System.Drawing.Point(144, 196);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(464, 56);
            this.panel14.TabIndex = 10;
            // 
            // checkBoxNutritionOnlyMME
            // 
            this.checkBoxNutritionOnlyMME.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionOnlyMME.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionOnlyMME.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionOnlyMME.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionOnlyMME.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionOnlyMME.Location = new System.Drawing.Point(120, 8);
            this.checkBoxNutritionOnlyMME.Name = "checkBoxNutritionOnlyMME";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionOnlyMME, true);
            this.checkBoxNutritionOnlyMME.Size = new System.Drawing.Size(112, 16);
            this.checkBoxNutritionOnlyMME.TabIndex = 1;
            this.checkBoxNutritionOnlyMME.Text = "Udelukkende MME";
            this.checkBoxNutritionOnlyMME.UseVisualStyleBackColor = false;
            this.checkBoxNutritionOnlyMME.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNutritionOnlyMME.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // textBoxNutritionComments
            // 
            this.textBoxNutritionComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxNutritionComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxNutritionComments.Location = new System.Drawing.Point(104, 32);
            this.textBoxNutritionComments.MaxLength = 255;
            this.textBoxNutritionComments.Name = "textBoxNutritionComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxNutritionComments, true);
            this.textBoxNutritionComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxNutritionComments.TabIndex = 5;
            this.textBoxNutritionComments.TextChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // label19
            // 
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.Font = new System.Drawing.Font("Verdana", 7F);
            this.label19.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label19.Location = new System.Drawing.Point(8, 32);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(89, 16);
            this.label19.TabIndex = 4;
            this.label19.Text = "Bemærkninger";
            // 
            // checkBoxNutritionOther
            // 
            this.checkBoxNutritionOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxNutritionOther.Name = "checkBoxNutritionOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionOther, true);
            this.checkBoxNutritionOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxNutritionOther.TabIndex = 3;
            this.checkBoxNutritionOther.Text = "Andet";
            this.checkBoxNutritionOther.UseVisualStyleBackColor = false;
            this.checkBoxNutritionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNutritionOther.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxNutritionEatingDisorder
            // 
            this.checkBoxNutritionEatingDisorder.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionEatingDisorder.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionEatingDisorder.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionEatingDisorder.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionEatingDisorder.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionEatingDisorder.Location = new System.Drawing.Point(248, 8);
            this.checkBoxNutritionEatingDisorder.Name = "checkBoxNutritionEatingDisorder";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionEatingDisorder, true);
            this.checkBoxNutritionEatingDisorder.Size = new System.Drawing.Size(136, 16);
            this.checkBoxNutritionEatingDisorder.TabIndex = 2;
            this.checkBoxNutritionEatingDisorder.Text = "Problemer med spisning";
            this.checkBoxNutritionEatingDisorder.UseVisualStyleBackColor = false;
            this.checkBoxNutritionEatingDisorder.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNutritionEatingDisorder.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // checkBoxNutritionSupplementMME
            // 
            this.checkBoxNutritionSupplementMME.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxNutritionSupplementMME.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxNutritionSupplementMME.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxNutritionSupplementMME.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxNutritionSupplementMME.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxNutritionSupplementMME.Location = new System.Drawing.Point(8, 8);
            this.checkBoxNutritionSupplementMME.Name = "checkBoxNutritionSupplementMME";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxNutritionSupplementMME, true);
            this.checkBoxNutritionSupplementMME.Size = new System.Drawing.Size(120, 16);
            this.checkBoxNutritionSupplementMME.TabIndex = 0;
            this.checkBoxNutritionSupplementMME.Text = "Tilskud af MME";
            this.checkBoxNutritionSupplementMME.UseVisualStyleBackColor = false;
            this.checkBoxNutritionSupplementMME.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxNutritionSupplementMME.CheckedChanged += new System.EventHandler(this.Nutrition_Changed);
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.validatingChildIALabel);
            this.panel21.Controls.Add(this.checkBoxParentChildIA);
            this.panel21.Controls.Add(this.labelParentChildIA);
            this.panel21.Location = new System.Drawing.Point(0, 252);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(144, 80);
            this.panel21.TabIndex = 190;
            // 
            // validatingChildIALabel
            // 
            this.validatingChildIALabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingChildIALabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingChildIALabel.ForeColor = System.Drawing.Color.Black;
            this.validatingChildIALabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingChildIALabel.Location = new System.Drawing.Point(113, 26);
            this.validatingChildIALabel.Name = "validatingChildIALabel";
            this.validatingChildIALabel.Size = new System.Drawing.Size(10, 16);
            this.validatingChildIALabel.TabIndex = 18;
            this.validatingChildIALabel.Text = "A";
            this.validatingChildIALabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxParentChildIA
            // 
            this.checkBoxParentChildIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxParentChildIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildIA.Location = new System.Drawing.Point(8, 48);
            this.checkBoxParentChildIA.Name = "checkBoxParentChildIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildIA, true);
            this.checkBoxParentChildIA.Size = new System.Drawing.Size(134, 16);
            this.checkBoxParentChildIA.TabIndex = 1;
            this.checkBoxParentChildIA.Text = "Ingen bemærkninger";
            this.checkBoxParentChildIA.UseVisualStyleBackColor = false;
            this.checkBoxParentChildIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildIA.CheckedChanged += new System.EventHandler(this.checkBoxParentChildIA_CheckedChanged);
            // 
            // labelParentChildIA
            // 
            this.labelParentChildIA.BackColor = System.Drawing.Color.Transparent;
            this.labelParentChildIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentChildIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentChildIA.Location = new System.Drawing.Point(8, 8);
            this.labelParentChildIA.Name = "labelParentChildIA";
            this.labelParentChildIA.Size = new System.Drawing.Size(144, 32);
            this.labelParentChildIA.TabIndex = 0;
            this.labelParentChildIA.Text = "Forældre-barn kontakt og samspil";
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel24.BackColor2 = System.Drawing.Color.White;
            this.panel24.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel24.Controls.Add(this.label23);
            this.panel24.Controls.Add(this.textBoxSignalComments);
            this.panel24.Controls.Add(this.checkBoxSignalOther);
            this.panel24.Controls.Add(this.checkBoxSignalIrritable);
            this.panel24.Controls.Add(this.checkBoxSignalCrying);
            this.panel24.Controls.Add(this.checkBoxSignalSleep);
            this.panel24.Controls.Add(this.checkBoxSignalDayRythm);
            this.panel24.Location = new System.Drawing.Point(144, 332);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(464, 58);
            this.panel24.TabIndex = 241;
            // 
            // label23
            // 
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Font = new System.Drawing.Font("Verdana", 7F);
            this.label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label23.Location = new System.Drawing.Point(8, 32);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(82, 16);
            this.label23.TabIndex = 6;
            this.label23.Text = "Bemærkninger";
            // 
            // textBoxSignalComments
            // 
            this.textBoxSignalComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSignalComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxSignalComments.Location = new System.Drawing.Point(104, 32);
            this.textBoxSignalComments.MaxLength = 255;
            this.textBoxSignalComments.Name = "textBoxSignalComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxSignalComments, true);
            this.textBoxSignalComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxSignalComments.TabIndex = 7;
            this.textBoxSignalComments.TextChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxSignalOther
            // 
            this.checkBoxSignalOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxSignalOther.Name = "checkBoxSignalOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalOther, true);
            this.checkBoxSignalOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxSignalOther.TabIndex = 5;
            this.checkBoxSignalOther.Text = "Andet";
            this.checkBoxSignalOther.UseVisualStyleBackColor = false;
            this.checkBoxSignalOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalOther.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxSignalIrritable
            // 
            this.checkBoxSignalIrritable.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalIrritable.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalIrritable.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalIrritable.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalIrritable.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalIrritable.Location = new System.Drawing.Point(264, 8);
            this.checkBoxSignalIrritable.Name = "checkBoxSignalIrritable";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalIrritable, true);
            this.checkBoxSignalIrritable.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSignalIrritable.TabIndex = 3;
            this.checkBoxSignalIrritable.Text = "Pirrelig";
            this.checkBoxSignalIrritable.UseVisualStyleBackColor = false;
            this.checkBoxSignalIrritable.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalIrritable.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxSignalCrying
            // 
            this.checkBoxSignalCrying.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalCrying.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalCrying.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalCrying.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalCrying.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalCrying.Location = new System.Drawing.Point(184, 8);
            this.checkBoxSignalCrying.Name = "checkBoxSignalCrying";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalCrying, true);
            this.checkBoxSignalCrying.Size = new System.Drawing.Size(104, 16);
            this.checkBoxSignalCrying.TabIndex = 2;
            this.checkBoxSignalCrying.Text = "Uro/gråd";
            this.checkBoxSignalCrying.UseVisualStyleBackColor = false;
            this.checkBoxSignalCrying.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalCrying.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxSignalSleep
            // 
            this.checkBoxSignalSleep.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalSleep.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalSleep.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalSleep.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalSleep.Location = new System.Drawing.Point(120, 8);
            this.checkBoxSignalSleep.Name = "checkBoxSignalSleep";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalSleep, true);
            this.checkBoxSignalSleep.Size = new System.Drawing.Size(64, 16);
            this.checkBoxSignalSleep.TabIndex = 1;
            this.checkBoxSignalSleep.Text = "Søvn";
            this.checkBoxSignalSleep.UseVisualStyleBackColor = false;
            this.checkBoxSignalSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalSleep.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // checkBoxSignalDayRythm
            // 
            this.checkBoxSignalDayRythm.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSignalDayRythm.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSignalDayRythm.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSignalDayRythm.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxSignalDayRythm.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSignalDayRythm.Location = new System.Drawing.Point(8, 8);
            this.checkBoxSignalDayRythm.Name = "checkBoxSignalDayRythm";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSignalDayRythm, true);
            this.checkBoxSignalDayRythm.Size = new System.Drawing.Size(80, 16);
            this.checkBoxSignalDayRythm.TabIndex = 0;
            this.checkBoxSignalDayRythm.Text = "Døgnrytme";
            this.checkBoxSignalDayRythm.UseVisualStyleBackColor = false;
            this.checkBoxSignalDayRythm.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSignalDayRythm.CheckedChanged += new System.EventHandler(this.Signal_Changed);
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.White;
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.validatingBirthLabel);
            this.panel3.Controls.Add(this.checkBoxBirthIA);
            this.panel3.Controls.Add(this.labelBoxBirthIA);
            this.panel3.Location = new System.Drawing.Point(0, 48);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(144, 47);
            this.panel3.TabIndex = 2;
            // 
            // validatingBirthLabel
            // 
            this.validatingBirthLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingBirthLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingBirthLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingBirthLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingBirthLabel.Location = new System.Drawing.Point(113, 3);
            this.validatingBirthLabel.Name = "validatingBirthLabel";
            this.validatingBirthLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingBirthLabel.TabIndex = 13;
            this.validatingBirthLabel.Text = "A";
            this.validatingBirthLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxBirthIA
            // 
            this.checkBoxBirthIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBirthIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBirthIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBirthIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxBirthIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBirthIA.Location = new System.Drawing.Point(8, 24);
            this.checkBoxBirthIA.Name = "checkBoxBirthIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxBirthIA, true);
            this.checkBoxBirthIA.Size = new System.Drawing.Size(125, 16);
            this.checkBoxBirthIA.TabIndex = 1;
            this.checkBoxBirthIA.Text = "Ingen bemærkninger";
            this.checkBoxBirthIA.UseVisualStyleBackColor = false;
            this.checkBoxBirthIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxBirthIA.CheckedChanged += new System.EventHandler(this.checkBoxBirthIA_CheckedChanged);
            // 
            // labelBoxBirthIA
            // 
            this.labelBoxBirthIA.BackColor = System.Drawing.Color.Transparent;
            this.labelBoxBirthIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBoxBirthIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBoxBirthIA.Location = new System.Drawing.Point(8, 8);
            this.labelBoxBirthIA.Name = "labelBoxBirthIA";
            this.labelBoxBirthIA.Size = new System.Drawing.Size(160, 16);
            this.labelBoxBirthIA.TabIndex = 0;
            this.labelBoxBirthIA.Text = "Fødsel";
            // 
            // panel6
            // 
            this.panel6.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.textBoxBirthComments);
            this.panel6.Controls.Add(this.labelBirthComments);
            this.panel6.Controls.Add(this.checkBoxBirthOther);
            this.panel6.Controls.Add(this.checkBoxBirthComplications);
            this.panel6.Controls.Add(this.checkBoxBirthParents);
            this.panel6.Location = new System.Drawing.Point(144, 48);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(536, 47);
            this.panel6.TabIndex = 3;
            // 
            // textBoxBirthComments
            // 
            this.textBoxBirthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxBirthComments.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxBirthComments.Location = new System.Drawing.Point(104, 24);
            this.textBoxBirthComments.MaxLength = 255;
            this.textBoxBirthComments.Name = "textBoxBirthComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxBirthComments, true);
            this.textBoxBirthComments.Size = new System.Drawing.Size(344, 19);
            this.textBoxBirthComments.TabIndex = 4;
            // 
            // labelBirthComments
            // 
            this.labelBirthComments.BackColor = System.Drawing.Color.Transparent;
            this.labelBirthComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBirthComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBirthComments.Location = new System.Drawing.Point(8, 24);
            this.labelBirthComments.Name = "labelBirthComments";
            this.labelBirthComments.Size = new System.Drawing.Size(80, 16);
            this.labelBirthComments.TabIndex = 3;
            this.labelBirthComments.Text = "Bemærkninger";
            // 
            // checkBoxBirthOther
            // 
            this.checkBoxBirthOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBirthOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBirthOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBirthOther.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxBirthOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBirthOther.Location = new System.Drawing.Point(408, 8);
            this.checkBoxBirthOther.Name = "checkBoxBirthOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxBirthOther, true);
            this.checkBoxBirthOther.Size = new System.Drawing.Size(48, 16);
            this.checkBoxBirthOther.TabIndex = 2;
            this.checkBoxBirthOther.Text = "Andet";
            this.checkBoxBirthOther.UseVisualStyleBackColor = false;
            this.checkBoxBirthOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxBirthComplications
            // 
            this.checkBoxBirthComplications.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBirthComplications.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBirthComplications.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBirthComplications.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxBirthComplications.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBirthComplications.Location = new System.Drawing.Point(8, 8);
            this.checkBoxBirthComplications.Name = "checkBoxBirthComplications";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxBirthComplications, true);
            this.checkBoxBirthComplications.Size = new System.Drawing.Size(97, 16);
            this.checkBoxBirthComplications.TabIndex = 0;
            this.checkBoxBirthComplications.Text = "Komplikationer";
            this.checkBoxBirthComplications.UseVisualStyleBackColor = false;
            this.checkBoxBirthComplications.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxBirthParents
            // 
            this.checkBoxBirthParents.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBirthParents.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBirthParents.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBirthParents.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxBirthParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBirthParents.Location = new System.Drawing.Point(144, 8);
            this.checkBoxBirthParents.Name = "checkBoxBirthParents";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxBirthParents, true);
            this.checkBoxBirthParents.Size = new System.Drawing.Size(192, 16);
            this.checkBoxBirthParents.TabIndex = 1;
            this.checkBoxBirthParents.Text = "Forældrenes oplevelse af fødslen";
            this.checkBoxBirthParents.UseVisualStyleBackColor = false;
            this.checkBoxBirthParents.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(245)), ((System.Byte)(251)), ((System.Byte)(242)));
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.validatingPregnancytLabel);
            this.panel5.Controls.Add(this.checkBoxPregnancyIA);
            this.panel5.Controls.Add(this.label4);
            this.panel5.Location = new System.Drawing.Point(0, 0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(144, 48);
            this.panel5.TabIndex = 0;
            // 
            // validatingPregnancytLabel
            // 
            this.validatingPregnancytLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPregnancytLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPregnancytLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPregnancytLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPregnancytLabel.Location = new System.Drawing.Point(113, 5);
            this.validatingPregnancytLabel.Name = "validatingPregnancytLabel";
            this.validatingPregnancytLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPregnancytLabel.TabIndex = 13;
            this.validatingPregnancytLabel.Text = "A";
            this.validatingPregnancytLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxPregnancyIA
            // 
            this.checkBoxPregnancyIA.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPregnancyIA.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPregnancyIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPregnancyIA.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxPregnancyIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPregnancyIA.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPregnancyIA.Name = "checkBoxPregnancyIA";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPregnancyIA, true);
            this.checkBoxPregnancyIA.Size = new System.Drawing.Size(125, 16);
            this.checkBoxPregnancyIA.TabIndex = 1;
            this.checkBoxPregnancyIA.Text = "Ingen bemærkninger";
            this.checkBoxPregnancyIA.UseVisualStyleBackColor = false;
            this.checkBoxPregnancyIA.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPregnancyIA.CheckedChanged += new System.EventHandler(this.checkBoxPregnancyIA_CheckedChanged);
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(8, 8);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(160, 16);
            this.label4.TabIndex = 0;
            this.label4.Text = "Graviditet";
            // 
            // establishingVisSchemaErrorProvider
            // 
            this.establishingVisSchemaErrorProvider.ContainerControl = this;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.label25);
            this.panelBottom.Controls.Add(this.label24);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 443);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 50);
            this.panelBottom.TabIndex = 2;
            // 
            // label25
            // 
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Font = new System.Drawing.Font("Verdana", 7F);
            this.label25.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label25.Location = new System.Drawing.Point(8, 24);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(296, 16);
            this.label25.TabIndex = 1;
            this.label25.Text = "Bemærkninger overført til kontinuationsnotat fra dags dato";
            // 
            // label24
            // 
            this.label24.BackColor = System.Drawing.Color.Transparent;
            this.label24.Font = new System.Drawing.Font("Verdana", 7F);
            this.label24.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label24.Location = new System.Drawing.Point(8, 8);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(280, 16);
            this.label24.TabIndex = 0;
            this.label24.Text = "Vejledning og konklusion skrives i kontinuationen";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(584, 16);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 2;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(223)), ((System.Byte)(242)), ((System.Byte)(219)));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.validatingPresentLabel);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDate);
            this.panelTop.Controls.Add(this.labelEstablishingVisitationDocumentedBy);
            this.panelTop.Controls.Add(this.labelctrlEstablishingVisitationCreateDate);
            this.panelTop.Controls.Add(this.checkBoxOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxMotherPresent);
            this.panelTop.Controls.Add(this.label3);
            this.panelTop.Controls.Add(this.label2);
            this.panelTop.Controls.Add(this.labelA1);
            this.panelTop.Controls.Add(this.labelctrlEstablishingVisitationCreateDateValue);
            this.panelTop.Controls.Add(this.labelEstablishingVisitationDocumentedByValue);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 53);
            this.panelTop.TabIndex = 0;
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(239, 24);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPresentLabel.TabIndex = 12;
            this.validatingPresentLabel.Text = "A";
            this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // simpleDateTimePickerVisitationDate
            // 
            this.simpleDateTimePickerVisitationDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationDate.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.simpleDateTimePickerVisitationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.simpleDateTimePickerVisitationDate.FourDigitYear = false;
            this.simpleDateTimePickerVisitationDate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerVisitationDate.Name = "simpleDateTimePickerVisitationDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVisitationDate, true);
            this.simpleDateTimePickerVisitationDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationDate.TabIndex = 7;
            this.simpleDateTimePickerVisitationDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationDate.Paint += new System.Windows.Forms.PaintEventHandler(this.simpleDateTimePickerVisitationDate_Paint);
            // 
            // labelEstablishingVisitationDocumentedBy
            // 
            this.labelEstablishingVisitationDocumentedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelEstablishingVisitationDocumentedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEstablishingVisitationDocumentedBy.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelEstablishingVisitationDocumentedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEstablishingVisitationDocumentedBy.Location = new System.Drawing.Point(424, 8);
            this.labelEstablishingVisitationDocumentedBy.Name = "labelEstablishingVisitationDocumentedBy";
            this.labelEstablishingVisitationDocumentedBy.Size = new System.Drawing.Size(16, 16);
            this.labelEstablishingVisitationDocumentedBy.TabIndex = 4;
            this.labelEstablishingVisitationDocumentedBy.Text = "Af";
            // 
            // labelctrlEstablishingVisitationCreateDate
            // 
            this.labelctrlEstablishingVisitationCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEstablishingVisitationCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEstablishingVisitationCreateDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEstablishingVisitationCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEstablishingVisitationCreateDate.Location = new System.Drawing.Point(272, 8);
            this.labelctrlEstablishingVisitationCreateDate.Name = "labelctrlEstablishingVisitationCreateDate";
            this.labelctrlEstablishingVisitationCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelctrlEstablishingVisitationCreateDate.TabIndex = 2;
            this.labelctrlEstablishingVisitationCreateDate.Text = "Opret dato";
            // 
            // checkBoxOthersPresent
            // 
            this.checkBoxOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxOthersPresent.Location = new System.Drawing.Point(480, 24);
            this.checkBoxOthersPresent.Name = "checkBoxOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxOthersPresent, true);
            this.checkBoxOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxOthersPresent.TabIndex = 11;
            this.checkBoxOthersPresent.Text = "Andre";
            this.checkBoxOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxFatherPresent
            // 
            this.checkBoxFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFatherPresent.Location = new System.Drawing.Point(392, 24);
            this.checkBoxFatherPresent.Name = "checkBoxFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFatherPresent, true);
            this.checkBoxFatherPresent.Size = new System.Drawing.Size(97, 16);
            this.checkBoxFatherPresent.TabIndex = 10;
            this.checkBoxFatherPresent.Text = "Far/partner";
            this.checkBoxFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMotherPresent
            // 
            this.checkBoxMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.checkBoxMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMotherPresent.Location = new System.Drawing.Point(344, 24);
            this.checkBoxMotherPresent.Name = "checkBoxMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherPresent, true);
            this.checkBoxMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxMotherPresent.TabIndex = 9;
            this.checkBoxMotherPresent.Text = "Mor";
            this.checkBoxMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(272, 24);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(64, 16);
            this.label3.TabIndex = 8;
            this.label3.Text = "Til stede";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 24);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(88, 16);
            this.label2.TabIndex = 6;
            this.label2.Text = "Besøgsdato";
            // 
            // labelA1
            // 
            this.labelA1.BackColor = System.Drawing.Color.Transparent;
            this.labelA1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelA1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelA1.Location = new System.Drawing.Point(8, 8);
            this.labelA1.Name = "labelA1";
            this.labelA1.Size = new System.Drawing.Size(72, 16);
            this.labelA1.TabIndex = 0;
            // 
            // labelctrlEstablishingVisitationCreateDateValue
            // 
            this.labelctrlEstablishingVisitationCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelctrlEstablishingVisitationCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrlEstablishingVisitationCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelctrlEstablishingVisitationCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrlEstablishingVisitationCreateDateValue.Location = new System.Drawing.Point(344, 8);
            this.labelctrlEstablishingVisitationCreateDateValue.Name = "labelctrlEstablishingVisitationCreateDateValue";
            this.labelctrlEstablishingVisitationCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelctrlEstablishingVisitationCreateDateValue.TabIndex = 3;
            this.labelctrlEstablishingVisitationCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelEstablishingVisitationDocumentedByValue
            // 
            this.labelEstablishingVisitationDocumentedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelEstablishingVisitationDocumentedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEstablishingVisitationDocumentedByValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelEstablishingVisitationDocumentedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEstablishingVisitationDocumentedByValue.Location = new System.Drawing.Point(456, 8);
            this.labelEstablishingVisitationDocumentedByValue.Name = "labelEstablishingVisitationDocumentedByValue";
            this.labelEstablishingVisitationDocumentedByValue.Size = new System.Drawing.Size(96, 16);
            this.labelEstablishingVisitationDocumentedByValue.TabIndex = 5;
            this.labelEstablishingVisitationDocumentedByValue.Text = "Login-navn";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlEstablishingVisitationSchema
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlEstablishingVisitationSchema";
            this.Size = new System.Drawing.Size(680, 493);
            this.panelMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            this.panelExaminationsLeft.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel23.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            this.panelExaminationsMiddle.ResumeLayout(false);
            this.panelExaminationsMiddle.PerformLayout();
            this.panel18.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panel25.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panelBirthPlaceLeft.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel14.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel24.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel5.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.establishingVisSchemaErrorProvider)).EndInit();
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
