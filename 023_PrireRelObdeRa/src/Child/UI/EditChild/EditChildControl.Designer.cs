namespace PrireRel.ObdeRa.Child.UI.EditChild
{
  /// <summary>
  /// Summary description for EditChildControl.
  /// </summary>
  public partial class EditChildControl : System.Windows.Forms.UserControl
  {
    private void InitializeComponentPart4()
    {      
      // 
      // tabPageBelongs
      // 
      this.tabPageBelongs.Size = new System.Drawing.Size(856, 272);
      this.tabPageBelongs.TabIndex = 4;
      this.tabPageBelongs.Text = "Tilhører";
      this.tabPageBelongs.UseVisualStyleBackColor = true;
      // 
      // groupBoxSpareTimeCare
      // 
      this.groupBoxSpareTimeCare.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                  | System.Windows.Forms.AnchorStyles.Left)));
      this.groupBoxSpareTimeCare.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBoxSpareTimeCare.Controls.Add(this.CheckBoxYesNoAttendAfterSchoolClub);
      this.groupBoxSpareTimeCare.Controls.Add(this.textBoxAfterSchoolClubName);
      this.groupBoxSpareTimeCare.Controls.Add(this.label107);
      this.groupBoxSpareTimeCare.Controls.Add(this.label96);
      this.groupBoxSpareTimeCare.Location = new System.Drawing.Point(0, 193);
      this.groupBoxSpareTimeCare.Name = "groupBoxSpareTimeCare";
      this.groupBoxSpareTimeCare.Size = new System.Drawing.Size(360, 79);
      this.groupBoxSpareTimeCare.TabIndex = 13;
      this.groupBoxSpareTimeCare.TabStop = false;
      this.groupBoxSpareTimeCare.Text = "Fritidsordning";
      // 
      // CheckBoxYesNoAttendAfterSchoolClub
      // 
      this.CheckBoxYesNoAttendAfterSchoolClub.BackColor = System.Drawing.Color.FromArgb(((byte)(248)), ((byte)(254)), ((byte)(245)));
      this.CheckBoxYesNoAttendAfterSchoolClub.Location = new System.Drawing.Point(206, 22);
      this.CheckBoxYesNoAttendAfterSchoolClub.Name = "CheckBoxYesNoAttendAfterSchoolClub";
      this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoAttendAfterSchoolClub, true);
      this.CheckBoxYesNoAttendAfterSchoolClub.NullableBoolean = null;
      this.CheckBoxYesNoAttendAfterSchoolClub.NullableValue = null;
      this.CheckBoxYesNoAttendAfterSchoolClub.Size = new System.Drawing.Size(96, 17);
      this.CheckBoxYesNoAttendAfterSchoolClub.TabIndex = 61;
      this.CheckBoxYesNoAttendAfterSchoolClub.UseMorFarLabels = false;
      this.CheckBoxYesNoAttendAfterSchoolClub.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
      // 
      // textBoxAfterSchoolClubName
      // 
      this.textBoxAfterSchoolClubName.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxAfterSchoolClubName.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxAfterSchoolClubName.Location = new System.Drawing.Point(137, 45);
      this.textBoxAfterSchoolClubName.MaxLength = 50;
      this.textBoxAfterSchoolClubName.Name = "textBoxAfterSchoolClubName";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxAfterSchoolClubName, true);
      this.textBoxAfterSchoolClubName.Size = new System.Drawing.Size(217, 22);
      this.textBoxAfterSchoolClubName.TabIndex = 63;
      // 
      // label107
      // 
      this.label107.BackColor = System.Drawing.Color.Transparent;
      this.label107.Font = new System.Drawing.Font("Verdana", 7F);
      this.label107.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label107.Location = new System.Drawing.Point(7, 48);
      this.label107.Name = "label107";
      this.label107.Size = new System.Drawing.Size(120, 16);
      this.label107.TabIndex = 62;
      this.label107.Text = "Hvis ja, hvilken";
      // 
      // label96
      // 
      this.label96.BackColor = System.Drawing.Color.Transparent;
      this.label96.Font = new System.Drawing.Font("Verdana", 7F);
      this.label96.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label96.Location = new System.Drawing.Point(7, 24);
      this.label96.Name = "label96";
      this.label96.Size = new System.Drawing.Size(166, 19);
      this.label96.TabIndex = 2;
      this.label96.Text = "Går barnet i fritidsordning";
      // 
      // groupBoxSchool
      // 
      this.groupBoxSchool.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right)
                  | System.Windows.Forms.AnchorStyles.Bottom))));
      this.groupBoxSchool.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBoxSchool.Controls.Add(this.labelSchoolName);
      this.groupBoxSchool.Controls.Add(this.label58);
      this.groupBoxSchool.Controls.Add(this.labelClassLevel);
      this.groupBoxSchool.Controls.Add(this.labelClassTrack);
      this.groupBoxSchool.Controls.Add(this.label62);
      this.groupBoxSchool.Controls.Add(this.comboBoxHomeCounty);
      this.groupBoxSchool.Controls.Add(this.label63);
      this.groupBoxSchool.Controls.Add(this.label64);
      this.groupBoxSchool.Location = new System.Drawing.Point(360, 183);
      this.groupBoxSchool.Name = "groupBoxSchool";
      this.groupBoxSchool.Size = new System.Drawing.Size(496, 89);
      this.groupBoxSchool.TabIndex = 12;
      this.groupBoxSchool.TabStop = false;
      this.groupBoxSchool.Text = "Skole og kommune";
      // 
      // labelSchoolName
      // 
      this.labelSchoolName.BackColor = System.Drawing.Color.Transparent;
      this.labelSchoolName.Font = new System.Drawing.Font("Verdana", 7F);
      this.labelSchoolName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.labelSchoolName.Location = new System.Drawing.Point(88, 48);
      this.labelSchoolName.Name = "labelSchoolName";
      this.labelSchoolName.Size = new System.Drawing.Size(208, 16);
      this.labelSchoolName.TabIndex = 5;
      // 
      // label58
      // 
      this.label58.BackColor = System.Drawing.Color.Transparent;
      this.label58.Font = new System.Drawing.Font("Verdana", 7F);
      this.label58.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label58.Location = new System.Drawing.Point(13, 48);
      this.label58.Name = "label58";
      this.label58.Size = new System.Drawing.Size(68, 16);
      this.label58.TabIndex = 4;
      this.label58.Text = "Skole";
      // 
      // labelClassLevel
      // 
      this.labelClassLevel.BackColor = System.Drawing.Color.Transparent;
      this.labelClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
      this.labelClassLevel.ForeColor = System.Drawing.Color.FromArgb(((byte)(47)), ((byte)(89)), ((byte)(136)));
      this.labelClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.labelClassLevel.Location = new System.Drawing.Point(88, 64);
      this.labelClassLevel.Name = "labelClassLevel";
      this.labelClassLevel.Size = new System.Drawing.Size(40, 10);
      this.labelClassLevel.TabIndex = 6;
      // 
      // labelClassTrack
      // 
      this.labelClassTrack.BackColor = System.Drawing.Color.Transparent;
      this.labelClassTrack.Font = new System.Drawing.Font("Verdana", 7F);
      this.labelClassTrack.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.labelClassTrack.Location = new System.Drawing.Point(260, 64);
      this.labelClassTrack.Name = "labelClassTrack";
      this.labelClassTrack.Size = new System.Drawing.Size(36, 10);
      this.labelClassTrack.TabIndex = 7;
      this.labelClassTrack.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      // 
      // label62
      // 
      this.label62.BackColor = System.Drawing.Color.Transparent;
      this.label62.Font = new System.Drawing.Font("Verdana", 7F);
      this.label62.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label62.Location = new System.Drawing.Point(230, 64);
      this.label62.Name = "label62";
      this.label62.Size = new System.Drawing.Size(60, 20);
      this.label62.TabIndex = 8;
      this.label62.Text = "Spor";
      // 
      // comboBoxHomeCounty
      // 
      this.comboBoxHomeCounty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxHomeCounty.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxHomeCounty.ItemHeight = 14;
      this.comboBoxHomeCounty.Items.AddRange(new object[] {
            "Odd",
            "Even",
            "Any"});
      this.comboBoxHomeCounty.Location = new System.Drawing.Point(88, 24);
      this.comboBoxHomeCounty.MaxDropDownItems = 25;
      this.comboBoxHomeCounty.Name = "comboBoxHomeCounty";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxHomeCounty, true);
      this.comboBoxHomeCounty.Size = new System.Drawing.Size(208, 19);
      this.comboBoxHomeCounty.TabIndex = 1;
      // 
      // label63
      // 
      this.label63.BackColor = System.Drawing.Color.Transparent;
      this.label63.Font = new System.Drawing.Font("Verdana", 7F);
      this.label63.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label63.Location = new System.Drawing.Point(13, 64);
      this.label63.Name = "label63";
      this.label63.Size = new System.Drawing.Size(68, 20);
      this.label63.TabIndex = 2;
      this.label63.Text = "Klassetrin";
      // 
      // label64
      // 
      this.label64.BackColor = System.Drawing.Color.Transparent;
      this.label64.Font = new System.Drawing.Font("Verdana", 7F);
      this.label64.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label64.Location = new System.Drawing.Point(13, 24);
      this.label64.Name = "label64";
      this.label64.Size = new System.Drawing.Size(40, 16);
      this.label64.TabIndex = 0;
      this.label64.Text = "Bopæl";
      // 
      // groupBoxOtherPeople
      // 
      this.groupBoxOtherPeople.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.groupBoxOtherPeople.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBoxOtherPeople.Controls.Add(this.textBoxOtherPartner3);
      this.groupBoxOtherPeople.Controls.Add(this.textBoxOtherPartner2);
      this.groupBoxOtherPeople.Controls.Add(this.textBoxOtherPartner1);
      this.groupBoxOtherPeople.Controls.Add(this.label55);
      this.groupBoxOtherPeople.Controls.Add(this.label56);
      this.groupBoxOtherPeople.Controls.Add(this.label57);
      this.groupBoxOtherPeople.Controls.Add(this.textBoxIntepreterName);
      this.groupBoxOtherPeople.Controls.Add(this.label61);
      this.groupBoxOtherPeople.Controls.Add(this.textBoxCaseWorkerName);
      this.groupBoxOtherPeople.Controls.Add(this.label60);
      this.groupBoxOtherPeople.Controls.Add(this.textBoxPhysician);
      this.groupBoxOtherPeople.Controls.Add(this.label59);
      this.groupBoxOtherPeople.Location = new System.Drawing.Point(360, 0);
      this.groupBoxOtherPeople.Name = "groupBoxOtherPeople";
      this.groupBoxOtherPeople.Size = new System.Drawing.Size(496, 201);
      this.groupBoxOtherPeople.TabIndex = 3;
      this.groupBoxOtherPeople.TabStop = false;
      this.groupBoxOtherPeople.Text = "Samarbejdspartnere";
      // 
      // textBoxOtherPartner3
      // 
      this.textBoxOtherPartner3.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxOtherPartner3.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxOtherPartner3.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxOtherPartner3.Location = new System.Drawing.Point(120, 159);
      this.textBoxOtherPartner3.MaxLength = 255;
      this.textBoxOtherPartner3.Name = "textBoxOtherPartner3";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxOtherPartner3, true);
      this.textBoxOtherPartner3.Size = new System.Drawing.Size(356, 22);
      this.textBoxOtherPartner3.TabIndex = 11;
      // 
      // textBoxOtherPartner2
      // 
      this.textBoxOtherPartner2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxOtherPartner2.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxOtherPartner2.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxOtherPartner2.Location = new System.Drawing.Point(120, 135);
      this.textBoxOtherPartner2.MaxLength = 255;
      this.textBoxOtherPartner2.Name = "textBoxOtherPartner2";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxOtherPartner2, true);
      this.textBoxOtherPartner2.Size = new System.Drawing.Size(356, 22);
      this.textBoxOtherPartner2.TabIndex = 9;
      // 
      // textBoxOtherPartner1
      // 
      this.textBoxOtherPartner1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxOtherPartner1.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxOtherPartner1.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxOtherPartner1.Location = new System.Drawing.Point(120, 111);
      this.textBoxOtherPartner1.MaxLength = 255;
      this.textBoxOtherPartner1.Name = "textBoxOtherPartner1";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxOtherPartner1, true);
      this.textBoxOtherPartner1.Size = new System.Drawing.Size(356, 22);
      this.textBoxOtherPartner1.TabIndex = 7;
      // 
      // label55
      // 
      this.label55.BackColor = System.Drawing.Color.Transparent;
      this.label55.Font = new System.Drawing.Font("Verdana", 7F);
      this.label55.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label55.Location = new System.Drawing.Point(16, 160);
      this.label55.Name = "label55";
      this.label55.Size = new System.Drawing.Size(96, 16);
      this.label55.TabIndex = 10;
      this.label55.Text = "Andre";
      // 
      // label56
      // 
      this.label56.BackColor = System.Drawing.Color.Transparent;
      this.label56.Font = new System.Drawing.Font("Verdana", 7F);
      this.label56.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label56.Location = new System.Drawing.Point(16, 136);
      this.label56.Name = "label56";
      this.label56.Size = new System.Drawing.Size(96, 16);
      this.label56.TabIndex = 8;
      this.label56.Text = "Andre";
      // 
      // label57
      // 
      this.label57.BackColor = System.Drawing.Color.Transparent;
      this.label57.Font = new System.Drawing.Font("Verdana", 7F);
      this.label57.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label57.Location = new System.Drawing.Point(16, 112);
      this.label57.Name = "label57";
      this.label57.Size = new System.Drawing.Size(96, 16);
      this.label57.TabIndex = 6;
      this.label57.Text = "Andre";
      // 
      // textBoxIntepreterName
      // 
      this.textBoxIntepreterName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxIntepreterName.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxIntepreterName.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxIntepreterName.Location = new System.Drawing.Point(120, 77);
      this.textBoxIntepreterName.MaxLength = 255;
      this.textBoxIntepreterName.Name = "textBoxIntepreterName";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxIntepreterName, true);
      this.textBoxIntepreterName.Size = new System.Drawing.Size(356, 22);
      this.textBoxIntepreterName.TabIndex = 5;
      // 
      // label61
      // 
      this.label61.BackColor = System.Drawing.Color.Transparent;
      this.label61.Font = new System.Drawing.Font("Verdana", 7F);
      this.label61.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label61.Location = new System.Drawing.Point(16, 77);
      this.label61.Name = "label61";
      this.label61.Size = new System.Drawing.Size(96, 16);
      this.label61.TabIndex = 4;
      this.label61.Text = "Tolk";
      // 
      // textBoxCaseWorkerName
      // 
      this.textBoxCaseWorkerName.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxCaseWorkerName.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxCaseWorkerName.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxCaseWorkerName.Location = new System.Drawing.Point(120, 54);
      this.textBoxCaseWorkerName.MaxLength = 255;
      this.textBoxCaseWorkerName.Name = "textBoxCaseWorkerName";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxCaseWorkerName, true);
      this.textBoxCaseWorkerName.Size = new System.Drawing.Size(356, 22);
      this.textBoxCaseWorkerName.TabIndex = 3;
      // 
      // label60
      // 
      this.label60.BackColor = System.Drawing.Color.Transparent;
      this.label60.Font = new System.Drawing.Font("Verdana", 7F);
      this.label60.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label60.Location = new System.Drawing.Point(16, 54);
      this.label60.Name = "label60";
      this.label60.Size = new System.Drawing.Size(96, 16);
      this.label60.TabIndex = 2;
      this.label60.Text = "Sagsbehandler";
      // 
      // textBoxPhysician
      // 
      this.textBoxPhysician.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.textBoxPhysician.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxPhysician.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxPhysician.Location = new System.Drawing.Point(120, 32);
      this.textBoxPhysician.MaxLength = 255;
      this.textBoxPhysician.Name = "textBoxPhysician";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxPhysician, true);
      this.textBoxPhysician.Size = new System.Drawing.Size(356, 22);
      this.textBoxPhysician.TabIndex = 1;
      // 
      // label59
      // 
      this.label59.BackColor = System.Drawing.Color.Transparent;
      this.label59.Font = new System.Drawing.Font("Verdana", 7F);
      this.label59.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label59.Location = new System.Drawing.Point(16, 32);
      this.label59.Name = "label59";
      this.label59.Size = new System.Drawing.Size(96, 16);
      this.label59.TabIndex = 0;
      this.label59.Text = "Egen læge";
      // 
      // groupBoxInstitution
      // 
      this.groupBoxInstitution.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBoxInstitution.Controls.Add(this.labelInstitutionName);
      this.groupBoxInstitution.Controls.Add(this.labelInstitutionType);
      this.groupBoxInstitution.Controls.Add(this.textBoxOtherDayCare);
      this.groupBoxInstitution.Controls.Add(this.label66);
      this.groupBoxInstitution.Controls.Add(this.label94);
      this.groupBoxInstitution.Controls.Add(this.choiceDayCareOffer);
      this.groupBoxInstitution.Controls.Add(this.label65);
      this.groupBoxInstitution.Controls.Add(this.textBoxInstitutionName);
      this.groupBoxInstitution.Controls.Add(this.label93);
      this.groupBoxInstitution.Controls.Add(this.label70);
      this.groupBoxInstitution.Controls.Add(this.label67);
      this.groupBoxInstitution.Controls.Add(this.label68);
      this.groupBoxInstitution.Controls.Add(this.label69);
      this.groupBoxInstitution.Controls.Add(this.textBoxInDayCareStartMonth);
      this.groupBoxInstitution.Controls.Add(this.textBoxInDayCareStartYear);
      this.groupBoxInstitution.Controls.Add(this.checkBoxInDayCare);
      this.groupBoxInstitution.Location = new System.Drawing.Point(0, 0);
      this.groupBoxInstitution.Name = "groupBoxInstitution";
      this.groupBoxInstitution.Size = new System.Drawing.Size(360, 211);
      this.groupBoxInstitution.TabIndex = 2;
      this.groupBoxInstitution.TabStop = false;
      this.groupBoxInstitution.Text = "Pasning / Institution";
      // 
      // labelInstitutionName
      // 
      this.labelInstitutionName.BackColor = System.Drawing.Color.Transparent;
      this.labelInstitutionName.Font = new System.Drawing.Font("Verdana", 7F);
      this.labelInstitutionName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.labelInstitutionName.Location = new System.Drawing.Point(297, 103);
      this.labelInstitutionName.Name = "labelInstitutionName";
      this.labelInstitutionName.Size = new System.Drawing.Size(199, 16);
      this.labelInstitutionName.TabIndex = 7;
      this.labelInstitutionName.Text = "VALUE";
      this.labelInstitutionName.Visible = false;
      // 
      // labelInstitutionType
      // 
      this.labelInstitutionType.BackColor = System.Drawing.Color.Transparent;
      this.labelInstitutionType.Font = new System.Drawing.Font("Verdana", 7F);
      this.labelInstitutionType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.labelInstitutionType.Location = new System.Drawing.Point(297, 123);
      this.labelInstitutionType.Name = "labelInstitutionType";
      this.labelInstitutionType.Size = new System.Drawing.Size(199, 16);
      this.labelInstitutionType.TabIndex = 9;
      this.labelInstitutionType.Text = "VALUE";
      this.labelInstitutionType.Visible = false;
      // 
      // textBoxOtherDayCare
      // 
      this.textBoxOtherDayCare.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxOtherDayCare.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxOtherDayCare.Location = new System.Drawing.Point(137, 170);
      this.textBoxOtherDayCare.MaxLength = 50;
      this.textBoxOtherDayCare.Name = "textBoxOtherDayCare";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxOtherDayCare, true);
      this.textBoxOtherDayCare.Size = new System.Drawing.Size(217, 22);
      this.textBoxOtherDayCare.TabIndex = 50;
      // 
      // label66
      // 
      this.label66.BackColor = System.Drawing.Color.Transparent;
      this.label66.Font = new System.Drawing.Font("Verdana", 7F);
      this.label66.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label66.Location = new System.Drawing.Point(258, 103);
      this.label66.Name = "label66";
      this.label66.Size = new System.Drawing.Size(120, 16);
      this.label66.TabIndex = 6;
      this.label66.Text = "Institution";
      this.label66.Visible = false;
      // 
      // label94
      // 
      this.label94.BackColor = System.Drawing.Color.Transparent;
      this.label94.Font = new System.Drawing.Font("Verdana", 7F);
      this.label94.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label94.Location = new System.Drawing.Point(7, 102);
      this.label94.Name = "label94";
      this.label94.Size = new System.Drawing.Size(120, 16);
      this.label94.TabIndex = 52;
      this.label94.Text = "Pasningstilbud";
      // 
      // choiceDayCareOffer
      // 
      this.choiceDayCareOffer.AutoSize = true;
      this.choiceDayCareOffer.BackColor = System.Drawing.Color.FromArgb(((byte)(248)), ((byte)(254)), ((byte)(245)));
      this.choiceDayCareOffer.Choice1Label = "Vuggestue";
      this.choiceDayCareOffer.Choice2Label = "Dagpleje";
      this.choiceDayCareOffer.Choice3Label = "Børnehave";
      this.choiceDayCareOffer.Choice4Label = "Anden";
      this.choiceDayCareOffer.Location = new System.Drawing.Point(137, 100);
      this.choiceDayCareOffer.Name = "choiceDayCareOffer";
      this.guiWatcher1.SetNotifyOnChange(this.choiceDayCareOffer, true);
      this.choiceDayCareOffer.Size = new System.Drawing.Size(108, 69);
      this.choiceDayCareOffer.TabIndex = 40;
      this.choiceDayCareOffer.Value = null;
      // 
      // label65
      // 
      this.label65.BackColor = System.Drawing.Color.Transparent;
      this.label65.Font = new System.Drawing.Font("Verdana", 7F);
      this.label65.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label65.Location = new System.Drawing.Point(258, 122);
      this.label65.Name = "label65";
      this.label65.Size = new System.Drawing.Size(120, 16);
      this.label65.TabIndex = 8;
      this.label65.Text = "Institutions type";
      this.label65.Visible = false;
      // 
      // textBoxInstitutionName
      // 
      this.textBoxInstitutionName.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxInstitutionName.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.textBoxInstitutionName.Location = new System.Drawing.Point(137, 76);
      this.textBoxInstitutionName.MaxLength = 50;
      this.textBoxInstitutionName.Name = "textBoxInstitutionName";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxInstitutionName, true);
      this.textBoxInstitutionName.Size = new System.Drawing.Size(215, 22);
      this.textBoxInstitutionName.TabIndex = 6;
      // 
      // label93
      // 
      this.label93.BackColor = System.Drawing.Color.Transparent;
      this.label93.Font = new System.Drawing.Font("Verdana", 7F);
      this.label93.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label93.Location = new System.Drawing.Point(7, 77);
      this.label93.Name = "label93";
      this.label93.Size = new System.Drawing.Size(110, 19);
      this.label93.TabIndex = 13;
      this.label93.Text = "Navn på institution";
      // 
      // label70
      // 
      this.label70.BackColor = System.Drawing.Color.Transparent;
      this.label70.Font = new System.Drawing.Font("Verdana", 7F);
      this.label70.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label70.Location = new System.Drawing.Point(7, 51);
      this.label70.Name = "label70";
      this.label70.Size = new System.Drawing.Size(226, 19);
      this.label70.TabIndex = 1;
      this.label70.Text = "Barnets alder når pasning påbegyndes";
      // 
      // label67
      // 
      this.label67.BackColor = System.Drawing.Color.Transparent;
      this.label67.Font = new System.Drawing.Font("Verdana", 7F);
      this.label67.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label67.Location = new System.Drawing.Point(9, 172);
      this.label67.Name = "label67";
      this.label67.Size = new System.Drawing.Size(120, 16);
      this.label67.TabIndex = 10;
      this.label67.Text = "Anden pasningsform";
      // 
      // label68
      // 
      this.label68.BackColor = System.Drawing.Color.Transparent;
      this.label68.Font = new System.Drawing.Font("Verdana", 7F);
      this.label68.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label68.Location = new System.Drawing.Point(288, 51);
      this.label68.Name = "label68";
      this.label68.Size = new System.Drawing.Size(28, 16);
      this.label68.TabIndex = 4;
      this.label68.Text = "Mdr.";
      this.label68.TextAlign = System.Drawing.ContentAlignment.TopRight;
      // 
      // label69
      // 
      this.label69.BackColor = System.Drawing.Color.Transparent;
      this.label69.Font = new System.Drawing.Font("Verdana", 7F);
      this.label69.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label69.Location = new System.Drawing.Point(223, 51);
      this.label69.Name = "label69";
      this.label69.Size = new System.Drawing.Size(28, 16);
      this.label69.TabIndex = 2;
      this.label69.Text = "År";
      this.label69.TextAlign = System.Drawing.ContentAlignment.TopRight;
      // 
      // textBoxInDayCareStartMonth
      // 
      this.textBoxInDayCareStartMonth.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxInDayCareStartMonth.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.guiValidator1.SetIsNumber(this.textBoxInDayCareStartMonth, true);
      this.textBoxInDayCareStartMonth.Location = new System.Drawing.Point(320, 49);
      this.textBoxInDayCareStartMonth.MaxLength = 2;
      this.textBoxInDayCareStartMonth.Name = "textBoxInDayCareStartMonth";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxInDayCareStartMonth, true);
      this.textBoxInDayCareStartMonth.Size = new System.Drawing.Size(32, 22);
      this.textBoxInDayCareStartMonth.TabIndex = 5;
      // 
      // textBoxInDayCareStartYear
      // 
      this.textBoxInDayCareStartYear.Font = new System.Drawing.Font("Verdana", 7F);
      this.textBoxInDayCareStartYear.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.guiValidator1.SetIsNumber(this.textBoxInDayCareStartYear, true);
      this.textBoxInDayCareStartYear.Location = new System.Drawing.Point(255, 49);
      this.textBoxInDayCareStartYear.MaxLength = 2;
      this.textBoxInDayCareStartYear.Name = "textBoxInDayCareStartYear";
      this.guiWatcher1.SetNotifyOnChange(this.textBoxInDayCareStartYear, true);
      this.textBoxInDayCareStartYear.Size = new System.Drawing.Size(32, 22);
      this.textBoxInDayCareStartYear.TabIndex = 3;
      // 
      // checkBoxInDayCare
      // 
      this.checkBoxInDayCare.BackColor = System.Drawing.Color.Transparent;
      this.checkBoxInDayCare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.checkBoxInDayCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      this.checkBoxInDayCare.Font = new System.Drawing.Font("Verdana", 7F);
      this.checkBoxInDayCare.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.checkBoxInDayCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.checkBoxInDayCare.Location = new System.Drawing.Point(5, 21);
      this.checkBoxInDayCare.Name = "checkBoxInDayCare";
      this.guiWatcher1.SetNotifyOnChange(this.checkBoxInDayCare, true);
      this.checkBoxInDayCare.Size = new System.Drawing.Size(212, 30);
      this.checkBoxInDayCare.TabIndex = 0;
      this.checkBoxInDayCare.Text = "Skrevet op til pasningstilbud";
      this.checkBoxInDayCare.UseVisualStyleBackColor = false;
      this.checkBoxInDayCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
      // 
      // tabPageHealthcare
      // 
      this.tabPageHealthcare.Controls.Add(this.groupBox12);
      this.tabPageHealthcare.Controls.Add(this.groupBox11);
      this.tabPageHealthcare.Location = new System.Drawing.Point(4, 25);
      this.tabPageHealthcare.Name = "tabPageHealthcare";
      this.tabPageHealthcare.Size = new System.Drawing.Size(856, 272);
      this.tabPageHealthcare.TabIndex = 5;
      this.tabPageHealthcare.Text = "Sundhedsplejen";
      this.tabPageHealthcare.UseVisualStyleBackColor = true;
      // 
      // groupBox12
      // 
      this.groupBox12.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBox12.Controls.Add(this.panelAssociatedGroups);
      this.groupBox12.Dock = System.Windows.Forms.DockStyle.Fill;
      this.groupBox12.Location = new System.Drawing.Point(320, 0);
      this.groupBox12.Name = "groupBox12";
      this.groupBox12.Size = new System.Drawing.Size(536, 272);
      this.groupBox12.TabIndex = 18;
      this.groupBox12.TabStop = false;
      this.groupBox12.Text = "Tilknyttet";
      // 
      // panelAssociatedGroups
      // 
      this.panelAssociatedGroups.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                  | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.panelAssociatedGroups.BackColor = System.Drawing.Color.White;
      this.panelAssociatedGroups.Location = new System.Drawing.Point(8, 24);
      this.panelAssociatedGroups.Name = "panelAssociatedGroups";
      this.panelAssociatedGroups.Size = new System.Drawing.Size(520, 240);
      this.panelAssociatedGroups.TabIndex = 0;
      // 
      // groupBox11
      // 
      this.groupBox11.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBox11.Controls.Add(this.comboBoxSecondaryHealthcarePerson);
      this.groupBox11.Controls.Add(this.panel19);
      this.groupBox11.Controls.Add(this.checkBoxOpenHouse);
      this.groupBox11.Controls.Add(this.comboBoxLocalArea);
      this.groupBox11.Controls.Add(this.checkBoxDistrictLocked);
      this.groupBox11.Controls.Add(this.comboBoxDistrict);
      this.groupBox11.Controls.Add(this.comboBoxPhysioTherapist);
      this.groupBox11.Controls.Add(this.comboBoxAssocPhysician);
      this.groupBox11.Controls.Add(this.comboBoxHealthcarePerson);
      this.groupBox11.Controls.Add(this.label97);
      this.groupBox11.Controls.Add(this.label98);
      this.groupBox11.Controls.Add(this.label99);
      this.groupBox11.Controls.Add(this.label100);
      this.groupBox11.Controls.Add(this.label101);
      this.groupBox11.Controls.Add(this.label76);
      this.groupBox11.Dock = System.Windows.Forms.DockStyle.Left;
      this.groupBox11.Location = new System.Drawing.Point(0, 0);
      this.groupBox11.Name = "groupBox11";
      this.groupBox11.Size = new System.Drawing.Size(320, 272);
      this.groupBox11.TabIndex = 17;
      this.groupBox11.TabStop = false;
      this.groupBox11.Text = "Fagpersoner";
      // 
      // comboBoxSecondaryHealthcarePerson
      // 
      this.comboBoxSecondaryHealthcarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxSecondaryHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxSecondaryHealthcarePerson.ItemHeight = 14;
      this.comboBoxSecondaryHealthcarePerson.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxSecondaryHealthcarePerson.Location = new System.Drawing.Point(120, 111);
      this.comboBoxSecondaryHealthcarePerson.MaxDropDownItems = 25;
      this.comboBoxSecondaryHealthcarePerson.Name = "comboBoxSecondaryHealthcarePerson";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxSecondaryHealthcarePerson, true);
      this.comboBoxSecondaryHealthcarePerson.Size = new System.Drawing.Size(136, 19);
      this.comboBoxSecondaryHealthcarePerson.TabIndex = 5;
      // 
      // panel19
      // 
      this.panel19.BackColor = System.Drawing.Color.FromArgb(((byte)(89)), ((byte)(216)), ((byte)(128)));
      this.panel19.BorderColor = System.Drawing.Color.FromArgb(((byte)(89)), ((byte)(216)), ((byte)(128)));
      this.panel19.Location = new System.Drawing.Point(11, 196);
      this.panel19.Name = "panel19";
      this.panel19.Size = new System.Drawing.Size(300, 1);
      this.panel19.TabIndex = 54;
      // 
      // checkBoxOpenHouse
      // 
      this.checkBoxOpenHouse.BackColor = System.Drawing.Color.Transparent;
      this.checkBoxOpenHouse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.checkBoxOpenHouse.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      this.checkBoxOpenHouse.Font = new System.Drawing.Font("Verdana", 7F);
      this.checkBoxOpenHouse.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.checkBoxOpenHouse.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.checkBoxOpenHouse.Location = new System.Drawing.Point(8, 210);
      this.checkBoxOpenHouse.Name = "checkBoxOpenHouse";
      this.guiWatcher1.SetNotifyOnChange(this.checkBoxOpenHouse, true);
      this.checkBoxOpenHouse.Size = new System.Drawing.Size(124, 24);
      this.checkBoxOpenHouse.TabIndex = 8;
      this.checkBoxOpenHouse.Text = "Deltaget i Åbent hus";
      this.checkBoxOpenHouse.UseVisualStyleBackColor = false;
      this.checkBoxOpenHouse.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
      // 
      // comboBoxLocalArea
      // 
      this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxLocalArea.ItemHeight = 14;
      this.comboBoxLocalArea.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxLocalArea.Location = new System.Drawing.Point(120, 28);
      this.comboBoxLocalArea.MaxDropDownItems = 25;
      this.comboBoxLocalArea.Name = "comboBoxLocalArea";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
      this.comboBoxLocalArea.Size = new System.Drawing.Size(136, 19);
      this.comboBoxLocalArea.TabIndex = 1;
      // 
      // checkBoxDistrictLocked
      // 
      this.checkBoxDistrictLocked.BackColor = System.Drawing.Color.Transparent;
      this.checkBoxDistrictLocked.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.checkBoxDistrictLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
      this.checkBoxDistrictLocked.Font = new System.Drawing.Font("Verdana", 7F);
      this.checkBoxDistrictLocked.ForeColor = System.Drawing.Color.FromArgb(((byte)(0)), ((byte)(0)), ((byte)(0)));
      this.checkBoxDistrictLocked.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.checkBoxDistrictLocked.Location = new System.Drawing.Point(262, 24);
      this.checkBoxDistrictLocked.Name = "checkBoxDistrictLocked";
      this.guiWatcher1.SetNotifyOnChange(this.checkBoxDistrictLocked, true);
      this.checkBoxDistrictLocked.Size = new System.Drawing.Size(44, 24);
      this.checkBoxDistrictLocked.TabIndex = 2;
      this.checkBoxDistrictLocked.Text = "Låst";
      this.checkBoxDistrictLocked.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
      this.checkBoxDistrictLocked.UseVisualStyleBackColor = false;
      this.checkBoxDistrictLocked.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
      // 
      // comboBoxDistrict
      // 
      this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxDistrict.ItemHeight = 14;
      this.comboBoxDistrict.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxDistrict.Location = new System.Drawing.Point(120, 56);
      this.comboBoxDistrict.MaxDropDownItems = 25;
      this.comboBoxDistrict.Name = "comboBoxDistrict";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrict, true);
      this.comboBoxDistrict.Size = new System.Drawing.Size(136, 19);
      this.comboBoxDistrict.TabIndex = 3;
      // 
      // comboBoxPhysioTherapist
      // 
      this.comboBoxPhysioTherapist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxPhysioTherapist.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxPhysioTherapist.ItemHeight = 14;
      this.comboBoxPhysioTherapist.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxPhysioTherapist.Location = new System.Drawing.Point(120, 164);
      this.comboBoxPhysioTherapist.MaxDropDownItems = 25;
      this.comboBoxPhysioTherapist.Name = "comboBoxPhysioTherapist";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxPhysioTherapist, true);
      this.comboBoxPhysioTherapist.Size = new System.Drawing.Size(136, 19);
      this.comboBoxPhysioTherapist.TabIndex = 7;
      // 
      // comboBoxAssocPhysician
      // 
      this.comboBoxAssocPhysician.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxAssocPhysician.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxAssocPhysician.ItemHeight = 14;
      this.comboBoxAssocPhysician.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxAssocPhysician.Location = new System.Drawing.Point(120, 138);
      this.comboBoxAssocPhysician.MaxDropDownItems = 25;
      this.comboBoxAssocPhysician.Name = "comboBoxAssocPhysician";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxAssocPhysician, true);
      this.comboBoxAssocPhysician.Size = new System.Drawing.Size(136, 19);
      this.comboBoxAssocPhysician.TabIndex = 6;
      // 
      // comboBoxHealthcarePerson
      // 
      this.comboBoxHealthcarePerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.comboBoxHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
      this.comboBoxHealthcarePerson.ItemHeight = 14;
      this.comboBoxHealthcarePerson.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
      this.comboBoxHealthcarePerson.Location = new System.Drawing.Point(120, 84);
      this.comboBoxHealthcarePerson.MaxDropDownItems = 25;
      this.comboBoxHealthcarePerson.Name = "comboBoxHealthcarePerson";
      this.guiWatcher1.SetNotifyOnChange(this.comboBoxHealthcarePerson, true);
      this.comboBoxHealthcarePerson.Size = new System.Drawing.Size(136, 19);
      this.comboBoxHealthcarePerson.TabIndex = 4;
      // 
      // label97
      // 
      this.label97.BackColor = System.Drawing.Color.Transparent;
      this.label97.Font = new System.Drawing.Font("Verdana", 7F);
      this.label97.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label97.Location = new System.Drawing.Point(8, 32);
      this.label97.Name = "label97";
      this.label97.Size = new System.Drawing.Size(80, 16);
      this.label97.TabIndex = 41;
      this.label97.Text = "Lokalområde";
      // 
      // label98
      // 
      this.label98.BackColor = System.Drawing.Color.Transparent;
      this.label98.Font = new System.Drawing.Font("Verdana", 7F);
      this.label98.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label98.Location = new System.Drawing.Point(8, 58);
      this.label98.Name = "label98";
      this.label98.Size = new System.Drawing.Size(80, 16);
      this.label98.TabIndex = 37;
      this.label98.Text = "Distrikt";
      // 
      // label99
      // 
      this.label99.BackColor = System.Drawing.Color.Transparent;
      this.label99.Font = new System.Drawing.Font("Verdana", 7F);
      this.label99.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label99.Location = new System.Drawing.Point(8, 166);
      this.label99.Name = "label99";
      this.label99.Size = new System.Drawing.Size(96, 16);
      this.label99.TabIndex = 3;
      this.label99.Text = "Fysioterapeut";
      // 
      // label100
      // 
      this.label100.BackColor = System.Drawing.Color.Transparent;
      this.label100.Font = new System.Drawing.Font("Verdana", 7F);
      this.label100.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label100.Location = new System.Drawing.Point(8, 140);
      this.label100.Name = "label100";
      this.label100.Size = new System.Drawing.Size(101, 16);
      this.label100.TabIndex = 2;
      this.label100.Text = "Børn- og ungelæge";
      // 
      // label101
      // 
      this.label101.BackColor = System.Drawing.Color.Transparent;
      this.label101.Font = new System.Drawing.Font("Verdana", 7F);
      this.label101.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label101.Location = new System.Drawing.Point(8, 88);
      this.label101.Name = "label101";
      this.label101.Size = new System.Drawing.Size(118, 16);
      this.label101.TabIndex = 1;
      this.label101.Text = "Prim. sundhedspl.";
      // 
      // label76
      // 
      this.label76.BackColor = System.Drawing.Color.Transparent;
      this.label76.Font = new System.Drawing.Font("Verdana", 7F);
      this.label76.ImeMode = System.Windows.Forms.ImeMode.NoControl;
      this.label76.Location = new System.Drawing.Point(8, 115);
      this.label76.Name = "label76";
      this.label76.Size = new System.Drawing.Size(118, 16);
      this.label76.TabIndex = 56;
      this.label76.Text = "Sek. sundhedspl.";
      // 
      // tabPageAdministration
      // 
      this.tabPageAdministration.Controls.Add(this.groupBoxAdministrationSecondaryAddress);
      this.tabPageAdministration.Controls.Add(this.groupBoxAdministrationDKAL);
      this.tabPageAdministration.Controls.Add(this.groupBoxAdministrationPreferredTime);
      this.tabPageAdministration.Controls.Add(this.groupBoxAdministrationStatus);
      this.tabPageAdministration.Location = new System.Drawing.Point(4, 25);
      this.tabPageAdministration.Name = "tabPageAdministration";
      this.tabPageAdministration.Size = new System.Drawing.Size(856, 272);
      this.tabPageAdministration.TabIndex = 6;
      this.tabPageAdministration.Text = "Administration";
      this.tabPageAdministration.UseVisualStyleBackColor = true;
      // 
      // groupBoxAdministrationSecondaryAddress
      // 
      this.groupBoxAdministrationSecondaryAddress.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                  | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      this.groupBoxAdministrationSecondaryAddress.BackColor = System.Drawing.Color.FromArgb(((byte)(242)), ((byte)(248)), ((byte)(253)));
      this.groupBoxAdministrationSecondaryAddress.Controls.Add(this.textBoxSecondaryZipCode);
    }
  }
}
