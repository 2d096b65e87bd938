/*
 * Configures the fertility, parenthood, network, housing and risk-factor group boxes, registering
 * inputs with guiWatcher1 and numeric checks with guiValidator1.
 */
using System.Collections.Generic;
using System.Net.Http.Headers;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    using System.Drawing;

    public partial class EditChildControl : System.Windows.Forms.UserControl
    {
        private void InitializeComponentPart3()
        {
            // groupBoxSpecialInformationFertility
            // 
            this.groupBoxSpecialInformationFertility.Controls.Add(this.checkBoxAdopted);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.checkBoxFosterChild);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label41);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label42);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label43);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.CheckBoxYesNoFertilityTreatment);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.CheckBoxYesNoProblemsDuringPregnancy);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label44);
            this.groupBoxSpecialInformationFertility.Location = new System.Drawing.Point(1, 97);
            this.groupBoxSpecialInformationFertility.Name = "groupBoxSpecialInformationFertility";
            this.groupBoxSpecialInformationFertility.Size = new System.Drawing.Size(360, 173);
            this.groupBoxSpecialInformationFertility.TabIndex = 6;
            this.groupBoxSpecialInformationFertility.TabStop = false;
            this.groupBoxSpecialInformationFertility.Text = "Fertilitet m.v.";
            // 
            // textBoxAdoptionAgeMonths
            // 
            this.textBoxAdoptionAgeMonths.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAdoptionAgeMonths.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxAdoptionAgeMonths, true);
            this.guiValidator1.SetIsNumber(this.textBoxAdoptionAgeMonths, true);
            this.textBoxAdoptionAgeMonths.Location = new System.Drawing.Point(288, 115);
            this.textBoxAdoptionAgeMonths.MaxLength = 2;
            this.textBoxAdoptionAgeMonths.Name = "textBoxAdoptionAgeMonths";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAdoptionAgeMonths, true);
            this.textBoxAdoptionAgeMonths.Size = new System.Drawing.Size(40, 22);
            this.textBoxAdoptionAgeMonths.TabIndex = 8;
            // 
            // comboBoxAdoptionCountry
            // 
            this.comboBoxAdoptionCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxAdoptionCountry.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxAdoptionCountry.ItemHeight = 14;
            this.comboBoxAdoptionCountry.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
            this.comboBoxAdoptionCountry.Location = new System.Drawing.Point(88, 87);
            this.comboBoxAdoptionCountry.MaxDropDownItems = 25;
            this.comboBoxAdoptionCountry.Name = "comboBoxAdoptionCountry";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxAdoptionCountry, true);
            this.comboBoxAdoptionCountry.Size = new System.Drawing.Size(136, 19);
            this.comboBoxAdoptionCountry.TabIndex = 6;
            // 
            // label34
            // 
            this.label34.BackColor = System.Drawing.Color.Transparent;
            this.label34.Font = new System.Drawing.Font("Verdana", 7F);
            this.label34.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label34.Location = new System.Drawing.Point(7, 90);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(63, 16);
            this.label34.TabIndex = 5;
            this.label34.Text = "Fødeland";
            // 
            // textBoxAdoptionAgeYrs
            // 
            this.textBoxAdoptionAgeYrs.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAdoptionAgeYrs.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxAdoptionAgeYrs, true);
            this.guiValidator1.SetIsNumber(this.textBoxAdoptionAgeYrs, true);
            this.textBoxAdoptionAgeYrs.Location = new System.Drawing.Point(220, 115);
            this.textBoxAdoptionAgeYrs.MaxLength = 2;
            this.textBoxAdoptionAgeYrs.Name = "textBoxAdoptionAgeYrs";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAdoptionAgeYrs, true);
            this.textBoxAdoptionAgeYrs.Size = new System.Drawing.Size(40, 22);
            this.textBoxAdoptionAgeYrs.TabIndex = 7;
            // 
            // label40
            // 
            this.label40.BackColor = System.Drawing.Color.Transparent;
            this.label40.Font = new System.Drawing.Font("Verdana", 7F);
            this.label40.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label40.Location = new System.Drawing.Point(8, 117);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(223, 35);
            this.label40.TabIndex = 33;
            this.label40.Text = "Alder ved adoption/plejeanbringelse";
            // 
            // checkBoxAdopted
            // 
            this.checkBoxAdopted.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAdopted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAdopted.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAdopted.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxAdopted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAdopted.Location = new System.Drawing.Point(88, 67);
            this.checkBoxAdopted.Name = "checkBoxAdopted";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAdopted, true);
            this.checkBoxAdopted.Size = new System.Drawing.Size(91, 24);
            this.checkBoxAdopted.TabIndex = 4;
            this.checkBoxAdopted.Text = "Adoptivbarn";
            this.checkBoxAdopted.UseVisualStyleBackColor = false;
            this.checkBoxAdopted.Value = choices.undetermined;
            // 
            // checkBoxFosterChild
            // 
            this.checkBoxFosterChild.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFosterChild.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFosterChild.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFosterChild.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFosterChild.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFosterChild.Location = new System.Drawing.Point(8, 67);
            this.checkBoxFosterChild.Name = "checkBoxFosterChild";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFosterChild, true);
            this.checkBoxFosterChild.Size = new System.Drawing.Size(104, 24);
            this.checkBoxFosterChild.TabIndex = 3;
            this.checkBoxFosterChild.Text = "Plejebarn";
            this.checkBoxFosterChild.UseVisualStyleBackColor = false;
            this.checkBoxFosterChild.Value = choices.undetermined;
            // 
            // label41
            // 
            this.label41.BackColor = System.Drawing.Color.Transparent;
            this.label41.Font = new System.Drawing.Font("Verdana", 7F);
            this.label41.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label41.Location = new System.Drawing.Point(8, 46);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(144, 16);
            this.label41.TabIndex = 4;
            this.label41.Text = "Fertilitetsbehandling";
            // 
            // label42
            // 
            this.label42.BackColor = System.Drawing.Color.Transparent;
            this.label42.Font = new System.Drawing.Font("Verdana", 7F);
            this.label42.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label42.Location = new System.Drawing.Point(8, 24);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(248, 16);
            this.label42.TabIndex = 3;
            this.label42.Text = "Problemer med at gennemføre graviditet";
            // 
            // label43
            // 
            this.label43.BackColor = System.Drawing.Color.Transparent;
            this.label43.Font = new System.Drawing.Font("Verdana", 7F);
            this.label43.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label43.Location = new System.Drawing.Point(332, 116);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(40, 16);
            this.label43.TabIndex = 37;
            this.label43.Text = "Mdr.";
            // 
            // CheckBoxYesNoFertilityTreatment
            // 
            this.CheckBoxYesNoFertilityTreatment.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoFertilityTreatment.Location = new System.Drawing.Point(256, 42);
            this.CheckBoxYesNoFertilityTreatment.Name = "CheckBoxYesNoFertilityTreatment";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoFertilityTreatment, true);
            this.CheckBoxYesNoFertilityTreatment.NullableBoolean = null;
            this.CheckBoxYesNoFertilityTreatment.NullableValue = null;
            this.CheckBoxYesNoFertilityTreatment.Size = new System.Drawing.Size(96, 19);
            this.CheckBoxYesNoFertilityTreatment.TabIndex = 2;
            this.CheckBoxYesNoFertilityTreatment.UseMorFarLabels = false;
            this.CheckBoxYesNoFertilityTreatment.Value = choices.undetermined;
            // 
            // CheckBoxYesNoProblemsDuringPregnancy
            // 
            this.CheckBoxYesNoProblemsDuringPregnancy.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoProblemsDuringPregnancy.Location = new System.Drawing.Point(256, 21);
            this.CheckBoxYesNoProblemsDuringPregnancy.Name = "CheckBoxYesNoProblemsDuringPregnancy";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoProblemsDuringPregnancy, true);
            this.CheckBoxYesNoProblemsDuringPregnancy.NullableBoolean = null;
            this.CheckBoxYesNoProblemsDuringPregnancy.NullableValue = null;
            this.CheckBoxYesNoProblemsDuringPregnancy.Size = new System.Drawing.Size(96, 19);
            this.CheckBoxYesNoProblemsDuringPregnancy.TabIndex = 1;
            this.CheckBoxYesNoProblemsDuringPregnancy.UseMorFarLabels = false;
            this.CheckBoxYesNoProblemsDuringPregnancy.Value = choices.undetermined;
            // 
            // label44
            // 
            this.label44.BackColor = System.Drawing.Color.Transparent;
            this.label44.Font = new System.Drawing.Font("Verdana", 7F);
            this.label44.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label44.Location = new System.Drawing.Point(262, 117);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(34, 16);
            this.label44.TabIndex = 36;
            this.label44.Text = "År";
            // 
            // groupBoxSpecialInformationParents
            // 
            this.groupBoxSpecialInformationParents.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSpecialInformationParents.Controls.Add(this.CheckBoxYesNoIssuesInParenthood);
            this.groupBoxSpecialInformationParents.Controls.Add(this.textBoxIssuesWithParenthood);
            this.groupBoxSpecialInformationParents.Controls.Add(this.label36);
            this.groupBoxSpecialInformationParents.Controls.Add(this.label35);
            this.groupBoxSpecialInformationParents.Location = new System.Drawing.Point(1, 1);
            this.groupBoxSpecialInformationParents.Name = "groupBoxSpecialInformationParents";
            this.groupBoxSpecialInformationParents.Size = new System.Drawing.Size(360, 114);
            this.groupBoxSpecialInformationParents.TabIndex = 5;
            this.groupBoxSpecialInformationParents.TabStop = false;
            this.groupBoxSpecialInformationParents.Text = "Forældreskabet";
            // 
            // CheckBoxYesNoIssuesInParenthood
            // 
            this.CheckBoxYesNoIssuesInParenthood.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoIssuesInParenthood.Location = new System.Drawing.Point(227, 24);
            this.CheckBoxYesNoIssuesInParenthood.Name = "CheckBoxYesNoIssuesInParenthood";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoIssuesInParenthood, true);
            this.CheckBoxYesNoIssuesInParenthood.NullableBoolean = null;
            this.CheckBoxYesNoIssuesInParenthood.NullableValue = null;
            this.CheckBoxYesNoIssuesInParenthood.Size = new System.Drawing.Size(88, 16);
            this.CheckBoxYesNoIssuesInParenthood.TabIndex = 1;
            this.CheckBoxYesNoIssuesInParenthood.UseMorFarLabels = false;
            this.CheckBoxYesNoIssuesInParenthood.Value = choices.undetermined;
            // 
            // textBoxIssuesWithParenthood
            // 
            this.textBoxIssuesWithParenthood.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxIssuesWithParenthood.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxIssuesWithParenthood.Location = new System.Drawing.Point(112, 48);
            this.textBoxIssuesWithParenthood.Name = "textBoxIssuesWithParenthood";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxIssuesWithParenthood, true);
            this.textBoxIssuesWithParenthood.Size = new System.Drawing.Size(203, 22);
            this.textBoxIssuesWithParenthood.TabIndex = 3;
            // 
            // label36
            // 
            this.label36.BackColor = System.Drawing.Color.Transparent;
            this.label36.Font = new System.Drawing.Font("Verdana", 7F);
            this.label36.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label36.Location = new System.Drawing.Point(8, 50);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(136, 16);
            this.label36.TabIndex = 2;
            this.label36.Text = "Hvis ja, hvilke";
            // 
            // label35
            // 
            this.label35.BackColor = System.Drawing.Color.Transparent;
            this.label35.Font = new System.Drawing.Font("Verdana", 7F);
            this.label35.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label35.Location = new System.Drawing.Point(8, 24);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(197, 26);
            this.label35.TabIndex = 0;
            this.label35.Text = "Problematiske forudsætninger for forældreskabet";
            // 
            // groupBoxSpecialInformationNetwork
            // 
            this.groupBoxSpecialInformationNetwork.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxSpecialInformationNetwork.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.choiceNetworkPostSchool);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.choiceNetworkPreSchool);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.choiceNetworkFive);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.choiceNetworkZero);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.label71);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.label72);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.label74);
            this.groupBoxSpecialInformationNetwork.Controls.Add(this.label75);
            this.groupBoxSpecialInformationNetwork.Location = new System.Drawing.Point(360, 1);
            this.groupBoxSpecialInformationNetwork.Name = "groupBoxSpecialInformationNetwork";
            this.groupBoxSpecialInformationNetwork.Size = new System.Drawing.Size(496, 114);
            this.groupBoxSpecialInformationNetwork.TabIndex = 7;
            this.groupBoxSpecialInformationNetwork.TabStop = false;
            this.groupBoxSpecialInformationNetwork.Text = "Netværk";
            // 
            // choiceNetworkPostSchool
            // 
            this.choiceNetworkPostSchool.AutoSize = true;
            this.choiceNetworkPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceNetworkPostSchool.Choice1Label = "Ja                ";
            this.choiceNetworkPostSchool.Choice2Label = "Nej";
            this.choiceNetworkPostSchool.Choice3Label = "Ikke oplyst";
            this.choiceNetworkPostSchool.Choice4Label = " ";
            this.choiceNetworkPostSchool.Location = new System.Drawing.Point(299, 35);
            this.choiceNetworkPostSchool.Name = "choiceNetworkPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceNetworkPostSchool, true);
            this.choiceNetworkPostSchool.Size = new System.Drawing.Size(94, 55);
            this.choiceNetworkPostSchool.TabIndex = 34;
            this.choiceNetworkPostSchool.Value = null;
            // 
            // choiceNetworkPreSchool
            // 
            this.choiceNetworkPreSchool.AutoSize = true;
            this.choiceNetworkPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceNetworkPreSchool.Choice1Label = "Ja                ";
            this.choiceNetworkPreSchool.Choice2Label = "Nej";
            this.choiceNetworkPreSchool.Choice3Label = "Ikke oplyst";
            this.choiceNetworkPreSchool.Choice4Label = " ";
            this.choiceNetworkPreSchool.Location = new System.Drawing.Point(204, 35);
            this.choiceNetworkPreSchool.Name = "choiceNetworkPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceNetworkPreSchool, true);
            this.choiceNetworkPreSchool.Size = new System.Drawing.Size(94, 55);
            this.choiceNetworkPreSchool.TabIndex = 33;
            this.choiceNetworkPreSchool.Value = null;
            // 
            // choiceNetworkFive
            // 
            this.choiceNetworkFive.AutoSize = true;
            this.choiceNetworkFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceNetworkFive.Choice1Label = "Ja                ";
            this.choiceNetworkFive.Choice2Label = "Nej";
            this.choiceNetworkFive.Choice3Label = "Ikke oplyst";
            this.choiceNetworkFive.Choice4Label = " ";
            this.choiceNetworkFive.Location = new System.Drawing.Point(108, 35);
            this.choiceNetworkFive.Name = "choiceNetworkFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceNetworkFive, true);
            this.choiceNetworkFive.Size = new System.Drawing.Size(94, 55);
            this.choiceNetworkFive.TabIndex = 32;
            this.choiceNetworkFive.Value = null;
            // 
            // choiceNetworkZero
            // 
            this.choiceNetworkZero.AutoSize = true;
            this.choiceNetworkZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceNetworkZero.Choice1Label = "Ja                ";
            this.choiceNetworkZero.Choice2Label = "Nej";
            this.choiceNetworkZero.Choice3Label = "Ikke oplyst";
            this.choiceNetworkZero.Choice4Label = " ";
            this.choiceNetworkZero.Location = new System.Drawing.Point(8, 35);
            this.choiceNetworkZero.Name = "choiceNetworkZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceNetworkZero, true);
            this.choiceNetworkZero.Size = new System.Drawing.Size(94, 69);
            this.choiceNetworkZero.TabIndex = 31;
            this.choiceNetworkZero.Value = null;
            // 
            // label71
            // 
            this.label71.BackColor = System.Drawing.Color.Transparent;
            this.label71.Font = new System.Drawing.Font("Verdana", 7F);
            this.label71.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label71.Location = new System.Drawing.Point(297, 22);
            this.label71.Name = "label71";
            this.label71.Size = new System.Drawing.Size(62, 16);
            this.label71.TabIndex = 31;
            this.label71.Text = "Udskoling";
            // 
            // label72
            // 
            this.label72.BackColor = System.Drawing.Color.Transparent;
            this.label72.Font = new System.Drawing.Font("Verdana", 7F);
            this.label72.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label72.Location = new System.Drawing.Point(201, 22);
            this.label72.Name = "label72";
            this.label72.Size = new System.Drawing.Size(64, 16);
            this.label72.TabIndex = 30;
            this.label72.Text = "Indskoling";
            // 
            // label74
            // 
            this.label74.BackColor = System.Drawing.Color.Transparent;
            this.label74.Font = new System.Drawing.Font("Verdana", 7F);
            this.label74.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label74.Location = new System.Drawing.Point(104, 22);
            this.label74.Name = "label74";
            this.label74.Size = new System.Drawing.Size(54, 16);
            this.label74.TabIndex = 29;
            this.label74.Text = "1-5 år";
            // 
            // label75
            // 
            this.label75.BackColor = System.Drawing.Color.Transparent;
            this.label75.Font = new System.Drawing.Font("Verdana", 7F);
            this.label75.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label75.Location = new System.Drawing.Point(6, 22);
            this.label75.Name = "label75";
            this.label75.Size = new System.Drawing.Size(54, 16);
            this.label75.TabIndex = 28;
            this.label75.Text = "0-1 år";
            // 
            // tabPageRisks
            // 
            this.tabPageRisks.Controls.Add(this.groupBoxHome);
            this.tabPageRisks.Controls.Add(this.groupBoxRiskFactors);
            this.tabPageRisks.Location = new System.Drawing.Point(4, 25);
            this.tabPageRisks.Name = "tabPageRisks";
            this.tabPageRisks.Size = new System.Drawing.Size(856, 272);
            this.tabPageRisks.TabIndex = 3;
            this.tabPageRisks.Text = "Risici";
            this.tabPageRisks.UseVisualStyleBackColor = true;
            // 
            // groupBoxHome
            // 
            this.groupBoxHome.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxHome.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxHome.Controls.Add(this.label113);
            this.groupBoxHome.Controls.Add(this.label114);
            this.groupBoxHome.Controls.Add(this.label115);
            this.groupBoxHome.Controls.Add(this.label116);
            this.groupBoxHome.Controls.Add(this.textBoxHealthIssuesInHousing);
            this.groupBoxHome.Controls.Add(this.label30);
            this.groupBoxHome.Controls.Add(this.CheckBoxYesNoHealthIssuesInHousing);
            this.groupBoxHome.Controls.Add(this.label31);
            this.groupBoxHome.Controls.Add(this.label92);
            this.groupBoxHome.Controls.Add(this.choiceExposedSecondHandSmokingZero);
            this.groupBoxHome.Controls.Add(this.choiceExposedSecondHandSmokingFive);
            this.groupBoxHome.Controls.Add(this.choiceExposedSecondHandSmokingPreSchool);
            this.groupBoxHome.Controls.Add(this.choiceExposedSecondHandSmokingPostSchool);
            this.groupBoxHome.Location = new System.Drawing.Point(375, 0);
            this.groupBoxHome.Name = "groupBoxHome";
            this.groupBoxHome.Size = new System.Drawing.Size(481, 270);
            this.groupBoxHome.TabIndex = 2;
            this.groupBoxHome.TabStop = false;
            this.groupBoxHome.Text = "Bolig";
            // 
            // label113
            // 
            this.label113.BackColor = System.Drawing.Color.Transparent;
            this.label113.Font = new System.Drawing.Font("Verdana", 7F);
            this.label113.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label113.Location = new System.Drawing.Point(376, 98);
            this.label113.Name = "label113";
            this.label113.Size = new System.Drawing.Size(62, 12);
            this.label113.TabIndex = 65;
            this.label113.Text = "Udskoling";
            // 
            // label114
            // 
            this.label114.BackColor = System.Drawing.Color.Transparent;
            this.label114.Font = new System.Drawing.Font("Verdana", 7F);
            this.label114.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label114.Location = new System.Drawing.Point(290, 98);
            this.label114.Name = "label114";
            this.label114.Size = new System.Drawing.Size(65, 12);
            this.label114.TabIndex = 64;
            this.label114.Text = "Indskoling";
            // 
            // label115
            // 
            this.label115.BackColor = System.Drawing.Color.Transparent;
            this.label115.Font = new System.Drawing.Font("Verdana", 7F);
            this.label115.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label115.Location = new System.Drawing.Point(207, 98);
            this.label115.Name = "label115";
            this.label115.Size = new System.Drawing.Size(54, 12);
            this.label115.TabIndex = 63;
            this.label115.Text = "1-5 år";
            // 
            // label116
            // 
            this.label116.BackColor = System.Drawing.Color.Transparent;
            this.label116.Font = new System.Drawing.Font("Verdana", 7F);
            this.label116.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label116.Location = new System.Drawing.Point(132, 98);
            this.label116.Name = "label116";
            this.label116.Size = new System.Drawing.Size(54, 12);
            this.label116.TabIndex = 62;
            this.label116.Text = "0-1 år";
            // 
            // textBoxHealthIssuesInHousing
            // 
            this.textBoxHealthIssuesInHousing.BackColor = System.Drawing.SystemColors.Window;
            this.textBoxHealthIssuesInHousing.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxHealthIssuesInHousing.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxHealthIssuesInHousing.Location = new System.Drawing.Point(133, 64);
            this.textBoxHealthIssuesInHousing.MaxLength = 256;
            this.textBoxHealthIssuesInHousing.Name = "textBoxHealthIssuesInHousing";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxHealthIssuesInHousing, true);
            this.textBoxHealthIssuesInHousing.Size = new System.Drawing.Size(335, 22);
            this.textBoxHealthIssuesInHousing.TabIndex = 2;
            // 
            // label30
            // 
            this.label30.BackColor = System.Drawing.Color.Transparent;
            this.label30.Font = new System.Drawing.Font("Verdana", 7F);
            this.label30.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label30.Location = new System.Drawing.Point(10, 64);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(136, 16);
            this.label30.TabIndex = 4;
            this.label30.Text = "Hvis ja, hvilke";
            // 
            // CheckBoxYesNoHealthIssuesInHousing
            //             
            this.CheckBoxYesNoHealthIssuesInHousing.BackColor = System.Drawing.Color.Transparent;
            this.CheckBoxYesNoHealthIssuesInHousing.Location = new System.Drawing.Point(126, 27);
            this.CheckBoxYesNoHealthIssuesInHousing.Name = "CheckBoxYesNoHealthIssuesInHousing";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoHealthIssuesInHousing, true);
            this.CheckBoxYesNoHealthIssuesInHousing.NullableBoolean = null;
            this.CheckBoxYesNoHealthIssuesInHousing.NullableValue = null;
            this.CheckBoxYesNoHealthIssuesInHousing.Size = new System.Drawing.Size(96, 19);
            this.CheckBoxYesNoHealthIssuesInHousing.TabIndex = 1;
            this.CheckBoxYesNoHealthIssuesInHousing.UseMorFarLabels = false;
            this.CheckBoxYesNoHealthIssuesInHousing.Value = choices.undetermined;
            // 
            // label31
            // 
            this.label31.BackColor = System.Drawing.Color.Transparent;
            this.label31.Font = new System.Drawing.Font("Verdana", 7F);
            this.label31.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label31.Location = new System.Drawing.Point(10, 24);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(117, 28);
            this.label31.TabIndex = 2;
            this.label31.Text = "Sundhedsrisici i boligen";
            // 
            // label92
            // 
            this.label92.BackColor = System.Drawing.Color.Transparent;
            this.label92.Font = new System.Drawing.Font("Verdana", 7F);
            this.label92.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label92.Location = new System.Drawing.Point(10, 119);
            this.label92.Name = "label92";
            this.label92.Size = new System.Drawing.Size(90, 39);
            this.label92.TabIndex = 49;
            this.label92.Text = "Udsat for passiv rygning i hjemmet";
            // 
            // choiceExposedSecondHandSmokingZero
            // 
            this.choiceExposedSecondHandSmokingZero.AutoSize = true;
            this.choiceExposedSecondHandSmokingZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceExposedSecondHandSmokingZero.Choice1Label = "Ja                ";
            this.choiceExposedSecondHandSmokingZero.Choice2Label = "Nej";
            this.choiceExposedSecondHandSmokingZero.Choice3Label = "Ved ikke";
            this.choiceExposedSecondHandSmokingZero.Choice4Label = " ";
            this.choiceExposedSecondHandSmokingZero.Location = new System.Drawing.Point(133, 116);
            this.choiceExposedSecondHandSmokingZero.Name = "choiceExposedSecondHandSmokingZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceExposedSecondHandSmokingZero, true);
            this.choiceExposedSecondHandSmokingZero.Size = new System.Drawing.Size(67, 48);
            this.choiceExposedSecondHandSmokingZero.TabIndex = 57;
            this.choiceExposedSecondHandSmokingZero.Value = null;
            // 
            // choiceExposedSecondHandSmokingFive
            // 
            this.choiceExposedSecondHandSmokingFive.AutoSize = true;
            this.choiceExposedSecondHandSmokingFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceExposedSecondHandSmokingFive.Choice1Label = "Ja                ";
            this.choiceExposedSecondHandSmokingFive.Choice2Label = "Nej";
            this.choiceExposedSecondHandSmokingFive.Choice3Label = "Ved ikke";
            this.choiceExposedSecondHandSmokingFive.Choice4Label = " ";
            this.choiceExposedSecondHandSmokingFive.Location = new System.Drawing.Point(208, 116);
            this.choiceExposedSecondHandSmokingFive.Name = "choiceExposedSecondHandSmokingFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceExposedSecondHandSmokingFive, true);
            this.choiceExposedSecondHandSmokingFive.Size = new System.Drawing.Size(67, 48);
            this.choiceExposedSecondHandSmokingFive.TabIndex = 62;
            this.choiceExposedSecondHandSmokingFive.Value = null;
            // 
            // choiceExposedSecondHandSmokingPreSchool
            // 
            this.choiceExposedSecondHandSmokingPreSchool.AutoSize = true;
            this.choiceExposedSecondHandSmokingPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceExposedSecondHandSmokingPreSchool.Choice1Label = "Ja                ";
            this.choiceExposedSecondHandSmokingPreSchool.Choice2Label = "Nej";
            this.choiceExposedSecondHandSmokingPreSchool.Choice3Label = "Ved ikke";
            this.choiceExposedSecondHandSmokingPreSchool.Choice4Label = " ";
            this.choiceExposedSecondHandSmokingPreSchool.Location = new System.Drawing.Point(291, 116);
            this.choiceExposedSecondHandSmokingPreSchool.Name = "choiceExposedSecondHandSmokingPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceExposedSecondHandSmokingPreSchool, true);
            this.choiceExposedSecondHandSmokingPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceExposedSecondHandSmokingPreSchool.TabIndex = 63;
            this.choiceExposedSecondHandSmokingPreSchool.Value = null;
            // 
            // choiceExposedSecondHandSmokingPostSchool
            // 
            this.choiceExposedSecondHandSmokingPostSchool.AutoSize = true;
            this.choiceExposedSecondHandSmokingPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceExposedSecondHandSmokingPostSchool.Choice1Label = "Ja                ";
            this.choiceExposedSecondHandSmokingPostSchool.Choice2Label = "Nej";
            this.choiceExposedSecondHandSmokingPostSchool.Choice3Label = "Ved ikke";
            this.choiceExposedSecondHandSmokingPostSchool.Choice4Label = " ";
            this.choiceExposedSecondHandSmokingPostSchool.Location = new System.Drawing.Point(377, 118);
            this.choiceExposedSecondHandSmokingPostSchool.Name = "choiceExposedSecondHandSmokingPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceExposedSecondHandSmokingPostSchool, true);
            this.choiceExposedSecondHandSmokingPostSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceExposedSecondHandSmokingPostSchool.TabIndex = 64;
            this.choiceExposedSecondHandSmokingPostSchool.Value = null;
            // 
            // groupBoxRiskFactors
            // 
            this.groupBoxRiskFactors.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxRiskFactors.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseFatherPreSchool);
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseFatherFive);
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseFatherZero);
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseMotherPreSchool);
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseMotherFive);
            this.groupBoxRiskFactors.Controls.Add(this.choiceOtherAbuseMotherZero);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseFatherPreSchool);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseFatherFive);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseFatherZero);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseMotherPreSchool);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseMotherFive);
            this.groupBoxRiskFactors.Controls.Add(this.choiceAlchoholAbuseMotherZero);
            this.groupBoxRiskFactors.Controls.Add(this.label103);
            this.groupBoxRiskFactors.Controls.Add(this.label104);
            this.groupBoxRiskFactors.Controls.Add(this.label105);
            this.groupBoxRiskFactors.Controls.Add(this.label95);
            this.groupBoxRiskFactors.Controls.Add(this.label90);
            this.groupBoxRiskFactors.Controls.Add(this.label106);
            this.groupBoxRiskFactors.Controls.Add(this.label91);
            this.groupBoxRiskFactors.Location = new System.Drawing.Point(1, 0);
            this.groupBoxRiskFactors.Name = "groupBoxRiskFactors";
            this.groupBoxRiskFactors.Size = new System.Drawing.Size(374, 270);
            this.groupBoxRiskFactors.TabIndex = 1;
            this.groupBoxRiskFactors.TabStop = false;
            this.groupBoxRiskFactors.Text = "Risikofaktorer";
            // 
            // choiceOtherAbuseFatherPreSchool
            // 
            this.choiceOtherAbuseFatherPreSchool.AutoSize = true;
            this.choiceOtherAbuseFatherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseFatherPreSchool.Choice1Label = "Ja                ";
            this.choiceOtherAbuseFatherPreSchool.Choice2Label = "Nej";
            this.choiceOtherAbuseFatherPreSchool.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseFatherPreSchool.Choice4Label = " ";
            this.choiceOtherAbuseFatherPreSchool.Location = new System.Drawing.Point(286, 210);
            this.choiceOtherAbuseFatherPreSchool.Name = "choiceOtherAbuseFatherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseFatherPreSchool, true);
            this.choiceOtherAbuseFatherPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseFatherPreSchool.TabIndex = 11;
            this.choiceOtherAbuseFatherPreSchool.Value = null;
            // 
            // choiceOtherAbuseFatherFive
            // 
            this.choiceOtherAbuseFatherFive.AutoSize = true;
            this.choiceOtherAbuseFatherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseFatherFive.Choice1Label = "Ja                ";
            this.choiceOtherAbuseFatherFive.Choice2Label = "Nej";
            this.choiceOtherAbuseFatherFive.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseFatherFive.Choice4Label = " ";
            this.choiceOtherAbuseFatherFive.Location = new System.Drawing.Point(203, 210);
            this.choiceOtherAbuseFatherFive.Name = "choiceOtherAbuseFatherFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseFatherFive, true);
            this.choiceOtherAbuseFatherFive.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseFatherFive.TabIndex = 7;
            this.choiceOtherAbuseFatherFive.Value = null;
            // 
            // choiceOtherAbuseFatherZero
            // 
            this.choiceOtherAbuseFatherZero.AutoSize = true;
            this.choiceOtherAbuseFatherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseFatherZero.Choice1Label = "Ja                ";
            this.choiceOtherAbuseFatherZero.Choice2Label = "Nej";
            this.choiceOtherAbuseFatherZero.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseFatherZero.Choice4Label = " ";
            this.choiceOtherAbuseFatherZero.Location = new System.Drawing.Point(128, 210);
            this.choiceOtherAbuseFatherZero.Name = "choiceOtherAbuseFatherZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseFatherZero, true);
            this.choiceOtherAbuseFatherZero.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseFatherZero.TabIndex = 3;
            this.choiceOtherAbuseFatherZero.Value = null;
            // 
            // choiceOtherAbuseMotherPreSchool
            // 
            this.choiceOtherAbuseMotherPreSchool.AutoSize = true;
            this.choiceOtherAbuseMotherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseMotherPreSchool.Choice1Label = "Ja                ";
            this.choiceOtherAbuseMotherPreSchool.Choice2Label = "Nej";
            this.choiceOtherAbuseMotherPreSchool.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseMotherPreSchool.Choice4Label = " ";
            this.choiceOtherAbuseMotherPreSchool.Location = new System.Drawing.Point(286, 151);
            this.choiceOtherAbuseMotherPreSchool.Name = "choiceOtherAbuseMotherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseMotherPreSchool, true);
            this.choiceOtherAbuseMotherPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseMotherPreSchool.TabIndex = 10;
            this.choiceOtherAbuseMotherPreSchool.Value = null;
            // 
            // choiceOtherAbuseMotherFive
            // 
            this.choiceOtherAbuseMotherFive.AutoSize = true;
            this.choiceOtherAbuseMotherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseMotherFive.Choice1Label = "Ja                ";
            this.choiceOtherAbuseMotherFive.Choice2Label = "Nej";
            this.choiceOtherAbuseMotherFive.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseMotherFive.Choice4Label = " ";
            this.choiceOtherAbuseMotherFive.Location = new System.Drawing.Point(203, 151);
            this.choiceOtherAbuseMotherFive.Name = "choiceOtherAbuseMotherFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseMotherFive, true);
            this.choiceOtherAbuseMotherFive.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseMotherFive.TabIndex = 6;
            this.choiceOtherAbuseMotherFive.Value = null;
            // 
            // choiceOtherAbuseMotherZero
            // 
            this.choiceOtherAbuseMotherZero.AutoSize = true;
            this.choiceOtherAbuseMotherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceOtherAbuseMotherZero.Choice1Label = "Ja                ";
            this.choiceOtherAbuseMotherZero.Choice2Label = "Nej";
            this.choiceOtherAbuseMotherZero.Choice3Label = "Ved ikke";
            this.choiceOtherAbuseMotherZero.Choice4Label = " ";
            this.choiceOtherAbuseMotherZero.Location = new System.Drawing.Point(128, 151);
            this.choiceOtherAbuseMotherZero.Name = "choiceOtherAbuseMotherZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceOtherAbuseMotherZero, true);
            this.choiceOtherAbuseMotherZero.Size = new System.Drawing.Size(67, 48);
            this.choiceOtherAbuseMotherZero.TabIndex = 2;
            this.choiceOtherAbuseMotherZero.Value = null;
            // 
            // choiceAlchoholAbuseFatherPreSchool
            // 
            this.choiceAlchoholAbuseFatherPreSchool.AutoSize = true;
            this.choiceAlchoholAbuseFatherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseFatherPreSchool.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseFatherPreSchool.Choice2Label = "Nej";
            this.choiceAlchoholAbuseFatherPreSchool.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseFatherPreSchool.Choice4Label = " ";
            this.choiceAlchoholAbuseFatherPreSchool.Location = new System.Drawing.Point(286, 95);
            this.choiceAlchoholAbuseFatherPreSchool.Name = "choiceAlchoholAbuseFatherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseFatherPreSchool, true);
            this.choiceAlchoholAbuseFatherPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseFatherPreSchool.TabIndex = 9;
            this.choiceAlchoholAbuseFatherPreSchool.Value = null;
            // 
            // choiceAlchoholAbuseFatherFive
            // 
            this.choiceAlchoholAbuseFatherFive.AutoSize = true;
            this.choiceAlchoholAbuseFatherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseFatherFive.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseFatherFive.Choice2Label = "Nej";
            this.choiceAlchoholAbuseFatherFive.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseFatherFive.Choice4Label = " ";
            this.choiceAlchoholAbuseFatherFive.Location = new System.Drawing.Point(203, 95);
            this.choiceAlchoholAbuseFatherFive.Name = "choiceAlchoholAbuseFatherFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseFatherFive, true);
            this.choiceAlchoholAbuseFatherFive.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseFatherFive.TabIndex = 5;
            this.choiceAlchoholAbuseFatherFive.Value = null;
            // 
            // choiceAlchoholAbuseFatherZero
            // 
            this.choiceAlchoholAbuseFatherZero.AutoSize = true;
            this.choiceAlchoholAbuseFatherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseFatherZero.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseFatherZero.Choice2Label = "Nej";
            this.choiceAlchoholAbuseFatherZero.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseFatherZero.Choice4Label = " ";
            this.choiceAlchoholAbuseFatherZero.Location = new System.Drawing.Point(128, 95);
            this.choiceAlchoholAbuseFatherZero.Name = "choiceAlchoholAbuseFatherZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseFatherZero, true);
            this.choiceAlchoholAbuseFatherZero.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseFatherZero.TabIndex = 1;
            this.choiceAlchoholAbuseFatherZero.Value = null;
            // 
            // choiceAlchoholAbuseMotherPreSchool
            // 
            this.choiceAlchoholAbuseMotherPreSchool.AutoSize = true;
            this.choiceAlchoholAbuseMotherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseMotherPreSchool.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseMotherPreSchool.Choice2Label = "Nej";
            this.choiceAlchoholAbuseMotherPreSchool.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseMotherPreSchool.Choice4Label = " ";
            this.choiceAlchoholAbuseMotherPreSchool.Location = new System.Drawing.Point(286, 38);
            this.choiceAlchoholAbuseMotherPreSchool.Name = "choiceAlchoholAbuseMotherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseMotherPreSchool, true);
            this.choiceAlchoholAbuseMotherPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseMotherPreSchool.TabIndex = 8;
            this.choiceAlchoholAbuseMotherPreSchool.Value = null;
            // 
            // choiceAlchoholAbuseMotherFive
            // 
            this.choiceAlchoholAbuseMotherFive.AutoSize = true;
            this.choiceAlchoholAbuseMotherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseMotherFive.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseMotherFive.Choice2Label = "Nej";
            this.choiceAlchoholAbuseMotherFive.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseMotherFive.Choice4Label = " ";
            this.choiceAlchoholAbuseMotherFive.Location = new System.Drawing.Point(203, 38);
            this.choiceAlchoholAbuseMotherFive.Name = "choiceAlchoholAbuseMotherFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseMotherFive, true);
            this.choiceAlchoholAbuseMotherFive.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseMotherFive.TabIndex = 4;
            this.choiceAlchoholAbuseMotherFive.Value = null;
            // 
            // choiceAlchoholAbuseMotherZero
            // 
            this.choiceAlchoholAbuseMotherZero.AutoSize = true;
            this.choiceAlchoholAbuseMotherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAlchoholAbuseMotherZero.Choice1Label = "Ja                ";
            this.choiceAlchoholAbuseMotherZero.Choice2Label = "Nej";
            this.choiceAlchoholAbuseMotherZero.Choice3Label = "Ved ikke";
            this.choiceAlchoholAbuseMotherZero.Choice4Label = " ";
            this.choiceAlchoholAbuseMotherZero.Location = new System.Drawing.Point(128, 36);
            this.choiceAlchoholAbuseMotherZero.Name = "choiceAlchoholAbuseMotherZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAlchoholAbuseMotherZero, true);
            this.choiceAlchoholAbuseMotherZero.Size = new System.Drawing.Size(67, 48);
            this.choiceAlchoholAbuseMotherZero.TabIndex = 0;
            this.choiceAlchoholAbuseMotherZero.Value = null;
            // 
            // label103
            // 
            this.label103.BackColor = System.Drawing.Color.Transparent;
            this.label103.Font = new System.Drawing.Font("Verdana", 7F);
            this.label103.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label103.Location = new System.Drawing.Point(284, 20);
            this.label103.Name = "label103";
            this.label103.Size = new System.Drawing.Size(65, 12);
            this.label103.TabIndex = 60;
            this.label103.Text = "Indskoling";
            // 
            // label104
            // 
            this.label104.BackColor = System.Drawing.Color.Transparent;
            this.label104.Font = new System.Drawing.Font("Verdana", 7F);
            this.label104.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label104.Location = new System.Drawing.Point(201, 20);
            this.label104.Name = "label104";
            this.label104.Size = new System.Drawing.Size(54, 12);
            this.label104.TabIndex = 59;
            this.label104.Text = "1-5 år";
            // 
            // label105
            // 
            this.label105.BackColor = System.Drawing.Color.Transparent;
            this.label105.Font = new System.Drawing.Font("Verdana", 7F);
            this.label105.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label105.Location = new System.Drawing.Point(126, 20);
            this.label105.Name = "label105";
            this.label105.Size = new System.Drawing.Size(54, 12);
            this.label105.TabIndex = 58;
            this.label105.Text = "0-1 år";
            // 
            // label95
            // 
            this.label95.BackColor = System.Drawing.Color.Transparent;
            this.label95.Font = new System.Drawing.Font("Verdana", 7F);
            this.label95.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label95.Location = new System.Drawing.Point(4, 210);
            this.label95.Name = "label95";
            this.label95.Size = new System.Drawing.Size(116, 51);
            this.label95.TabIndex = 74;
            this.label95.Text = "Er omsorgsevne for barnet nedsat p.g.a. anden misbrug (far)";
            this.label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label90
            // 
            this.label90.BackColor = System.Drawing.Color.Transparent;
            this.label90.Font = new System.Drawing.Font("Verdana", 7F);
            this.label90.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label90.Location = new System.Drawing.Point(4, 145);
            this.label90.Name = "label90";
            this.label90.Size = new System.Drawing.Size(115, 59);
            this.label90.TabIndex = 54;
            this.label90.Text = "Er omsorgsevne for barnet nedsat p.g.a. anden misbrug (mor)";
            this.label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label106
            // 
            this.label106.BackColor = System.Drawing.Color.Transparent;
            this.label106.Font = new System.Drawing.Font("Verdana", 7F);
            this.label106.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label106.Location = new System.Drawing.Point(3, 90);
            this.label106.Name = "label106";
            this.label106.Size = new System.Drawing.Size(122, 49);
            this.label106.TabIndex = 65;
            this.label106.Text = "Er omsorgsevne for barnet nedsat p.g.a. alkoholindtagelse (far)";
            this.label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label91
            // 
            this.label91.BackColor = System.Drawing.Color.Transparent;
            this.label91.Font = new System.Drawing.Font("Verdana", 7F);
            this.label91.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label91.Location = new System.Drawing.Point(4, 32);
            this.label91.Name = "label91";
            this.label91.Size = new System.Drawing.Size(121, 53);
            this.label91.TabIndex = 53;
            this.label91.Text = "Er omsorgsevne for barnet nedsat p.g.a. alkoholindtagelse (mor)";
            this.label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tabPageBelongs
            // 
            this.tabPageBelongs.Controls.Add(this.groupBoxSpareTimeCare);
            this.tabPageBelongs.Controls.Add(this.groupBoxSchool);
            this.tabPageBelongs.Controls.Add(this.groupBoxOtherPeople);
            this.tabPageBelongs.Controls.Add(this.groupBoxInstitution);
            this.tabPageBelongs.Location = new System.Drawing.Point(4, 25);
            this.tabPageBelongs.Name = "tabPageBelongs";
        }
    }
}
