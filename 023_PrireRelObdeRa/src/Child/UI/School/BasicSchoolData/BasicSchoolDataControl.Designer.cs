using PrireRel.ObdeRa.Controls;

#pragma warning disable 1591

namespace PrireRel.ObdeRa.Child.UI.School.BasicSchoolData
{
    public partial class BasicSchoolDataControl : System.Windows.Forms.UserControl
    {
        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelTop = new Panel();
            this.labelBasicSchoolDataTitle = new Label();
            this.textBoxClassLevel = new TextBox();
            this.labelClassLevel = new Label();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelEstablishingSchemaDetail = new System.Windows.Forms.Panel();
            this.panel8 = new Panel();
            this.textBoxHeightFather = new TextBox();
            this.labelHeightFather = new Label();
            this.textBoxHeightMother = new TextBox();
            this.labelHeightMother = new Label();
            this.labelParentsHeightTitle = new PrireRel.Controls.Label();
            this.labelMedicineTitle = new PrireRel.Controls.Label();
            this.panel12 = new Panel();
            this.checkBoxHandicapDiseasesChangedStatus = new CheckBox();
            this.textBoxChildHandicapDiseasesWhich = new TextBox();
            this.labelcheckBoxChildHandicapDiseasesWhich = new Label();
            this.checkBoxChildHandicapDiseasesNo = new CheckBox();
            this.checkBoxChildHandicapDiseasesYes = new CheckBox();
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1 = new SimpleDateTimePicker();
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2 = new SimpleDateTimePicker();
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3 = new SimpleDateTimePicker();
            this.labelChildHandicapsAndDiseasesTitle = new PrireRel.Controls.Label();
            this.panel7 = new Panel();
            this.textBoxChildAllergyWhich = new TextBox();
            this.labelChildAllergyWhich = new Label();
            this.checkBoxChildEczemaNo = new CheckBox();
            this.checkBoxChildEczemaYes = new CheckBox();
            this.labelChildEczema = new Label();
            this.checkBoxChildAllergyChangedStatus = new CheckBox();
            this.checkBoxChildAllergyDoNotKnow = new CheckBox();
            this.labelChildAllergy = new Label();
            this.checkBoxChildAllergyYes = new CheckBox();
            this.checkBoxChildAllergyNo = new CheckBox();
            this.simpleDateTimePickerChildAllergyChangedStatus1 = new SimpleDateTimePicker();
            this.simpleDateTimePickerChildAllergyChangedStatus2 = new SimpleDateTimePicker();
            this.simpleDateTimePickerChildAllergyChangedStatus3 = new SimpleDateTimePicker();
            this.labelAllergyTitle = new PrireRel.Controls.Label();
            this.panel2 = new Panel();
            this.checkBoxLivesWithSmokingParentsYes = new CheckBox();
            this.checkBoxLivesWithSmokingParentsNo = new CheckBox();
            this.labelLivesWithSmokingParents = new Label();
            this.labelSmokingTitle = new PrireRel.Controls.Label();
            this.panel1 = new Panel();
            this.checkBoxLivesAtBothBiologicalParents = new CheckBox();
            this.simpleDateTimePickerCustodyChangedStatus1 = new SimpleDateTimePicker();
            this.textBoxLivesAtOtherWho = new TextBox();
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1 = new SimpleDateTimePicker();
            this.checkBoxCustodyChangedStatus = new CheckBox();
            this.checkBoxCustodyFather = new CheckBox();
            this.checkBoxCustodyMother = new CheckBox();
            this.checkBoxCustodyJoint = new CheckBox();
            this.label6 = new Label();
            this.checkBoxLivesAtChangedFamilyStatus = new CheckBox();
            this.checkBoxLivesAtOther = new CheckBox();
            this.checkBoxLivesAtJoinedFamily = new CheckBox();
            this.checkBoxLivesAtMotherAndFatherInTurn = new CheckBox();
            this.checkBoxLivesAtFather = new CheckBox();
            this.checkBoxLivesAtMother = new CheckBox();
            this.labelLivesAt = new Label();
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2 = new SimpleDateTimePicker();
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3 = new SimpleDateTimePicker();
            this.simpleDateTimePickerCustodyChangedStatus2 = new SimpleDateTimePicker();
            this.simpleDateTimePickerCustodyChangedStatus3 = new SimpleDateTimePicker();
            this.labelFamilyStatusAndCustodyTitle = new PrireRel.Controls.Label();
            this.labelChildRecreationSchemeTitle = new PrireRel.Controls.Label();
            this.panel9 = new Panel();
            this.checkBoxChildGetsMedicineRegularlyChangedStatus = new CheckBox();
            this.textBoxChildGetsMedicineRegularlyWhich = new TextBox();
            this.labelChildGetsMedicineRegularlyWhich = new Label();
            this.checkBoxChildGetsMedicineRegularlyNo = new CheckBox();
            this.checkBoxChildGetsMedicineRegularlyYes = new CheckBox();
            this.panel10 = new Panel();
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1 = new SimpleDateTimePicker();
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2 = new SimpleDateTimePicker();
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3 = new SimpleDateTimePicker();
            this.labelChildGetsMedicineRegularly = new Label();
            this.panel17 = new Panel();
            this.checkBoxRecreationSchemeYes = new CheckBox();
            this.textBoxRecreationSchemeWhich = new TextBox();
            this.labelRecreationSchemeWhich = new Label();
            this.labelChildRecreationScheme = new Label();
            this.checkBoxRecreationSchemeNo = new CheckBox();
            this.panelBottom = new Panel();
            this.LabelSchoolBasicDataCreatedByValue = new Label();
            this.LabelSchoolBasicDataCreatedDateValue = new Label();
            this.LabelSchoolBasicDataChangedDateValue = new Label();
            this.LabelSchoolBasicDataChangedByValue = new Label();
            this.LabelSchoolBasicDataChangedBy = new Label();
            this.LabelSchoolBasicDataChangedDate = new Label();
            this.LabelSchoolBasicDataCreatedDate = new Label();
            this.LabelSchoolBasicDataCreatedBy = new Label();
            this.buttonSave = new Button();
            this.guiWatcher1 = new GUIWatcher(this.components);
            this.panelTop.SuspendLayout();
            this.panelMid.SuspendLayout();
            this.panelEstablishingSchemaDetail.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.labelBasicSchoolDataTitle);
            this.panelTop.Controls.Add(this.textBoxClassLevel);
            this.panelTop.Controls.Add(this.labelClassLevel);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 32);
            this.panelTop.TabIndex = 0;
            // 
            // labelBasicSchoolDataTitle
            // 
            this.labelBasicSchoolDataTitle.AutoSize = true;
            this.labelBasicSchoolDataTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelBasicSchoolDataTitle.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelBasicSchoolDataTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBasicSchoolDataTitle.Location = new System.Drawing.Point(8, 8);
            this.labelBasicSchoolDataTitle.Name = "labelBasicSchoolDataTitle";
            this.labelBasicSchoolDataTitle.Size = new System.Drawing.Size(253, 12);
            this.labelBasicSchoolDataTitle.TabIndex = 0;
            this.labelBasicSchoolDataTitle.Text = "Ændrede og nye stamdata til skolejournalen";
            // 
            // textBoxClassLevel
            // 
            this.textBoxClassLevel.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.textBoxClassLevel.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxClassLevel.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxClassLevel.Location = new System.Drawing.Point(632, 8);
            this.textBoxClassLevel.MaxLength = 10;
            this.textBoxClassLevel.Name = "textBoxClassLevel";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxClassLevel, true);
            this.textBoxClassLevel.Size = new System.Drawing.Size(40, 19);
            this.textBoxClassLevel.TabIndex = 2;
            // 
            // labelClassLevel
            // 
            this.labelClassLevel.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.labelClassLevel.BackColor = System.Drawing.Color.Transparent;
            this.labelClassLevel.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelClassLevel.Location = new System.Drawing.Point(592, 11);
            this.labelClassLevel.Name = "labelClassLevel";
            this.labelClassLevel.Size = new System.Drawing.Size(40, 16);
            this.labelClassLevel.TabIndex = 1;
            this.labelClassLevel.Text = "Klasse";
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.AutoScrollMinSize = new System.Drawing.Size(675, 528);
            this.panelMid.Controls.Add(this.panelEstablishingSchemaDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 32);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 528);
            this.panelMid.TabIndex = 1;
            // 
            // panelEstablishingSchemaDetail
            // 
            this.panelEstablishingSchemaDetail.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel8);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelParentsHeightTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelMedicineTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel12);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelChildHandicapsAndDiseasesTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel7);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelAllergyTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel2);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelSmokingTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel1);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelFamilyStatusAndCustodyTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelChildRecreationSchemeTitle);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel9);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel17);
            this.panelEstablishingSchemaDetail.Location = new System.Drawing.Point(0, 0);
            this.panelEstablishingSchemaDetail.Name = "panelEstablishingSchemaDetail";
            this.panelEstablishingSchemaDetail.Size = new System.Drawing.Size(680, 550);
            this.panelEstablishingSchemaDetail.TabIndex = 0;
            // 
            // panel8
            // 
            this.panel8.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.panel8.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.textBoxHeightFather);
            this.panel8.Controls.Add(this.labelHeightFather);
            this.panel8.Controls.Add(this.textBoxHeightMother);
            this.panel8.Controls.Add(this.labelHeightMother);
            this.panel8.Location = new System.Drawing.Point(0, 496);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(680, 32);
            this.panel8.TabIndex = 13;
            // 
            // textBoxHeightFather
            // 
            this.textBoxHeightFather.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.textBoxHeightFather.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxHeightFather.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxHeightFather.Location = new System.Drawing.Point(640, 7);
            this.textBoxHeightFather.MaxLength = 3;
            this.textBoxHeightFather.Name = "textBoxHeightFather";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHeightFather, true);
            this.textBoxHeightFather.Size = new System.Drawing.Size(32, 19);
            this.textBoxHeightFather.TabIndex = 3;
            this.textBoxHeightFather.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // labelHeightFather
            // 
            this.labelHeightFather.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.labelHeightFather.AutoSize = true;
            this.labelHeightFather.BackColor = System.Drawing.Color.Transparent;
            this.labelHeightFather.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelHeightFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelHeightFather.Location = new System.Drawing.Point(554, 9);
            this.labelHeightFather.Name = "labelHeightFather";
            this.labelHeightFather.Size = new System.Drawing.Size(81, 12);
            this.labelHeightFather.TabIndex = 2;
            this.labelHeightFather.Text = "Far højde, cm";
            // 
            // textBoxHeightMother
            // 
            this.textBoxHeightMother.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxHeightMother.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxHeightMother.Location = new System.Drawing.Point(96, 7);
            this.textBoxHeightMother.MaxLength = 3;
            this.textBoxHeightMother.Name = "textBoxHeightMother";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHeightMother, true);
            this.textBoxHeightMother.Size = new System.Drawing.Size(32, 19);
            this.textBoxHeightMother.TabIndex = 1;
            this.textBoxHeightMother.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            // 
            // labelHeightMother
            // 
            this.labelHeightMother.AutoSize = true;
            this.labelHeightMother.BackColor = System.Drawing.Color.Transparent;
            this.labelHeightMother.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelHeightMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelHeightMother.Location = new System.Drawing.Point(8, 9);
            this.labelHeightMother.Name = "labelHeightMother";
            this.labelHeightMother.Size = new System.Drawing.Size(84, 12);
            this.labelHeightMother.TabIndex = 0;
            this.labelHeightMother.Text = "Mor højde, cm";
            // 
            // labelParentsHeightTitle
            // 
            this.labelParentsHeightTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelParentsHeightTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelParentsHeightTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelParentsHeightTitle.Location = new System.Drawing.Point(0, 480);
            this.labelParentsHeightTitle.Name = "labelParentsHeightTitle";
            this.labelParentsHeightTitle.Size = new System.Drawing.Size(680, 16);
            this.labelParentsHeightTitle.TabIndex = 12;
            this.labelParentsHeightTitle.Text = "Forældre højde";
            this.labelParentsHeightTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelMedicineTitle
            // 
            this.labelMedicineTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelMedicineTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelMedicineTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelMedicineTitle.Location = new System.Drawing.Point(0, 408);
            this.labelMedicineTitle.Name = "labelMedicineTitle";
            this.labelMedicineTitle.Size = new System.Drawing.Size(680, 16);
            this.labelMedicineTitle.TabIndex = 10;
            this.labelMedicineTitle.Text = "Medicin";
            this.labelMedicineTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel12
            // 
            this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel12.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.checkBoxHandicapDiseasesChangedStatus);
            this.panel12.Controls.Add(this.textBoxChildHandicapDiseasesWhich);
            this.panel12.Controls.Add(this.labelcheckBoxChildHandicapDiseasesWhich);
            this.panel12.Controls.Add(this.checkBoxChildHandicapDiseasesNo);
            this.panel12.Controls.Add(this.checkBoxChildHandicapDiseasesYes);
            this.panel12.Controls.Add(this.simpleDateTimePickerHandicapDiseasesChangedStatus1);
            this.panel12.Controls.Add(this.simpleDateTimePickerHandicapDiseasesChangedStatus2);
            this.panel12.Controls.Add(this.simpleDateTimePickerHandicapDiseasesChangedStatus3);
            this.panel12.Location = new System.Drawing.Point(0, 352);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(680, 56);
            this.panel12.TabIndex = 9;
            // 
            // checkBoxHandicapDiseasesChangedStatus
            // 
            this.checkBoxHandicapDiseasesChangedStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxHandicapDiseasesChangedStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxHandicapDiseasesChangedStatus.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxHandicapDiseasesChangedStatus.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxHandicapDiseasesChangedStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxHandicapDiseasesChangedStatus.Location = new System.Drawing.Point(56, 32);
            this.checkBoxHandicapDiseasesChangedStatus.Name = "checkBoxHandicapDiseasesChangedStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxHandicapDiseasesChangedStatus, true);
            this.checkBoxHandicapDiseasesChangedStatus.Size = new System.Drawing.Size(314, 16);
            this.checkBoxHandicapDiseasesChangedStatus.TabIndex = 4;
            this.checkBoxHandicapDiseasesChangedStatus.Text = "Ændringer efter første kontakt, se kontinuation dato";
            this.checkBoxHandicapDiseasesChangedStatus.UseVisualStyleBackColor = false;
            this.checkBoxHandicapDiseasesChangedStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxHandicapDiseasesChangedStatus.CheckedChanged += new System.EventHandler(this.checkBoxHandicapDiseasesChangedStatus_CheckedChanged);
            // 
            // textBoxChildHandicapDiseasesWhich
            // 
            this.textBoxChildHandicapDiseasesWhich.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxChildHandicapDiseasesWhich.Enabled = false;
            this.textBoxChildHandicapDiseasesWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxChildHandicapDiseasesWhich.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxChildHandicapDiseasesWhich.Location = new System.Drawing.Point(217, 8);
            this.textBoxChildHandicapDiseasesWhich.MaxLength = 255;
            this.textBoxChildHandicapDiseasesWhich.Name = "textBoxChildHandicapDiseasesWhich";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxChildHandicapDiseasesWhich, true);
            this.textBoxChildHandicapDiseasesWhich.Size = new System.Drawing.Size(455, 19);
            this.textBoxChildHandicapDiseasesWhich.TabIndex = 3;
            // 
            // labelcheckBoxChildHandicapDiseasesWhich
            // 
            this.labelcheckBoxChildHandicapDiseasesWhich.AutoSize = true;
            this.labelcheckBoxChildHandicapDiseasesWhich.BackColor = System.Drawing.Color.Transparent;
            this.labelcheckBoxChildHandicapDiseasesWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelcheckBoxChildHandicapDiseasesWhich.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelcheckBoxChildHandicapDiseasesWhich.Location = new System.Drawing.Point(128, 10);
            this.labelcheckBoxChildHandicapDiseasesWhich.Name = "labelcheckBoxChildHandicapDiseasesWhich";
            this.labelcheckBoxChildHandicapDiseasesWhich.Size = new System.Drawing.Size(83, 12);
            this.labelcheckBoxChildHandicapDiseasesWhich.TabIndex = 2;
            this.labelcheckBoxChildHandicapDiseasesWhich.Text = "Hvis ja, hvilke";
            // 
            // checkBoxChildHandicapDiseasesNo
            // 
            this.checkBoxChildHandicapDiseasesNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildHandicapDiseasesNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildHandicapDiseasesNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildHandicapDiseasesNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildHandicapDiseasesNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildHandicapDiseasesNo.Location = new System.Drawing.Point(88, 8);
            this.checkBoxChildHandicapDiseasesNo.Name = "checkBoxChildHandicapDiseasesNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildHandicapDiseasesNo, true);
            this.checkBoxChildHandicapDiseasesNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxChildHandicapDiseasesNo.TabIndex = 1;
            this.checkBoxChildHandicapDiseasesNo.Text = "Nej";
            this.checkBoxChildHandicapDiseasesNo.UseVisualStyleBackColor = false;
            this.checkBoxChildHandicapDiseasesNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildHandicapDiseasesNo.CheckedChanged += new System.EventHandler(this.checkBoxChildHandicapDiseases_CheckedChanged);
            // 
            // checkBoxChildHandicapDiseasesYes
            // 
            this.checkBoxChildHandicapDiseasesYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildHandicapDiseasesYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildHandicapDiseasesYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildHandicapDiseasesYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildHandicapDiseasesYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildHandicapDiseasesYes.Location = new System.Drawing.Point(56, 8);
            this.checkBoxChildHandicapDiseasesYes.Name = "checkBoxChildHandicapDiseasesYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildHandicapDiseasesYes, true);
            this.checkBoxChildHandicapDiseasesYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxChildHandicapDiseasesYes.TabIndex = 0;
            this.checkBoxChildHandicapDiseasesYes.Text = "Ja";
            this.checkBoxChildHandicapDiseasesYes.UseVisualStyleBackColor = false;
            this.checkBoxChildHandicapDiseasesYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildHandicapDiseasesYes.CheckedChanged += new System.EventHandler(this.checkBoxChildHandicapDiseases_CheckedChanged);
            // 
            // simpleDateTimePickerHandicapDiseasesChangedStatus1
            // 
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Enabled = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.FourDigitYear = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Location = new System.Drawing.Point(488, 32);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Name = "simpleDateTimePickerHandicapDiseasesChangedStatus1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerHandicapDiseasesChangedStatus1, true);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.TabIndex = 5;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus1.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerHandicapDiseasesChangedStatus2
            // 
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Enabled = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.FourDigitYear = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Location = new System.Drawing.Point(552, 32);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Name = "simpleDateTimePickerHandicapDiseasesChangedStatus2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerHandicapDiseasesChangedStatus2, true);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.TabIndex = 6;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus2.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerHandicapDiseasesChangedStatus3
            // 
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Enabled = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.FourDigitYear = false;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Location = new System.Drawing.Point(616, 32);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Name = "simpleDateTimePickerHandicapDiseasesChangedStatus3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerHandicapDiseasesChangedStatus3, true);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.TabIndex = 7;
            this.simpleDateTimePickerHandicapDiseasesChangedStatus3.Value = new System.DateTime(0L);
            // 
            // labelChildHandicapsAndDiseasesTitle
            // 
            this.labelChildHandicapsAndDiseasesTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelChildHandicapsAndDiseasesTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelChildHandicapsAndDiseasesTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelChildHandicapsAndDiseasesTitle.Location = new System.Drawing.Point(0, 336);
            this.labelChildHandicapsAndDiseasesTitle.Name = "labelChildHandicapsAndDiseasesTitle";
            this.labelChildHandicapsAndDiseasesTitle.Size = new System.Drawing.Size(680, 16);
            this.labelChildHandicapsAndDiseasesTitle.TabIndex = 8;
            this.labelChildHandicapsAndDiseasesTitle.Text = "Handicap og sygdomme hos barnet";
            this.labelChildHandicapsAndDiseasesTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel7
            // 
            this.panel7.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel7.BackColor = System.Drawing.Color.White;
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.textBoxChildAllergyWhich);
            this.panel7.Controls.Add(this.labelChildAllergyWhich);
            this.panel7.Controls.Add(this.checkBoxChildEczemaNo);
            this.panel7.Controls.Add(this.checkBoxChildEczemaYes);
            this.panel7.Controls.Add(this.labelChildEczema);
            this.panel7.Controls.Add(this.checkBoxChildAllergyChangedStatus);
            this.panel7.Controls.Add(this.checkBoxChildAllergyDoNotKnow);
            this.panel7.Controls.Add(this.labelChildAllergy);
            this.panel7.Controls.Add(this.checkBoxChildAllergyYes);
            this.panel7.Controls.Add(this.checkBoxChildAllergyNo);
            this.panel7.Controls.Add(this.simpleDateTimePickerChildAllergyChangedStatus1);
            this.panel7.Controls.Add(this.simpleDateTimePickerChildAllergyChangedStatus2);
            this.panel7.Controls.Add(this.simpleDateTimePickerChildAllergyChangedStatus3);
            this.panel7.Location = new System.Drawing.Point(0, 280);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(680, 56);
            this.panel7.TabIndex = 7;
            // 
            // textBoxChildAllergyWhich
            // 
            this.textBoxChildAllergyWhich.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxChildAllergyWhich.Enabled = false;
            this.textBoxChildAllergyWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxChildAllergyWhich.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxChildAllergyWhich.Location = new System.Drawing.Point(299, 7);
            this.textBoxChildAllergyWhich.MaxLength = 255;
            this.textBoxChildAllergyWhich.Name = "textBoxChildAllergyWhich";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxChildAllergyWhich, true);
            this.textBoxChildAllergyWhich.Size = new System.Drawing.Size(208, 19);
            this.textBoxChildAllergyWhich.TabIndex = 5;
            // 
            // labelChildAllergyWhich
            // 
            this.labelChildAllergyWhich.AutoSize = true;
            this.labelChildAllergyWhich.BackColor = System.Drawing.Color.Transparent;
            this.labelChildAllergyWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildAllergyWhich.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildAllergyWhich.Location = new System.Drawing.Point(214, 10);
            this.labelChildAllergyWhich.Name = "labelChildAllergyWhich";
            this.labelChildAllergyWhich.Size = new System.Drawing.Size(83, 12);
            this.labelChildAllergyWhich.TabIndex = 4;
            this.labelChildAllergyWhich.Text = "Hvis ja, hvilke";
            // 
            // checkBoxChildEczemaNo
            // 
            this.checkBoxChildEczemaNo.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.checkBoxChildEczemaNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildEczemaNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildEczemaNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildEczemaNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildEczemaNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildEczemaNo.Location = new System.Drawing.Point(634, 8);
            this.checkBoxChildEczemaNo.Name = "checkBoxChildEczemaNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildEczemaNo, true);
            this.checkBoxChildEczemaNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxChildEczemaNo.TabIndex = 8;
            this.checkBoxChildEczemaNo.Text = "Nej";
            this.checkBoxChildEczemaNo.UseVisualStyleBackColor = false;
            this.checkBoxChildEczemaNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildEczemaNo.CheckedChanged += new System.EventHandler(this.checkBoxChildEczema_CheckedChanged);
            // 
            // checkBoxChildEczemaYes
            // 
            this.checkBoxChildEczemaYes.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.checkBoxChildEczemaYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildEczemaYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildEczemaYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildEczemaYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildEczemaYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildEczemaYes.Location = new System.Drawing.Point(599, 8);
            this.checkBoxChildEczemaYes.Name = "checkBoxChildEczemaYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildEczemaYes, true);
            this.checkBoxChildEczemaYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxChildEczemaYes.TabIndex = 7;
            this.checkBoxChildEczemaYes.Text = "Ja";
            this.checkBoxChildEczemaYes.UseVisualStyleBackColor = false;
            this.checkBoxChildEczemaYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildEczemaYes.CheckedChanged += new System.EventHandler(this.checkBoxChildEczema_CheckedChanged);
            // 
            // labelChildEczema
            // 
            this.labelChildEczema.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.labelChildEczema.AutoSize = true;
            this.labelChildEczema.BackColor = System.Drawing.Color.Transparent;
            this.labelChildEczema.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildEczema.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildEczema.Location = new System.Drawing.Point(510, 10);
            this.labelChildEczema.Name = "labelChildEczema";
            this.labelChildEczema.Size = new System.Drawing.Size(83, 12);
            this.labelChildEczema.TabIndex = 6;
            this.labelChildEczema.Text = "Barnet eksem";
            this.labelChildEczema.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxChildAllergyChangedStatus
            // 
            this.checkBoxChildAllergyChangedStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildAllergyChangedStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildAllergyChangedStatus.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildAllergyChangedStatus.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildAllergyChangedStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildAllergyChangedStatus.Location = new System.Drawing.Point(56, 32);
            this.checkBoxChildAllergyChangedStatus.Name = "checkBoxChildAllergyChangedStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAllergyChangedStatus, true);
            this.checkBoxChildAllergyChangedStatus.Size = new System.Drawing.Size(314, 16);
            this.checkBoxChildAllergyChangedStatus.TabIndex = 9;
            this.checkBoxChildAllergyChangedStatus.Text = "Ændringer efter første kontakt, se kontinuation dato";
            this.checkBoxChildAllergyChangedStatus.UseVisualStyleBackColor = false;
            this.checkBoxChildAllergyChangedStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildAllergyChangedStatus.CheckedChanged += new System.EventHandler(this.checkBoxChildAllergyChangedStatus_CheckedChanged);
            // 
            // checkBoxChildAllergyDoNotKnow
            // 
            this.checkBoxChildAllergyDoNotKnow.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildAllergyDoNotKnow.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildAllergyDoNotKnow.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildAllergyDoNotKnow.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildAllergyDoNotKnow.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildAllergyDoNotKnow.Location = new System.Drawing.Point(136, 8);
            this.checkBoxChildAllergyDoNotKnow.Name = "checkBoxChildAllergyDoNotKnow";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAllergyDoNotKnow, true);
            this.checkBoxChildAllergyDoNotKnow.Size = new System.Drawing.Size(70, 16);
            this.checkBoxChildAllergyDoNotKnow.TabIndex = 3;
            this.checkBoxChildAllergyDoNotKnow.Text = "Ved ikke";
            this.checkBoxChildAllergyDoNotKnow.UseVisualStyleBackColor = false;
            this.checkBoxChildAllergyDoNotKnow.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildAllergyDoNotKnow.CheckedChanged += new System.EventHandler(this.checkBoxChildAllergyYes_CheckedChanged);
            // 
            // labelChildAllergy
            // 
            this.labelChildAllergy.AutoSize = true;
            this.labelChildAllergy.BackColor = System.Drawing.Color.Transparent;
            this.labelChildAllergy.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildAllergy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildAllergy.Location = new System.Drawing.Point(8, 10);
            this.labelChildAllergy.Name = "labelChildAllergy";
            this.labelChildAllergy.Size = new System.Drawing.Size(41, 12);
            this.labelChildAllergy.TabIndex = 0;
            this.labelChildAllergy.Text = "Barnet";
            // 
            // checkBoxChildAllergyYes
            // 
            this.checkBoxChildAllergyYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildAllergyYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildAllergyYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildAllergyYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildAllergyYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildAllergyYes.Location = new System.Drawing.Point(56, 8);
            this.checkBoxChildAllergyYes.Name = "checkBoxChildAllergyYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAllergyYes, true);
            this.checkBoxChildAllergyYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxChildAllergyYes.TabIndex = 1;
            this.checkBoxChildAllergyYes.Text = "Ja";
            this.checkBoxChildAllergyYes.UseVisualStyleBackColor = false;
            this.checkBoxChildAllergyYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildAllergyYes.CheckedChanged += new System.EventHandler(this.checkBoxChildAllergyYes_CheckedChanged);
            // 
            // checkBoxChildAllergyNo
            // 
            this.checkBoxChildAllergyNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildAllergyNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildAllergyNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildAllergyNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildAllergyNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildAllergyNo.Location = new System.Drawing.Point(96, 8);
            this.checkBoxChildAllergyNo.Name = "checkBoxChildAllergyNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAllergyNo, true);
            this.checkBoxChildAllergyNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxChildAllergyNo.TabIndex = 2;
            this.checkBoxChildAllergyNo.Text = "Nej";
            this.checkBoxChildAllergyNo.UseVisualStyleBackColor = false;
            this.checkBoxChildAllergyNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildAllergyNo.CheckedChanged += new System.EventHandler(this.checkBoxChildAllergyYes_CheckedChanged);
            // 
            // simpleDateTimePickerChildAllergyChangedStatus1
            // 
            this.simpleDateTimePickerChildAllergyChangedStatus1.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildAllergyChangedStatus1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildAllergyChangedStatus1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildAllergyChangedStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildAllergyChangedStatus1.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildAllergyChangedStatus1.Enabled = false;
            this.simpleDateTimePickerChildAllergyChangedStatus1.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildAllergyChangedStatus1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildAllergyChangedStatus1.FourDigitYear = false;
            this.simpleDateTimePickerChildAllergyChangedStatus1.Location = new System.Drawing.Point(488, 32);
            this.simpleDateTimePickerChildAllergyChangedStatus1.Name = "simpleDateTimePickerChildAllergyChangedStatus1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildAllergyChangedStatus1, true);
            this.simpleDateTimePickerChildAllergyChangedStatus1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildAllergyChangedStatus1.TabIndex = 10;
            this.simpleDateTimePickerChildAllergyChangedStatus1.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerChildAllergyChangedStatus2
            // 
            this.simpleDateTimePickerChildAllergyChangedStatus2.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildAllergyChangedStatus2.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildAllergyChangedStatus2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildAllergyChangedStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildAllergyChangedStatus2.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildAllergyChangedStatus2.Enabled = false;
            this.simpleDateTimePickerChildAllergyChangedStatus2.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildAllergyChangedStatus2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildAllergyChangedStatus2.FourDigitYear = false;
            this.simpleDateTimePickerChildAllergyChangedStatus2.Location = new System.Drawing.Point(552, 32);
            this.simpleDateTimePickerChildAllergyChangedStatus2.Name = "simpleDateTimePickerChildAllergyChangedStatus2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildAllergyChangedStatus2, true);
            this.simpleDateTimePickerChildAllergyChangedStatus2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildAllergyChangedStatus2.TabIndex = 11;
            this.simpleDateTimePickerChildAllergyChangedStatus2.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerChildAllergyChangedStatus3
            // 
            this.simpleDateTimePickerChildAllergyChangedStatus3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildAllergyChangedStatus3.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildAllergyChangedStatus3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildAllergyChangedStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildAllergyChangedStatus3.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildAllergyChangedStatus3.Enabled = false;
            this.simpleDateTimePickerChildAllergyChangedStatus3.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildAllergyChangedStatus3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildAllergyChangedStatus3.FourDigitYear = false;
            this.simpleDateTimePickerChildAllergyChangedStatus3.Location = new System.Drawing.Point(616, 32);
            this.simpleDateTimePickerChildAllergyChangedStatus3.Name = "simpleDateTimePickerChildAllergyChangedStatus3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildAllergyChangedStatus3, true);
            this.simpleDateTimePickerChildAllergyChangedStatus3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildAllergyChangedStatus3.TabIndex = 12;
            this.simpleDateTimePickerChildAllergyChangedStatus3.Value = new System.DateTime(0L);
            // 
            // labelAllergyTitle
            // 
            this.labelAllergyTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelAllergyTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelAllergyTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelAllergyTitle.Location = new System.Drawing.Point(0, 264);
            this.labelAllergyTitle.Name = "labelAllergyTitle";
            this.labelAllergyTitle.Size = new System.Drawing.Size(680, 16);
            this.labelAllergyTitle.TabIndex = 6;
            this.labelAllergyTitle.Text = "Allergi";
            this.labelAllergyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel2
            // 
            this.panel2.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel2.BackColor = System.Drawing.Color.White;
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.checkBoxLivesWithSmokingParentsYes);
            this.panel2.Controls.Add(this.checkBoxLivesWithSmokingParentsNo);
            this.panel2.Controls.Add(this.labelLivesWithSmokingParents);
            this.panel2.Location = new System.Drawing.Point(0, 224);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(680, 40);
            this.panel2.TabIndex = 5;
            // 
            // checkBoxLivesWithSmokingParentsYes
            // 
            this.checkBoxLivesWithSmokingParentsYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesWithSmokingParentsYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesWithSmokingParentsYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesWithSmokingParentsYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesWithSmokingParentsYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesWithSmokingParentsYes.Location = new System.Drawing.Point(267, 15);
            this.checkBoxLivesWithSmokingParentsYes.Name = "checkBoxLivesWithSmokingParentsYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesWithSmokingParentsYes, true);
            this.checkBoxLivesWithSmokingParentsYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxLivesWithSmokingParentsYes.TabIndex = 1;
            this.checkBoxLivesWithSmokingParentsYes.Text = "Ja";
            this.checkBoxLivesWithSmokingParentsYes.UseVisualStyleBackColor = false;
            this.checkBoxLivesWithSmokingParentsYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesWithSmokingParentsYes.CheckedChanged += new System.EventHandler(this.checkBoxLivesWithSmokingParents_CheckedChanged);
            // 
            // checkBoxLivesWithSmokingParentsNo
            // 
            this.checkBoxLivesWithSmokingParentsNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesWithSmokingParentsNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesWithSmokingParentsNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesWithSmokingParentsNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesWithSmokingParentsNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesWithSmokingParentsNo.Location = new System.Drawing.Point(315, 15);
            this.checkBoxLivesWithSmokingParentsNo.Name = "checkBoxLivesWithSmokingParentsNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesWithSmokingParentsNo, true);
            this.checkBoxLivesWithSmokingParentsNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxLivesWithSmokingParentsNo.TabIndex = 2;
            this.checkBoxLivesWithSmokingParentsNo.Text = "Nej";
            this.checkBoxLivesWithSmokingParentsNo.UseVisualStyleBackColor = false;
            this.checkBoxLivesWithSmokingParentsNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesWithSmokingParentsNo.CheckedChanged += new System.EventHandler(this.checkBoxLivesWithSmokingParents_CheckedChanged);
            // 
            // labelLivesWithSmokingParents
            // 
            this.labelLivesWithSmokingParents.AutoSize = true;
            this.labelLivesWithSmokingParents.BackColor = System.Drawing.Color.Transparent;
            this.labelLivesWithSmokingParents.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelLivesWithSmokingParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLivesWithSmokingParents.Location = new System.Drawing.Point(8, 16);
            this.labelLivesWithSmokingParents.Name = "labelLivesWithSmokingParents";
            this.labelLivesWithSmokingParents.Size = new System.Drawing.Size(252, 12);
            this.labelLivesWithSmokingParents.TabIndex = 0;
            this.labelLivesWithSmokingParents.Text = "Bor barnet sammen med personer der ryger";
            // 
            // labelSmokingTitle
            // 
            this.labelSmokingTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelSmokingTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelSmokingTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSmokingTitle.Location = new System.Drawing.Point(0, 208);
            this.labelSmokingTitle.Name = "labelSmokingTitle";
            this.labelSmokingTitle.Size = new System.Drawing.Size(680, 16);
            this.labelSmokingTitle.TabIndex = 4;
            this.labelSmokingTitle.Text = "Rygning";
            this.labelSmokingTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel1
            // 
            this.panel1.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel1.BackColor2 = System.Drawing.Color.White;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.checkBoxLivesAtMother);
            this.panel1.Controls.Add(this.checkBoxLivesAtBothBiologicalParents);
            this.panel1.Controls.Add(this.simpleDateTimePickerCustodyChangedStatus1);
            this.panel1.Controls.Add(this.textBoxLivesAtOtherWho);
            this.panel1.Controls.Add(this.simpleDateTimePickerLivesAtChangedFamilyStatus1);
            this.panel1.Controls.Add(this.checkBoxCustodyChangedStatus);
            this.panel1.Controls.Add(this.checkBoxCustodyFather);
            this.panel1.Controls.Add(this.checkBoxCustodyMother);
            this.panel1.Controls.Add(this.checkBoxCustodyJoint);
            this.panel1.Controls.Add(this.label6);
            this.panel1.Controls.Add(this.checkBoxLivesAtChangedFamilyStatus);
            this.panel1.Controls.Add(this.checkBoxLivesAtOther);
            this.panel1.Controls.Add(this.checkBoxLivesAtJoinedFamily);
            this.panel1.Controls.Add(this.checkBoxLivesAtMotherAndFatherInTurn);
            this.panel1.Controls.Add(this.checkBoxLivesAtFather);
            this.panel1.Controls.Add(this.labelLivesAt);
            this.panel1.Controls.Add(this.simpleDateTimePickerLivesAtChangedFamilyStatus2);
            this.panel1.Controls.Add(this.simpleDateTimePickerLivesAtChangedFamilyStatus3);
            this.panel1.Controls.Add(this.simpleDateTimePickerCustodyChangedStatus2);
            this.panel1.Controls.Add(this.simpleDateTimePickerCustodyChangedStatus3);
            this.panel1.Location = new System.Drawing.Point(0, 72);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(680, 136);
            this.panel1.TabIndex = 3;
            // 
            // checkBoxLivesAtBothBiologicalParents
            // 
            this.checkBoxLivesAtBothBiologicalParents.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtBothBiologicalParents.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtBothBiologicalParents.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtBothBiologicalParents.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtBothBiologicalParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtBothBiologicalParents.Location = new System.Drawing.Point(60, 8);
            this.checkBoxLivesAtBothBiologicalParents.Name = "checkBoxLivesAtBothBiologicalParents";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtBothBiologicalParents, true);
            this.checkBoxLivesAtBothBiologicalParents.Size = new System.Drawing.Size(167, 16);
            this.checkBoxLivesAtBothBiologicalParents.TabIndex = 1;
            this.checkBoxLivesAtBothBiologicalParents.Text = "Begge biologiske forældre";
            this.checkBoxLivesAtBothBiologicalParents.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtBothBiologicalParents.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtBothBiologicalParents.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt1_CheckedChanged);
            // 
            // simpleDateTimePickerCustodyChangedStatus1
            // 
            this.simpleDateTimePickerCustodyChangedStatus1.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerCustodyChangedStatus1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerCustodyChangedStatus1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerCustodyChangedStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerCustodyChangedStatus1.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerCustodyChangedStatus1.Enabled = false;
            this.simpleDateTimePickerCustodyChangedStatus1.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerCustodyChangedStatus1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerCustodyChangedStatus1.FourDigitYear = false;
            this.simpleDateTimePickerCustodyChangedStatus1.Location = new System.Drawing.Point(488, 104);
            this.simpleDateTimePickerCustodyChangedStatus1.Name = "simpleDateTimePickerCustodyChangedStatus1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerCustodyChangedStatus1, true);
            this.simpleDateTimePickerCustodyChangedStatus1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerCustodyChangedStatus1.TabIndex = 17;
            this.simpleDateTimePickerCustodyChangedStatus1.Value = new System.DateTime(0L);
            // 
            // textBoxLivesAtOtherWho
            // 
            this.textBoxLivesAtOtherWho.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
            this.textBoxLivesAtOtherWho.Enabled = false;
            this.textBoxLivesAtOtherWho.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxLivesAtOtherWho.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxLivesAtOtherWho.Location = new System.Drawing.Point(312, 31);
            this.textBoxLivesAtOtherWho.MaxLength = 255;
            this.textBoxLivesAtOtherWho.Name = "textBoxLivesAtOtherWho";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLivesAtOtherWho, true);
            this.textBoxLivesAtOtherWho.Size = new System.Drawing.Size(360, 19);
            this.textBoxLivesAtOtherWho.TabIndex = 7;
            // 
            // simpleDateTimePickerLivesAtChangedFamilyStatus1
            // 
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Enabled = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.FourDigitYear = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Location = new System.Drawing.Point(488, 56);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Name = "simpleDateTimePickerLivesAtChangedFamilyStatus1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerLivesAtChangedFamilyStatus1, true);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.TabIndex = 9;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus1.Value = new System.DateTime(0L);
            // 
            // checkBoxCustodyChangedStatus
            // 
            this.checkBoxCustodyChangedStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCustodyChangedStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCustodyChangedStatus.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxCustodyChangedStatus.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCustodyChangedStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCustodyChangedStatus.Location = new System.Drawing.Point(60, 104);
            this.checkBoxCustodyChangedStatus.Name = "checkBoxCustodyChangedStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCustodyChangedStatus, true);
            this.checkBoxCustodyChangedStatus.Size = new System.Drawing.Size(433, 16);
            this.checkBoxCustodyChangedStatus.TabIndex = 16;
            this.checkBoxCustodyChangedStatus.Text = "Ændringer i forældremyndighed efter første kontakt, se kontinuation dato";
            this.checkBoxCustodyChangedStatus.UseVisualStyleBackColor = false;
            this.checkBoxCustodyChangedStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCustodyChangedStatus.CheckedChanged += new System.EventHandler(this.checkBoxCustodyChangedStatus_CheckedChanged);
            // 
            // checkBoxCustodyFather
            // 
            this.checkBoxCustodyFather.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCustodyFather.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCustodyFather.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxCustodyFather.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCustodyFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCustodyFather.Location = new System.Drawing.Point(264, 84);
            this.checkBoxCustodyFather.Name = "checkBoxCustodyFather";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCustodyFather, true);
            this.checkBoxCustodyFather.Size = new System.Drawing.Size(38, 16);
            this.checkBoxCustodyFather.TabIndex = 15;
            this.checkBoxCustodyFather.Text = "Far";
            this.checkBoxCustodyFather.UseVisualStyleBackColor = false;
            this.checkBoxCustodyFather.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCustodyFather.CheckedChanged += new System.EventHandler(this.checkBoxCustody_CheckedChanged);
            // 
            // checkBoxCustodyMother
            // 
            this.checkBoxCustodyMother.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCustodyMother.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCustodyMother.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxCustodyMother.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCustodyMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCustodyMother.Location = new System.Drawing.Point(208, 84);
            this.checkBoxCustodyMother.Name = "checkBoxCustodyMother";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCustodyMother, true);
            this.checkBoxCustodyMother.Size = new System.Drawing.Size(41, 16);
            this.checkBoxCustodyMother.TabIndex = 14;
            this.checkBoxCustodyMother.Text = "Mor";
            this.checkBoxCustodyMother.UseVisualStyleBackColor = false;
            this.checkBoxCustodyMother.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCustodyMother.CheckedChanged += new System.EventHandler(this.checkBoxCustody_CheckedChanged);
            // 
            // checkBoxCustodyJoint
            // 
            this.checkBoxCustodyJoint.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCustodyJoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCustodyJoint.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxCustodyJoint.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCustodyJoint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCustodyJoint.Location = new System.Drawing.Point(136, 84);
            this.checkBoxCustodyJoint.Name = "checkBoxCustodyJoint";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCustodyJoint, true);
            this.checkBoxCustodyJoint.Size = new System.Drawing.Size(56, 16);
            this.checkBoxCustodyJoint.TabIndex = 13;
            this.checkBoxCustodyJoint.Text = "Fælles";
            this.checkBoxCustodyJoint.UseVisualStyleBackColor = false;
            this.checkBoxCustodyJoint.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCustodyJoint.CheckedChanged += new System.EventHandler(this.checkBoxCustody_CheckedChanged);
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(8, 84);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(120, 12);
            this.label6.TabIndex = 12;
            this.label6.Text = "Forældremyndighed:";
            // 
            // checkBoxLivesAtChangedFamilyStatus
            // 
            this.checkBoxLivesAtChangedFamilyStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtChangedFamilyStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtChangedFamilyStatus.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtChangedFamilyStatus.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtChangedFamilyStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtChangedFamilyStatus.Location = new System.Drawing.Point(60, 56);
            this.checkBoxLivesAtChangedFamilyStatus.Name = "checkBoxLivesAtChangedFamilyStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtChangedFamilyStatus, true);
            this.checkBoxLivesAtChangedFamilyStatus.Size = new System.Drawing.Size(397, 16);
            this.checkBoxLivesAtChangedFamilyStatus.TabIndex = 8;
            this.checkBoxLivesAtChangedFamilyStatus.Text = "Ændringer i familiestatus efter første kontakt, se kontinuation dato";
            this.checkBoxLivesAtChangedFamilyStatus.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtChangedFamilyStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtChangedFamilyStatus.CheckedChanged += new System.EventHandler(this.checkBoxLivesAtChangedFamilyStatus_CheckedChanged);
            // 
            // checkBoxLivesAtOther
            // 
            this.checkBoxLivesAtOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtOther.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtOther.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtOther.Location = new System.Drawing.Point(208, 32);
            this.checkBoxLivesAtOther.Name = "checkBoxLivesAtOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtOther, true);
            this.checkBoxLivesAtOther.Size = new System.Drawing.Size(98, 16);
            this.checkBoxLivesAtOther.TabIndex = 6;
            this.checkBoxLivesAtOther.Text = "Andet, hvilket";
            this.checkBoxLivesAtOther.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtOther.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt2_CheckedChanged);
            // 
            // checkBoxLivesAtJoinedFamily
            // 
            this.checkBoxLivesAtJoinedFamily.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtJoinedFamily.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtJoinedFamily.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtJoinedFamily.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtJoinedFamily.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtJoinedFamily.Location = new System.Drawing.Point(60, 32);
            this.checkBoxLivesAtJoinedFamily.Name = "checkBoxLivesAtJoinedFamily";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtJoinedFamily, true);
            this.checkBoxLivesAtJoinedFamily.Size = new System.Drawing.Size(142, 16);
            this.checkBoxLivesAtJoinedFamily.TabIndex = 5;
            this.checkBoxLivesAtJoinedFamily.Text = "Sammenbragt familie";
            this.checkBoxLivesAtJoinedFamily.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtJoinedFamily.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtJoinedFamily.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt2_CheckedChanged);
            // 
            // checkBoxLivesAtMotherAndFatherInTurn
            // 
            this.checkBoxLivesAtMotherAndFatherInTurn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtMotherAndFatherInTurn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtMotherAndFatherInTurn.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtMotherAndFatherInTurn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtMotherAndFatherInTurn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtMotherAndFatherInTurn.Location = new System.Drawing.Point(368, 8);
            this.checkBoxLivesAtMotherAndFatherInTurn.Name = "checkBoxLivesAtMotherAndFatherInTurn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtMotherAndFatherInTurn, true);
            this.checkBoxLivesAtMotherAndFatherInTurn.Size = new System.Drawing.Size(124, 16);
            this.checkBoxLivesAtMotherAndFatherInTurn.TabIndex = 4;
            this.checkBoxLivesAtMotherAndFatherInTurn.Text = "Mor og far på skift";
            this.checkBoxLivesAtMotherAndFatherInTurn.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtMotherAndFatherInTurn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtMotherAndFatherInTurn.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt1_CheckedChanged);
            // 
            // checkBoxLivesAtFather
            // 
            this.checkBoxLivesAtFather.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtFather.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtFather.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtFather.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtFather.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtFather.Location = new System.Drawing.Point(320, 8);
            this.checkBoxLivesAtFather.Name = "checkBoxLivesAtFather";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtFather, true);
            this.checkBoxLivesAtFather.Size = new System.Drawing.Size(38, 16);
            this.checkBoxLivesAtFather.TabIndex = 3;
            this.checkBoxLivesAtFather.Text = "Far";
            this.checkBoxLivesAtFather.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtFather.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtFather.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt1_CheckedChanged);
            // 
            // checkBoxLivesAtMother
            // 
            this.checkBoxLivesAtMother.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLivesAtMother.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLivesAtMother.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxLivesAtMother.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLivesAtMother.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLivesAtMother.Location = new System.Drawing.Point(264, 8);
            this.checkBoxLivesAtMother.Name = "checkBoxLivesAtMother";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLivesAtMother, true);
            this.checkBoxLivesAtMother.Size = new System.Drawing.Size(41, 16);
            this.checkBoxLivesAtMother.TabIndex = 2;
            this.checkBoxLivesAtMother.Text = "Mor";
            this.checkBoxLivesAtMother.UseVisualStyleBackColor = false;
            this.checkBoxLivesAtMother.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLivesAtMother.CheckedChanged += new System.EventHandler(this.checkBoxLivesAt1_CheckedChanged);
            // 
            // labelLivesAt
            // 
            this.labelLivesAt.AutoSize = true;
            this.labelLivesAt.BackColor = System.Drawing.Color.Transparent;
            this.labelLivesAt.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelLivesAt.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLivesAt.Location = new System.Drawing.Point(8, 8);
            this.labelLivesAt.Name = "labelLivesAt";
            this.labelLivesAt.Size = new System.Drawing.Size(52, 12);
            this.labelLivesAt.TabIndex = 0;
            this.labelLivesAt.Text = "Bor hos:";
            // 
            // simpleDateTimePickerLivesAtChangedFamilyStatus2
            // 
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Enabled = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.FourDigitYear = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Location = new System.Drawing.Point(552, 56);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Name = "simpleDateTimePickerLivesAtChangedFamilyStatus2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerLivesAtChangedFamilyStatus2, true);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.TabIndex = 10;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus2.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerLivesAtChangedFamilyStatus3
            // 
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Enabled = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.FourDigitYear = false;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Location = new System.Drawing.Point(616, 56);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Name = "simpleDateTimePickerLivesAtChangedFamilyStatus3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerLivesAtChangedFamilyStatus3, true);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.TabIndex = 11;
            this.simpleDateTimePickerLivesAtChangedFamilyStatus3.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerCustodyChangedStatus2
            // 
            this.simpleDateTimePickerCustodyChangedStatus2.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerCustodyChangedStatus2.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerCustodyChangedStatus2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerCustodyChangedStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerCustodyChangedStatus2.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerCustodyChangedStatus2.Enabled = false;
            this.simpleDateTimePickerCustodyChangedStatus2.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerCustodyChangedStatus2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerCustodyChangedStatus2.FourDigitYear = false;
            this.simpleDateTimePickerCustodyChangedStatus2.Location = new System.Drawing.Point(552, 104);
            this.simpleDateTimePickerCustodyChangedStatus2.Name = "simpleDateTimePickerCustodyChangedStatus2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerCustodyChangedStatus2, true);
            this.simpleDateTimePickerCustodyChangedStatus2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerCustodyChangedStatus2.TabIndex = 18;
            this.simpleDateTimePickerCustodyChangedStatus2.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerCustodyChangedStatus3
            // 
            this.simpleDateTimePickerCustodyChangedStatus3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerCustodyChangedStatus3.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerCustodyChangedStatus3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerCustodyChangedStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerCustodyChangedStatus3.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerCustodyChangedStatus3.Enabled = false;
            this.simpleDateTimePickerCustodyChangedStatus3.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerCustodyChangedStatus3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerCustodyChangedStatus3.FourDigitYear = false;
            this.simpleDateTimePickerCustodyChangedStatus3.Location = new System.Drawing.Point(616, 104);
            this.simpleDateTimePickerCustodyChangedStatus3.Name = "simpleDateTimePickerCustodyChangedStatus3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerCustodyChangedStatus3, true);
            this.simpleDateTimePickerCustodyChangedStatus3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerCustodyChangedStatus3.TabIndex = 19;
            this.simpleDateTimePickerCustodyChangedStatus3.Value = new System.DateTime(0L);
            // 
            // labelFamilyStatusAndCustodyTitle
            // 
            this.labelFamilyStatusAndCustodyTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelFamilyStatusAndCustodyTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelFamilyStatusAndCustodyTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelFamilyStatusAndCustodyTitle.Location = new System.Drawing.Point(0, 56);
            this.labelFamilyStatusAndCustodyTitle.Name = "labelFamilyStatusAndCustodyTitle";
            this.labelFamilyStatusAndCustodyTitle.Size = new System.Drawing.Size(680, 16);
            this.labelFamilyStatusAndCustodyTitle.TabIndex = 2;
            this.labelFamilyStatusAndCustodyTitle.Text = "Familiestatus og Forældremyndighed";
            this.labelFamilyStatusAndCustodyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelChildRecreationSchemeTitle
            // 
            this.labelChildRecreationSchemeTitle.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.labelChildRecreationSchemeTitle.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelChildRecreationSchemeTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelChildRecreationSchemeTitle.Location = new System.Drawing.Point(0, 0);
            this.labelChildRecreationSchemeTitle.Name = "labelChildRecreationSchemeTitle";
            this.labelChildRecreationSchemeTitle.Size = new System.Drawing.Size(680, 16);
            this.labelChildRecreationSchemeTitle.TabIndex = 0;
            this.labelChildRecreationSchemeTitle.Text = "Fritidsordning";
            this.labelChildRecreationSchemeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel9
            // 
            this.panel9.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel9.BackColor = System.Drawing.Color.White;
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.checkBoxChildGetsMedicineRegularlyChangedStatus);
            this.panel9.Controls.Add(this.textBoxChildGetsMedicineRegularlyWhich);
            this.panel9.Controls.Add(this.labelChildGetsMedicineRegularlyWhich);
            this.panel9.Controls.Add(this.checkBoxChildGetsMedicineRegularlyNo);
            this.panel9.Controls.Add(this.checkBoxChildGetsMedicineRegularlyYes);
            this.panel9.Controls.Add(this.panel10);
            this.panel9.Controls.Add(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1);
            this.panel9.Controls.Add(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2);
            this.panel9.Controls.Add(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3);
            this.panel9.Controls.Add(this.labelChildGetsMedicineRegularly);
            this.panel9.Location = new System.Drawing.Point(0, 424);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(680, 56);
            this.panel9.TabIndex = 11;
            // 
            // checkBoxChildGetsMedicineRegularlyChangedStatus
            // 
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Location = new System.Drawing.Point(56, 32);
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Name = "checkBoxChildGetsMedicineRegularlyChangedStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildGetsMedicineRegularlyChangedStatus, true);
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Size = new System.Drawing.Size(314, 16);
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.TabIndex = 5;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Text = "Ændringer efter første kontakt, se kontinuation dato";
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.UseVisualStyleBackColor = false;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildGetsMedicineRegularlyChangedStatus.CheckedChanged += new System.EventHandler(this.checkBoxChildGetsMedicineRegularlyChangedStatus_CheckedChanged);
            // 
            // textBoxChildGetsMedicineRegularlyWhich
            // 
            this.textBoxChildGetsMedicineRegularlyWhich.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxChildGetsMedicineRegularlyWhich.Enabled = false;
            this.textBoxChildGetsMedicineRegularlyWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxChildGetsMedicineRegularlyWhich.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxChildGetsMedicineRegularlyWhich.Location = new System.Drawing.Point(381, 8);
            this.textBoxChildGetsMedicineRegularlyWhich.MaxLength = 255;
            this.textBoxChildGetsMedicineRegularlyWhich.Name = "textBoxChildGetsMedicineRegularlyWhich";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxChildGetsMedicineRegularlyWhich, true);
            this.textBoxChildGetsMedicineRegularlyWhich.Size = new System.Drawing.Size(291, 19);
            this.textBoxChildGetsMedicineRegularlyWhich.TabIndex = 4;
            // 
            // labelChildGetsMedicineRegularlyWhich
            // 
            this.labelChildGetsMedicineRegularlyWhich.AutoSize = true;
            this.labelChildGetsMedicineRegularlyWhich.BackColor = System.Drawing.Color.Transparent;
            this.labelChildGetsMedicineRegularlyWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildGetsMedicineRegularlyWhich.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildGetsMedicineRegularlyWhich.Location = new System.Drawing.Point(280, 10);
            this.labelChildGetsMedicineRegularlyWhich.Name = "labelChildGetsMedicineRegularlyWhich";
            this.labelChildGetsMedicineRegularlyWhich.Size = new System.Drawing.Size(90, 12);
            this.labelChildGetsMedicineRegularlyWhich.TabIndex = 3;
            this.labelChildGetsMedicineRegularlyWhich.Text = "Hvis ja, hvilken";
            // 
            // checkBoxChildGetsMedicineRegularlyNo
            // 
            this.checkBoxChildGetsMedicineRegularlyNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildGetsMedicineRegularlyNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildGetsMedicineRegularlyNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildGetsMedicineRegularlyNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildGetsMedicineRegularlyNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildGetsMedicineRegularlyNo.Location = new System.Drawing.Point(240, 8);
            this.checkBoxChildGetsMedicineRegularlyNo.Name = "checkBoxChildGetsMedicineRegularlyNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildGetsMedicineRegularlyNo, true);
            this.checkBoxChildGetsMedicineRegularlyNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxChildGetsMedicineRegularlyNo.TabIndex = 2;
            this.checkBoxChildGetsMedicineRegularlyNo.Text = "Nej";
            this.checkBoxChildGetsMedicineRegularlyNo.UseVisualStyleBackColor = false;
            this.checkBoxChildGetsMedicineRegularlyNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildGetsMedicineRegularlyNo.CheckedChanged += new System.EventHandler(this.checkBoxChildGetsMedicineRegularly_CheckedChanged);
            // 
            // checkBoxChildGetsMedicineRegularlyYes
            // 
            this.checkBoxChildGetsMedicineRegularlyYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildGetsMedicineRegularlyYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildGetsMedicineRegularlyYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxChildGetsMedicineRegularlyYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxChildGetsMedicineRegularlyYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildGetsMedicineRegularlyYes.Location = new System.Drawing.Point(200, 8);
            this.checkBoxChildGetsMedicineRegularlyYes.Name = "checkBoxChildGetsMedicineRegularlyYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildGetsMedicineRegularlyYes, true);
            this.checkBoxChildGetsMedicineRegularlyYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxChildGetsMedicineRegularlyYes.TabIndex = 1;
            this.checkBoxChildGetsMedicineRegularlyYes.Text = "Ja";
            this.checkBoxChildGetsMedicineRegularlyYes.UseVisualStyleBackColor = false;
            this.checkBoxChildGetsMedicineRegularlyYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildGetsMedicineRegularlyYes.CheckedChanged += new System.EventHandler(this.checkBoxChildGetsMedicineRegularly_CheckedChanged);
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Location = new System.Drawing.Point(0, 64);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(680, 16);
            this.panel10.TabIndex = 43;
            // 
            // simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1
            // 
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Enabled = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.FourDigitYear = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Location = new System.Drawing.Point(488, 32);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Name = "simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1, true);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.TabIndex = 6;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2
            // 
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Enabled = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.FourDigitYear = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Location = new System.Drawing.Point(552, 32);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Name = "simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2, true);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.TabIndex = 7;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3
            // 
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Anchor = (System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Enabled = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.FourDigitYear = false;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Location = new System.Drawing.Point(616, 32);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Name = "simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3, true);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.TabIndex = 8;
            this.simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3.Value = new System.DateTime(0L);
            // 
            // labelChildGetsMedicineRegularly
            // 
            this.labelChildGetsMedicineRegularly.AutoSize = true;
            this.labelChildGetsMedicineRegularly.BackColor = System.Drawing.Color.Transparent;
            this.labelChildGetsMedicineRegularly.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildGetsMedicineRegularly.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildGetsMedicineRegularly.Location = new System.Drawing.Point(8, 8);
            this.labelChildGetsMedicineRegularly.Name = "labelChildGetsMedicineRegularly";
            this.labelChildGetsMedicineRegularly.Size = new System.Drawing.Size(188, 12);
            this.labelChildGetsMedicineRegularly.TabIndex = 0;
            this.labelChildGetsMedicineRegularly.Text = "Får barnet regelmæssig medicin ";
            // 
            // panel17
            // 
            this.panel17.Anchor = (System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right));
            this.panel17.BackColor = System.Drawing.Color.White;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.checkBoxRecreationSchemeYes);
            this.panel17.Controls.Add(this.textBoxRecreationSchemeWhich);
            this.panel17.Controls.Add(this.labelRecreationSchemeWhich);
            this.panel17.Controls.Add(this.labelChildRecreationScheme);
            this.panel17.Controls.Add(this.checkBoxRecreationSchemeNo);
            this.panel17.Location = new System.Drawing.Point(0, 16);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(680, 40);
            this.panel17.TabIndex = 1;
            // 
            // checkBoxRecreationSchemeYes
            // 
            this.checkBoxRecreationSchemeYes.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxRecreationSchemeYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxRecreationSchemeYes.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxRecreationSchemeYes.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxRecreationSchemeYes.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxRecreationSchemeYes.Location = new System.Drawing.Point(162, 14);
            this.checkBoxRecreationSchemeYes.Name = "checkBoxRecreationSchemeYes";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxRecreationSchemeYes, true);
            this.checkBoxRecreationSchemeYes.Size = new System.Drawing.Size(33, 16);
            this.checkBoxRecreationSchemeYes.TabIndex = 1;
            this.checkBoxRecreationSchemeYes.Text = "Ja";
            this.checkBoxRecreationSchemeYes.UseVisualStyleBackColor = false;
            this.checkBoxRecreationSchemeYes.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxRecreationSchemeYes.CheckedChanged += new System.EventHandler(this.checkBoxRecreationScheme_CheckedChanged);
            // 
            // textBoxRecreationSchemeWhich
            // 
            this.textBoxRecreationSchemeWhich.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxRecreationSchemeWhich.Enabled = false;
            this.textBoxRecreationSchemeWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.textBoxRecreationSchemeWhich.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxRecreationSchemeWhich.Location = new System.Drawing.Point(296, 13);
            this.textBoxRecreationSchemeWhich.MaxLength = 255;
            this.textBoxRecreationSchemeWhich.Name = "textBoxRecreationSchemeWhich";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxRecreationSchemeWhich, true);
            this.textBoxRecreationSchemeWhich.Size = new System.Drawing.Size(376, 19);
            this.textBoxRecreationSchemeWhich.TabIndex = 4;
            // 
            // labelRecreationSchemeWhich
            // 
            this.labelRecreationSchemeWhich.AutoSize = true;
            this.labelRecreationSchemeWhich.BackColor = System.Drawing.Color.Transparent;
            this.labelRecreationSchemeWhich.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelRecreationSchemeWhich.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelRecreationSchemeWhich.Location = new System.Drawing.Point(248, 16);
            this.labelRecreationSchemeWhich.Name = "labelRecreationSchemeWhich";
            this.labelRecreationSchemeWhich.Size = new System.Drawing.Size(46, 12);
            this.labelRecreationSchemeWhich.TabIndex = 3;
            this.labelRecreationSchemeWhich.Text = "Hvilken";
            // 
            // labelChildRecreationScheme
            // 
            this.labelChildRecreationScheme.AutoSize = true;
            this.labelChildRecreationScheme.BackColor = System.Drawing.Color.Transparent;
            this.labelChildRecreationScheme.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.labelChildRecreationScheme.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildRecreationScheme.Location = new System.Drawing.Point(8, 16);
            this.labelChildRecreationScheme.Name = "labelChildRecreationScheme";
            this.labelChildRecreationScheme.Size = new System.Drawing.Size(148, 12);
            this.labelChildRecreationScheme.TabIndex = 0;
            this.labelChildRecreationScheme.Text = "Går barnet i fritidsordning";
            // 
            // checkBoxRecreationSchemeNo
            // 
            this.checkBoxRecreationSchemeNo.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxRecreationSchemeNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxRecreationSchemeNo.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.checkBoxRecreationSchemeNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxRecreationSchemeNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxRecreationSchemeNo.Location = new System.Drawing.Point(200, 14);
            this.checkBoxRecreationSchemeNo.Name = "checkBoxRecreationSchemeNo";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxRecreationSchemeNo, true);
            this.checkBoxRecreationSchemeNo.Size = new System.Drawing.Size(38, 16);
            this.checkBoxRecreationSchemeNo.TabIndex = 2;
            this.checkBoxRecreationSchemeNo.Text = "Nej";
            this.checkBoxRecreationSchemeNo.UseVisualStyleBackColor = false;
            this.checkBoxRecreationSchemeNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxRecreationSchemeNo.CheckedChanged += new System.EventHandler(this.checkBoxRecreationScheme_CheckedChanged);
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataCreatedByValue);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataCreatedDateValue);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataChangedDateValue);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataChangedByValue);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataChangedBy);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataChangedDate);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataCreatedDate);
            this.panelBottom.Controls.Add(this.LabelSchoolBasicDataCreatedBy);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 560);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 40);
            this.panelBottom.TabIndex = 1;
            // 
            // LabelSchoolBasicDataCreatedByValue
            // 
            this.LabelSchoolBasicDataCreatedByValue.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataCreatedByValue.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataCreatedByValue.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataCreatedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataCreatedByValue.Location = new System.Drawing.Point(73, 16);
            this.LabelSchoolBasicDataCreatedByValue.Name = "LabelSchoolBasicDataCreatedByValue";
            this.LabelSchoolBasicDataCreatedByValue.Size = new System.Drawing.Size(35, 16);
            this.LabelSchoolBasicDataCreatedByValue.TabIndex = 1;
            this.LabelSchoolBasicDataCreatedByValue.Text = "XXXX";
            this.LabelSchoolBasicDataCreatedByValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelSchoolBasicDataCreatedDateValue
            // 
            this.LabelSchoolBasicDataCreatedDateValue.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataCreatedDateValue.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataCreatedDateValue.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataCreatedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataCreatedDateValue.Location = new System.Drawing.Point(188, 16);
            this.LabelSchoolBasicDataCreatedDateValue.Name = "LabelSchoolBasicDataCreatedDateValue";
            this.LabelSchoolBasicDataCreatedDateValue.Size = new System.Drawing.Size(77, 16);
            this.LabelSchoolBasicDataCreatedDateValue.TabIndex = 3;
            this.LabelSchoolBasicDataCreatedDateValue.Text = "DD-MM-YYYY";
            this.LabelSchoolBasicDataCreatedDateValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelSchoolBasicDataChangedDateValue
            // 
            this.LabelSchoolBasicDataChangedDateValue.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataChangedDateValue.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataChangedDateValue.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataChangedDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataChangedDateValue.Location = new System.Drawing.Point(503, 16);
            this.LabelSchoolBasicDataChangedDateValue.Name = "LabelSchoolBasicDataChangedDateValue";
            this.LabelSchoolBasicDataChangedDateValue.Size = new System.Drawing.Size(80, 16);
            this.LabelSchoolBasicDataChangedDateValue.TabIndex = 7;
            this.LabelSchoolBasicDataChangedDateValue.Text = "DD-MM-YYYY";
            this.LabelSchoolBasicDataChangedDateValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelSchoolBasicDataChangedByValue
            // 
            this.LabelSchoolBasicDataChangedByValue.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataChangedByValue.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataChangedByValue.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataChangedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataChangedByValue.Location = new System.Drawing.Point(334, 16);
            this.LabelSchoolBasicDataChangedByValue.Name = "LabelSchoolBasicDataChangedByValue";
            this.LabelSchoolBasicDataChangedByValue.Size = new System.Drawing.Size(35, 16);
            this.LabelSchoolBasicDataChangedByValue.TabIndex = 5;
            this.LabelSchoolBasicDataChangedByValue.Text = "YYYY";
            this.LabelSchoolBasicDataChangedByValue.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // LabelSchoolBasicDataChangedBy
            // 
            this.LabelSchoolBasicDataChangedBy.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataChangedBy.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataChangedBy.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataChangedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataChangedBy.Location = new System.Drawing.Point(275, 16);
            this.LabelSchoolBasicDataChangedBy.Name = "LabelSchoolBasicDataChangedBy";
            this.LabelSchoolBasicDataChangedBy.Size = new System.Drawing.Size(73, 16);
            this.LabelSchoolBasicDataChangedBy.TabIndex = 4;
            this.LabelSchoolBasicDataChangedBy.Text = "Ændret af";
            // 
            // LabelSchoolBasicDataChangedDate
            // 
            this.LabelSchoolBasicDataChangedDate.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataChangedDate.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataChangedDate.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataChangedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataChangedDate.Location = new System.Drawing.Point(376, 16);
            this.LabelSchoolBasicDataChangedDate.Name = "LabelSchoolBasicDataChangedDate";
            this.LabelSchoolBasicDataChangedDate.Size = new System.Drawing.Size(131, 16);
            this.LabelSchoolBasicDataChangedDate.TabIndex = 6;
            this.LabelSchoolBasicDataChangedDate.Text = "Seneste ændringsdato";
            // 
            // LabelSchoolBasicDataCreatedDate
            // 
            this.LabelSchoolBasicDataCreatedDate.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataCreatedDate.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataCreatedDate.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataCreatedDate.Location = new System.Drawing.Point(122, 16);
            this.LabelSchoolBasicDataCreatedDate.Name = "LabelSchoolBasicDataCreatedDate";
            this.LabelSchoolBasicDataCreatedDate.Size = new System.Drawing.Size(67, 16);
            this.LabelSchoolBasicDataCreatedDate.TabIndex = 2;
            this.LabelSchoolBasicDataCreatedDate.Text = "Opret dato";
            // 
            // LabelSchoolBasicDataCreatedBy
            // 
            this.LabelSchoolBasicDataCreatedBy.BackColor = System.Drawing.Color.Transparent;
            this.LabelSchoolBasicDataCreatedBy.Font = new System.Drawing.Font("Verdana", 7.0f, System.Drawing.FontStyle.Regular);
            this.LabelSchoolBasicDataCreatedBy.ForeColor = System.Drawing.Color.Black;
            this.LabelSchoolBasicDataCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelSchoolBasicDataCreatedBy.Location = new System.Drawing.Point(7, 16);
            this.LabelSchoolBasicDataCreatedBy.Name = "LabelSchoolBasicDataCreatedBy";
            this.LabelSchoolBasicDataCreatedBy.Size = new System.Drawing.Size(82, 16);
            this.LabelSchoolBasicDataCreatedBy.TabIndex = 0;
            this.LabelSchoolBasicDataCreatedBy.Text = "Oprettet af";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = (System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(584, 8);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 8;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlBasicSchoolData
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlBasicSchoolData";
            this.Size = new System.Drawing.Size(680, 600);
            this.panelTop.ResumeLayout(false);
            this.panelTop.PerformLayout();
            this.panelMid.ResumeLayout(false);
            this.panelEstablishingSchemaDetail.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel7.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            this.panel17.ResumeLayout(false);
            this.panel17.PerformLayout();
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        #region Controls Declaration

        #endregion

    }
}
