/*
 * Configures the child detail fields and tab pages, then resumes suspended layouts and finishes
 * the error provider's initialization.
 */
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.ServiceModel;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Needs every referenced control created first, since it only sets their properties and
        /// closes earlier SuspendLayout and BeginInit calls.
        /// </summary>
        private void InitializeComponentPart6()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(EditChildControl));
            // label1
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(237, 182);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(10, 10);
            this.label1.TabIndex = 22;
            this.label1.Text = "/";
            // 
            // comboBoxStatusSecondary
            // 
            this.comboBoxStatusSecondary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxStatusSecondary.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxStatusSecondary.ItemHeight = 14;
            this.comboBoxStatusSecondary.Location = new System.Drawing.Point(247, 176);
            this.comboBoxStatusSecondary.MaxDropDownItems = 25;
            this.comboBoxStatusSecondary.Name = "comboBoxStatusSecondary";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxStatusSecondary, true);
            this.comboBoxStatusSecondary.Size = new System.Drawing.Size(140, 19);
            this.comboBoxStatusSecondary.TabIndex = 23;
            // 
            // buttonYellowNote
            // 
            this.buttonYellowNote.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonYellowNote.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonYellowNote.Location = new System.Drawing.Point(353, 20);
            this.buttonYellowNote.Name = "buttonYellowNote";
            this.buttonYellowNote.Size = new System.Drawing.Size(34, 20);
            this.buttonYellowNote.TabIndex = 4;
            this.buttonYellowNote.Text = "Note";
            this.buttonYellowNote.UseVisualStyleBackColor = false;

            // 
            // textBoxAge
            // 
            this.textBoxAge.BackColor = System.Drawing.Color.Transparent;
            this.textBoxAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAge.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.textBoxAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.textBoxAge.Location = new System.Drawing.Point(246, 25);
            this.textBoxAge.Name = "textBoxAge";
            this.textBoxAge.Size = new System.Drawing.Size(96, 16);
            this.textBoxAge.TabIndex = 3;
            this.textBoxAge.Text = "8 år og 8 mdr";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(16, 66);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(72, 10);
            this.label2.TabIndex = 7;
            this.label2.Text = "Kaldenavn";
            // 
            // textBox1
            // 
            this.textBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBox1.Location = new System.Drawing.Point(96, 66);
            this.textBox1.MaxLength = 50;
            this.textBox1.Name = "textBox1";
            this.guiWatcher1.SetNotifyOnChange(this.textBox1, true);
            this.textBox1.Size = new System.Drawing.Size(291, 22);
            this.textBox1.TabIndex = 8;
            // 
            // textBoxEmail
            // 
            this.textBoxEmail.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEmail.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxEmail, true);
            this.guiValidator1.SetIsEmail(this.textBoxEmail, true);
            this.textBoxEmail.Location = new System.Drawing.Point(248, 110);
            this.textBoxEmail.MaxLength = 100;
            this.textBoxEmail.Name = "textBoxEmail";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEmail, true);
            this.textBoxEmail.Size = new System.Drawing.Size(139, 22);
            this.textBoxEmail.TabIndex = 14;
            // 
            // label73
            // 
            this.label73.BackColor = System.Drawing.Color.Transparent;
            this.label73.Font = new System.Drawing.Font("Verdana", 7F);
            this.label73.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label73.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label73.Location = new System.Drawing.Point(202, 114);
            this.label73.Name = "label73";
            this.label73.Size = new System.Drawing.Size(42, 15);
            this.label73.TabIndex = 13;
            this.label73.Text = "E-mail";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(16, 88);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(72, 10);
            this.label5.TabIndex = 9;
            this.label5.Text = "Efternavn";
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(208, 25);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(36, 16);
            this.label10.TabIndex = 2;
            this.label10.Text = "Alder";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(16, 44);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(72, 10);
            this.label4.TabIndex = 5;
            this.label4.Text = "Fornavn";
            // 
            // textBoxAddress
            // 
            this.textBoxAddress.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAddress.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxAddress.Location = new System.Drawing.Point(96, 132);
            this.textBoxAddress.Name = "textBoxAddress";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAddress, true);
            this.textBoxAddress.Size = new System.Drawing.Size(291, 22);
            this.textBoxAddress.TabIndex = 16;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(16, 22);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(72, 16);
            this.label3.TabIndex = 0;
            this.label3.Text = "CPR-nr.";
            // 
            // textBoxTelephone
            // 
            this.textBoxTelephone.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxTelephone.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxTelephone.Location = new System.Drawing.Point(96, 110);
            this.textBoxTelephone.MaxLength = 20;
            this.textBoxTelephone.Name = "textBoxTelephone";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxTelephone, true);
            this.textBoxTelephone.Size = new System.Drawing.Size(100, 22);
            this.textBoxTelephone.TabIndex = 12;
            // 
            // textBoxLastName
            // 
            this.textBoxLastName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLastName.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxLastName.Location = new System.Drawing.Point(96, 88);
            this.textBoxLastName.Name = "textBoxLastName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLastName, true);
            this.textBoxLastName.Size = new System.Drawing.Size(291, 22);
            this.textBoxLastName.TabIndex = 10;
            // 
            // textBoxFirstName
            // 
            this.textBoxFirstName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxFirstName.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxFirstName.Location = new System.Drawing.Point(96, 44);
            this.textBoxFirstName.Name = "textBoxFirstName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxFirstName, true);
            this.textBoxFirstName.Size = new System.Drawing.Size(291, 22);
            this.textBoxFirstName.TabIndex = 6;
            // 
            // textBoxCPRNo
            // 
            this.textBoxCPRNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCPRNo.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxCPRNo.Location = new System.Drawing.Point(96, 22);
            this.textBoxCPRNo.Name = "textBoxCPRNo";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxCPRNo, true);
            this.textBoxCPRNo.ReadOnly = true;
            this.textBoxCPRNo.Size = new System.Drawing.Size(100, 22);
            this.textBoxCPRNo.TabIndex = 1;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(16, 176);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(74, 26);
            this.label9.TabIndex = 20;
            this.label9.Text = "Status";
            // 
            // comboBoxStatusPrimary
            // 
            this.comboBoxStatusPrimary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxStatusPrimary.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxStatusPrimary.ItemHeight = 14;
            this.comboBoxStatusPrimary.Location = new System.Drawing.Point(96, 176);
            this.comboBoxStatusPrimary.MaxDropDownItems = 25;
            this.comboBoxStatusPrimary.Name = "comboBoxStatusPrimary";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxStatusPrimary, true);
            this.comboBoxStatusPrimary.Size = new System.Drawing.Size(140, 19);
            this.comboBoxStatusPrimary.TabIndex = 21;
            // 
            // textBoxZip
            // 
            this.textBoxZip.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxZip.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.textBoxZip.Location = new System.Drawing.Point(96, 154);
            this.textBoxZip.Name = "textBoxZip";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxZip, true);
            this.textBoxZip.Size = new System.Drawing.Size(40, 22);
            this.textBoxZip.TabIndex = 18;
            this.textBoxZip.Validating += new System.ComponentModel.CancelEventHandler(this.validate_IntTextField);
            // 
            // labelCity
            // 
            this.labelCity.BackColor = System.Drawing.Color.Transparent;
            this.labelCity.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCity.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCity.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCity.Location = new System.Drawing.Point(144, 154);
            this.labelCity.Name = "labelCity";
            this.labelCity.Size = new System.Drawing.Size(152, 16);
            this.labelCity.TabIndex = 19;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(16, 154);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(72, 10);
            this.label8.TabIndex = 17;
            this.label8.Text = "Postnr.";
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(16, 132);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(72, 10);
            this.label7.TabIndex = 15;
            this.label7.Text = "Adresse";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(16, 110);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(72, 10);
            this.label6.TabIndex = 11;
            this.label6.Text = "Telefon";
            // 
            // tabPageContinuation
            // 
            this.tabPageContinuation.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageContinuation.Location = new System.Drawing.Point(4, 25);
            this.tabPageContinuation.Name = "tabPageContinuation";
            this.tabPageContinuation.Size = new System.Drawing.Size(864, 523);
            this.tabPageContinuation.TabIndex = 4;
            this.tabPageContinuation.Text = "Kontinuation";
            this.tabPageContinuation.UseVisualStyleBackColor = true;
            // 
            // tabPageHealth
            // 
            this.tabPageHealth.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageHealth.Location = new System.Drawing.Point(4, 25);
            this.tabPageHealth.Name = "tabPageHealth";
            this.tabPageHealth.Size = new System.Drawing.Size(864, 523);
            this.tabPageHealth.TabIndex = 1;
            this.tabPageHealth.Text = "Helbred";
            this.tabPageHealth.UseVisualStyleBackColor = true;
            // 
            // tabPageGrowth
            // 
            this.tabPageGrowth.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageGrowth.Location = new System.Drawing.Point(4, 25);
            this.tabPageGrowth.Name = "tabPageGrowth";
            this.tabPageGrowth.Size = new System.Drawing.Size(864, 523);
            this.tabPageGrowth.TabIndex = 2;
            this.tabPageGrowth.Text = "Vækst";
            this.tabPageGrowth.UseVisualStyleBackColor = true;
            // 
            // tabPageDiet
            // 
            this.tabPageDiet.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageDiet.Location = new System.Drawing.Point(4, 25);
            this.tabPageDiet.Name = "tabPageDiet";
            this.tabPageDiet.Size = new System.Drawing.Size(864, 523);
            this.tabPageDiet.TabIndex = 3;
            this.tabPageDiet.Text = "Kost";
            this.tabPageDiet.UseVisualStyleBackColor = true;
            // 
            // tabPageInfants
            // 
            this.tabPageInfants.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageInfants.Location = new System.Drawing.Point(4, 25);
            this.tabPageInfants.Name = "tabPageInfants";
            this.tabPageInfants.Size = new System.Drawing.Size(864, 523);
            this.tabPageInfants.TabIndex = 5;
            this.tabPageInfants.Text = "Spædbørn";
            this.tabPageInfants.UseVisualStyleBackColor = true;
            // 
            // tabPageADBBSchema
            // 
            this.tabPageADBBSchema.Location = new System.Drawing.Point(4, 25);
            this.tabPageADBBSchema.Name = "tabPageADBBSchema";
            this.tabPageADBBSchema.Size = new System.Drawing.Size(864, 523);
            this.tabPageADBBSchema.TabIndex = 11;
            this.tabPageADBBSchema.Text = "ADBB";
            this.tabPageADBBSchema.UseVisualStyleBackColor = true;

            // 
            // tabPagePUFSchema
            // 
            this.tabPagePUFSchema.Location = new System.Drawing.Point(4, 25);
            this.tabPagePUFSchema.Name = "tabPagePUFSchema";
            this.tabPagePUFSchema.Size = new System.Drawing.Size(864, 523);
            this.tabPagePUFSchema.TabIndex = 12;
            this.tabPagePUFSchema.Text = "PUF";
            this.tabPagePUFSchema.UseVisualStyleBackColor = true;

            // 
            // tabPageNBOSchema
            // 
            this.tabPageNBOSchema.Location = new System.Drawing.Point(4, 25);
            this.tabPageNBOSchema.Name = "tabPageNBOSchema";
            this.tabPageNBOSchema.Size = new System.Drawing.Size(864, 523);
            this.tabPageNBOSchema.TabIndex = 16;
            this.tabPageNBOSchema.Text = "NBO";
            this.tabPageNBOSchema.UseVisualStyleBackColor = true;
            // 
            // tabPageSchoolChildren
            // 
            this.tabPageSchoolChildren.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageSchoolChildren.Location = new System.Drawing.Point(4, 25);
            this.tabPageSchoolChildren.Name = "tabPageSchoolChildren";
            this.tabPageSchoolChildren.Size = new System.Drawing.Size(864, 523);
            this.tabPageSchoolChildren.TabIndex = 6;
            this.tabPageSchoolChildren.Text = "Skolebørn";
            this.tabPageSchoolChildren.UseVisualStyleBackColor = true;
            // 
            // tabPageSightHearingSchema
            // 
            this.tabPageSightHearingSchema.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageSightHearingSchema.Location = new System.Drawing.Point(4, 25);
            this.tabPageSightHearingSchema.Name = "tabPageSightHearingSchema";
            this.tabPageSightHearingSchema.Size = new System.Drawing.Size(864, 523);
            this.tabPageSightHearingSchema.TabIndex = 8;
            this.tabPageSightHearingSchema.Text = "Syn / Høre";
            this.tabPageSightHearingSchema.UseVisualStyleBackColor = true;
            // 
            // tabPageEdoc
            // 
            this.tabPageEdoc.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageEdoc.Location = new System.Drawing.Point(4, 25);
            this.tabPageEdoc.Name = "tabPageEdoc";
            this.tabPageEdoc.Size = new System.Drawing.Size(864, 523);
            this.tabPageEdoc.TabIndex = 13;
            this.tabPageEdoc.Text = "eDoc";
            this.tabPageEdoc.UseVisualStyleBackColor = true;
            // 
            // tabPageAcadre
            // 
            this.tabPageAcadre.BackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.tabPageAcadre.Location = new System.Drawing.Point(4, 25);
            this.tabPageAcadre.Name = "tabPageAcadre";
            this.tabPageAcadre.Size = new System.Drawing.Size(864, 523);
            this.tabPageAcadre.TabIndex = 15;
            this.tabPageAcadre.Text = "Acadre";
            this.tabPageAcadre.UseVisualStyleBackColor = true;
            // 
            // tabPageSchoolHealth
            // 
            this.tabPageSchoolHealth.Location = new System.Drawing.Point(4, 25);
            this.tabPageSchoolHealth.Name = "tabPageSchoolHealth";
            this.tabPageSchoolHealth.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageSchoolHealth.Size = new System.Drawing.Size(864, 523);
            this.tabPageSchoolHealth.TabIndex = 13;
            this.tabPageSchoolHealth.Text = "BørnUngeLiv";
            this.tabPageSchoolHealth.UseVisualStyleBackColor = true;
            // 
            // tabPageBrainAndHeart
            // 
            this.tabPageBrainAndHeart.Location = new System.Drawing.Point(4, 25);
            this.tabPageBrainAndHeart.Name = "tabPageBrainAndHeart";
            this.tabPageBrainAndHeart.Size = new System.Drawing.Size(864, 523);
            this.tabPageBrainAndHeart.TabIndex = 14;
            this.tabPageBrainAndHeart.Text = "H&&H";

            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            this.errorProvider1.Icon = ((System.Drawing.Icon)(resources.GetObject("errorProvider1.Icon")));
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // EditChildControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.tabControlChild);
            this.Controls.Add(this.labelSubtitle);
            this.Name = "EditChildControl";
            this.Size = new System.Drawing.Size(872, 568);
            this.tabControlChild.ResumeLayout(false);
            this.tabPageMasterRecord.ResumeLayout(false);
            this.tabControlLow.ResumeLayout(false);
            this.tabPageFamilyInformation.ResumeLayout(false);
            this.groupBoxFamilyInformation.ResumeLayout(false);
            this.groupBoxFamilyInformation.PerformLayout();
            this.groupBoxFamilyInformationFamilyStatus.ResumeLayout(false);
            this.groupBoxFamilyInformationFamilyStatus.PerformLayout();
            this.groupBoxFamilyInformationLanguage.ResumeLayout(false);
            this.groupBoxFamilyInformationLanguage.PerformLayout();
            this.tabPageSpecialInformation.ResumeLayout(false);
            this.groupBoxFamilyInformationOccupation.ResumeLayout(false);
            this.groupBoxSpecialInformationFertility.ResumeLayout(false);
            this.groupBoxSpecialInformationFertility.PerformLayout();
            this.groupBoxSpecialInformationParents.ResumeLayout(false);
            this.groupBoxSpecialInformationParents.PerformLayout();
            this.groupBoxSpecialInformationNetwork.ResumeLayout(false);
            this.groupBoxSpecialInformationNetwork.PerformLayout();
            this.tabPageRisks.ResumeLayout(false);
            this.groupBoxHome.ResumeLayout(false);
            this.groupBoxHome.PerformLayout();
            this.groupBoxRiskFactors.ResumeLayout(false);
            this.groupBoxRiskFactors.PerformLayout();
            this.tabPageBelongs.ResumeLayout(false);
            this.groupBoxSpareTimeCare.ResumeLayout(false);
            this.groupBoxSpareTimeCare.PerformLayout();
            this.groupBoxSchool.ResumeLayout(false);
            this.groupBoxOtherPeople.ResumeLayout(false);
            this.groupBoxOtherPeople.PerformLayout();
            this.groupBoxInstitution.ResumeLayout(false);
            this.groupBoxInstitution.PerformLayout();
            this.tabPageHealthcare.ResumeLayout(false);
            this.groupBox12.ResumeLayout(false);
            this.groupBox11.ResumeLayout(false);
            this.tabPageAdministration.ResumeLayout(false);
            this.groupBoxAdministrationSecondaryAddress.ResumeLayout(false);
            this.groupBoxAdministrationSecondaryAddress.PerformLayout();
            this.groupBoxAdministrationDKAL.ResumeLayout(false);
            this.groupBoxAdministrationPreferredTime.ResumeLayout(false);
            this.groupBoxAdministrationStatus.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.groupBoxRelations.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
