/*
 * Sets position, size, tab order and change notification for the family and language controls.
 */
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
	public partial class EditChildControl : UserControl
	{
        private void InitializeComponentPart2()
        {
            this.CheckBoxYesNoLivingWithBothParentsFive.NullableBoolean = null;
            this.CheckBoxYesNoLivingWithBothParentsFive.NullableValue = null;
            this.CheckBoxYesNoLivingWithBothParentsFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxYesNoLivingWithBothParentsFive.TabIndex = 11;
            this.CheckBoxYesNoLivingWithBothParentsFive.UseMorFarLabels = false;
            this.CheckBoxYesNoLivingWithBothParentsFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxLivesWithOthersTextPostSchool
            // 
            this.textBoxLivesWithOthersTextPostSchool.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLivesWithOthersTextPostSchool.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLivesWithOthersTextPostSchool.Location = new System.Drawing.Point(423, 130);
            this.textBoxLivesWithOthersTextPostSchool.Name = "textBoxLivesWithOthersTextPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLivesWithOthersTextPostSchool, true);
            this.textBoxLivesWithOthersTextPostSchool.Size = new System.Drawing.Size(74, 22);
            this.textBoxLivesWithOthersTextPostSchool.TabIndex = 36;
            // 
            // textBoxLivesWithOthersTextPreSchool
            // 
            this.textBoxLivesWithOthersTextPreSchool.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLivesWithOthersTextPreSchool.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLivesWithOthersTextPreSchool.Location = new System.Drawing.Point(328, 130);
            this.textBoxLivesWithOthersTextPreSchool.Name = "textBoxLivesWithOthersTextPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLivesWithOthersTextPreSchool, true);
            this.textBoxLivesWithOthersTextPreSchool.Size = new System.Drawing.Size(75, 22);
            this.textBoxLivesWithOthersTextPreSchool.TabIndex = 26;
            // 
            // textBoxLivesWithOthersTextFive
            // 
            this.textBoxLivesWithOthersTextFive.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLivesWithOthersTextFive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLivesWithOthersTextFive.Location = new System.Drawing.Point(238, 130);
            this.textBoxLivesWithOthersTextFive.Name = "textBoxLivesWithOthersTextFive";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLivesWithOthersTextFive, true);
            this.textBoxLivesWithOthersTextFive.Size = new System.Drawing.Size(77, 22);
            this.textBoxLivesWithOthersTextFive.TabIndex = 16;
            // 
            // textBoxLivesWithOthersTextZero
            // 
            this.textBoxLivesWithOthersTextZero.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLivesWithOthersTextZero.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLivesWithOthersTextZero.Location = new System.Drawing.Point(152, 130);
            this.textBoxLivesWithOthersTextZero.Name = "textBoxLivesWithOthersTextZero";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLivesWithOthersTextZero, true);
            this.textBoxLivesWithOthersTextZero.Size = new System.Drawing.Size(76, 22);
            this.textBoxLivesWithOthersTextZero.TabIndex = 6;
            // 
            // CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool
            // 
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.Location = new System.Drawing.Point(415, 161);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.Name = "CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool, true);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.NullableBoolean = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.NullableValue = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.Size = new System.Drawing.Size(82, 17);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.TabIndex = 37;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool
            // 
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.Location = new System.Drawing.Point(320, 161);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.Name = "CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool, true);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.NullableBoolean = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.NullableValue = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.TabIndex = 27;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoChildrenOfDifferentMarriagesFive
            // 
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.Location = new System.Drawing.Point(230, 162);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.Name = "CheckBoxYesNoChildrenOfDifferentMarriagesFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoChildrenOfDifferentMarriagesFive, true);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.NullableBoolean = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.NullableValue = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.TabIndex = 17;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.UseMorFarLabels = false;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithOthersPostSchool
            // 
            this.CheckBoxLivesWithOthersPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithOthersPostSchool.Location = new System.Drawing.Point(415, 112);
            this.CheckBoxLivesWithOthersPostSchool.Name = "CheckBoxLivesWithOthersPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithOthersPostSchool, true);
            this.CheckBoxLivesWithOthersPostSchool.NullableBoolean = null;
            this.CheckBoxLivesWithOthersPostSchool.NullableValue = null;
            this.CheckBoxLivesWithOthersPostSchool.Size = new System.Drawing.Size(82, 17);
            this.CheckBoxLivesWithOthersPostSchool.TabIndex = 35;
            this.CheckBoxLivesWithOthersPostSchool.UseMorFarLabels = false;
            this.CheckBoxLivesWithOthersPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithOthersPreSchool
            // 
            this.CheckBoxLivesWithOthersPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithOthersPreSchool.Location = new System.Drawing.Point(320, 112);
            this.CheckBoxLivesWithOthersPreSchool.Name = "CheckBoxLivesWithOthersPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithOthersPreSchool, true);
            this.CheckBoxLivesWithOthersPreSchool.NullableBoolean = null;
            this.CheckBoxLivesWithOthersPreSchool.NullableValue = null;
            this.CheckBoxLivesWithOthersPreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivesWithOthersPreSchool.TabIndex = 25;
            this.CheckBoxLivesWithOthersPreSchool.UseMorFarLabels = false;
            this.CheckBoxLivesWithOthersPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithOthersFive
            // 
            this.CheckBoxLivesWithOthersFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithOthersFive.Location = new System.Drawing.Point(230, 112);
            this.CheckBoxLivesWithOthersFive.Name = "CheckBoxLivesWithOthersFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithOthersFive, true);
            this.CheckBoxLivesWithOthersFive.NullableBoolean = null;
            this.CheckBoxLivesWithOthersFive.NullableValue = null;
            this.CheckBoxLivesWithOthersFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivesWithOthersFive.TabIndex = 15;
            this.CheckBoxLivesWithOthersFive.UseMorFarLabels = false;
            this.CheckBoxLivesWithOthersFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithOthersZero
            // 
            this.CheckBoxLivesWithOthersZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithOthersZero.Location = new System.Drawing.Point(143, 111);
            this.CheckBoxLivesWithOthersZero.Name = "CheckBoxLivesWithOthersZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithOthersZero, true);
            this.CheckBoxLivesWithOthersZero.NullableBoolean = null;
            this.CheckBoxLivesWithOthersZero.NullableValue = null;
            this.CheckBoxLivesWithOthersZero.Size = new System.Drawing.Size(85, 17);
            this.CheckBoxLivesWithOthersZero.TabIndex = 5;
            this.CheckBoxLivesWithOthersZero.UseMorFarLabels = false;
            this.CheckBoxLivesWithOthersZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithBothPartTimePostSchool
            // 
            this.CheckBoxLivesWithBothPartTimePostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithBothPartTimePostSchool.Location = new System.Drawing.Point(415, 93);
            this.CheckBoxLivesWithBothPartTimePostSchool.Name = "CheckBoxLivesWithBothPartTimePostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithBothPartTimePostSchool, true);
            this.CheckBoxLivesWithBothPartTimePostSchool.NullableBoolean = null;
            this.CheckBoxLivesWithBothPartTimePostSchool.NullableValue = null;
            this.CheckBoxLivesWithBothPartTimePostSchool.Size = new System.Drawing.Size(82, 17);
            this.CheckBoxLivesWithBothPartTimePostSchool.TabIndex = 34;
            this.CheckBoxLivesWithBothPartTimePostSchool.UseMorFarLabels = false;
            this.CheckBoxLivesWithBothPartTimePostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithBothPartTimePreSchool
            // 
            this.CheckBoxLivesWithBothPartTimePreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithBothPartTimePreSchool.Location = new System.Drawing.Point(320, 93);
            this.CheckBoxLivesWithBothPartTimePreSchool.Name = "CheckBoxLivesWithBothPartTimePreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithBothPartTimePreSchool, true);
            this.CheckBoxLivesWithBothPartTimePreSchool.NullableBoolean = null;
            this.CheckBoxLivesWithBothPartTimePreSchool.NullableValue = null;
            this.CheckBoxLivesWithBothPartTimePreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivesWithBothPartTimePreSchool.TabIndex = 24;
            this.CheckBoxLivesWithBothPartTimePreSchool.UseMorFarLabels = false;
            this.CheckBoxLivesWithBothPartTimePreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithBothPartTimeFive
            // 
            this.CheckBoxLivesWithBothPartTimeFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithBothPartTimeFive.Location = new System.Drawing.Point(230, 93);
            this.CheckBoxLivesWithBothPartTimeFive.Name = "CheckBoxLivesWithBothPartTimeFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithBothPartTimeFive, true);
            this.CheckBoxLivesWithBothPartTimeFive.NullableBoolean = null;
            this.CheckBoxLivesWithBothPartTimeFive.NullableValue = null;
            this.CheckBoxLivesWithBothPartTimeFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivesWithBothPartTimeFive.TabIndex = 14;
            this.CheckBoxLivesWithBothPartTimeFive.UseMorFarLabels = false;
            this.CheckBoxLivesWithBothPartTimeFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivesWithBothPartTimeZero
            // 
            this.CheckBoxLivesWithBothPartTimeZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivesWithBothPartTimeZero.Location = new System.Drawing.Point(143, 92);
            this.CheckBoxLivesWithBothPartTimeZero.Name = "CheckBoxLivesWithBothPartTimeZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivesWithBothPartTimeZero, true);
            this.CheckBoxLivesWithBothPartTimeZero.NullableBoolean = null;
            this.CheckBoxLivesWithBothPartTimeZero.NullableValue = null;
            this.CheckBoxLivesWithBothPartTimeZero.Size = new System.Drawing.Size(85, 17);
            this.CheckBoxLivesWithBothPartTimeZero.TabIndex = 4;
            this.CheckBoxLivesWithBothPartTimeZero.UseMorFarLabels = false;
            this.CheckBoxLivesWithBothPartTimeZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithFatherPostSchool
            // 
            this.CheckBoxLivingWithFatherPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithFatherPostSchool.Location = new System.Drawing.Point(415, 73);
            this.CheckBoxLivingWithFatherPostSchool.Name = "CheckBoxLivingWithFatherPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithFatherPostSchool, true);
            this.CheckBoxLivingWithFatherPostSchool.NullableBoolean = null;
            this.CheckBoxLivingWithFatherPostSchool.NullableValue = null;
            this.CheckBoxLivingWithFatherPostSchool.Size = new System.Drawing.Size(82, 17);
            this.CheckBoxLivingWithFatherPostSchool.TabIndex = 33;
            this.CheckBoxLivingWithFatherPostSchool.UseMorFarLabels = false;
            this.CheckBoxLivingWithFatherPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithFatherPreSchool
            // 
            this.CheckBoxLivingWithFatherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithFatherPreSchool.Location = new System.Drawing.Point(320, 73);
            this.CheckBoxLivingWithFatherPreSchool.Name = "CheckBoxLivingWithFatherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithFatherPreSchool, true);
            this.CheckBoxLivingWithFatherPreSchool.NullableBoolean = null;
            this.CheckBoxLivingWithFatherPreSchool.NullableValue = null;
            this.CheckBoxLivingWithFatherPreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivingWithFatherPreSchool.TabIndex = 23;
            this.CheckBoxLivingWithFatherPreSchool.UseMorFarLabels = false;
            this.CheckBoxLivingWithFatherPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithFatherFive
            // 
            this.CheckBoxLivingWithFatherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithFatherFive.Location = new System.Drawing.Point(230, 73);
            this.CheckBoxLivingWithFatherFive.Name = "CheckBoxLivingWithFatherFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithFatherFive, true);
            this.CheckBoxLivingWithFatherFive.NullableBoolean = null;
            this.CheckBoxLivingWithFatherFive.NullableValue = null;
            this.CheckBoxLivingWithFatherFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivingWithFatherFive.TabIndex = 13;
            this.CheckBoxLivingWithFatherFive.UseMorFarLabels = false;
            this.CheckBoxLivingWithFatherFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithFatherZero
            // 
            this.CheckBoxLivingWithFatherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithFatherZero.Location = new System.Drawing.Point(143, 72);
            this.CheckBoxLivingWithFatherZero.Name = "CheckBoxLivingWithFatherZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithFatherZero, true);
            this.CheckBoxLivingWithFatherZero.NullableBoolean = null;
            this.CheckBoxLivingWithFatherZero.NullableValue = null;
            this.CheckBoxLivingWithFatherZero.Size = new System.Drawing.Size(85, 17);
            this.CheckBoxLivingWithFatherZero.TabIndex = 3;
            this.CheckBoxLivingWithFatherZero.UseMorFarLabels = false;
            this.CheckBoxLivingWithFatherZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoLivingWithBothParentsZero
            // 
            this.CheckBoxYesNoLivingWithBothParentsZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoLivingWithBothParentsZero.Location = new System.Drawing.Point(143, 29);
            this.CheckBoxYesNoLivingWithBothParentsZero.Name = "CheckBoxYesNoLivingWithBothParentsZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoLivingWithBothParentsZero, true);
            this.CheckBoxYesNoLivingWithBothParentsZero.NullableBoolean = null;
            this.CheckBoxYesNoLivingWithBothParentsZero.NullableValue = null;
            this.CheckBoxYesNoLivingWithBothParentsZero.Size = new System.Drawing.Size(85, 17);
            this.CheckBoxYesNoLivingWithBothParentsZero.TabIndex = 1;
            this.CheckBoxYesNoLivingWithBothParentsZero.UseMorFarLabels = false;
            this.CheckBoxYesNoLivingWithBothParentsZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithMotherPostSchool
            // 
            this.CheckBoxLivingWithMotherPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithMotherPostSchool.Location = new System.Drawing.Point(415, 51);
            this.CheckBoxLivingWithMotherPostSchool.Name = "CheckBoxLivingWithMotherPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithMotherPostSchool, true);
            this.CheckBoxLivingWithMotherPostSchool.NullableBoolean = null;
            this.CheckBoxLivingWithMotherPostSchool.NullableValue = null;
            this.CheckBoxLivingWithMotherPostSchool.Size = new System.Drawing.Size(82, 17);
            this.CheckBoxLivingWithMotherPostSchool.TabIndex = 32;
            this.CheckBoxLivingWithMotherPostSchool.UseMorFarLabels = false;
            this.CheckBoxLivingWithMotherPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithMotherPreSchool
            // 
            this.CheckBoxLivingWithMotherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithMotherPreSchool.Location = new System.Drawing.Point(320, 51);
            this.CheckBoxLivingWithMotherPreSchool.Name = "CheckBoxLivingWithMotherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithMotherPreSchool, true);
            this.CheckBoxLivingWithMotherPreSchool.NullableBoolean = null;
            this.CheckBoxLivingWithMotherPreSchool.NullableValue = null;
            this.CheckBoxLivingWithMotherPreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivingWithMotherPreSchool.TabIndex = 22;
            this.CheckBoxLivingWithMotherPreSchool.UseMorFarLabels = false;
            this.CheckBoxLivingWithMotherPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithMotherFive
            // 
            this.CheckBoxLivingWithMotherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithMotherFive.Location = new System.Drawing.Point(230, 51);
            this.CheckBoxLivingWithMotherFive.Name = "CheckBoxLivingWithMotherFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithMotherFive, true);
            this.CheckBoxLivingWithMotherFive.NullableBoolean = null;
            this.CheckBoxLivingWithMotherFive.NullableValue = null;
            this.CheckBoxLivingWithMotherFive.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxLivingWithMotherFive.TabIndex = 12;
            this.CheckBoxLivingWithMotherFive.UseMorFarLabels = false;
            this.CheckBoxLivingWithMotherFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxLivingWithMotherZero
            // 
            this.CheckBoxLivingWithMotherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxLivingWithMotherZero.Location = new System.Drawing.Point(143, 50);
            this.CheckBoxLivingWithMotherZero.Name = "CheckBoxLivingWithMotherZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxLivingWithMotherZero, true);
            this.CheckBoxLivingWithMotherZero.NullableBoolean = null;
            this.CheckBoxLivingWithMotherZero.NullableValue = null;
            this.CheckBoxLivingWithMotherZero.Size = new System.Drawing.Size(85, 17);
            this.CheckBoxLivingWithMotherZero.TabIndex = 2;
            this.CheckBoxLivingWithMotherZero.UseMorFarLabels = false;
            this.CheckBoxLivingWithMotherZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoLivingWithBothParentsPostSchool
            // 
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.Location = new System.Drawing.Point(415, 32);
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.Name = "CheckBoxYesNoLivingWithBothParentsPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoLivingWithBothParentsPostSchool, true);
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.NullableBoolean = null;
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.NullableValue = null;
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.Size = new System.Drawing.Size(83, 19);
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.TabIndex = 31;
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoLivingWithBothParentsPreSchool
            // 
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.Location = new System.Drawing.Point(320, 32);
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.Name = "CheckBoxYesNoLivingWithBothParentsPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoLivingWithBothParentsPreSchool, true);
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.NullableBoolean = null;
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.NullableValue = null;
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.TabIndex = 21;
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label18
            // 
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Font = new System.Drawing.Font("Verdana", 7F);
            this.label18.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label18.Location = new System.Drawing.Point(3, 115);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(147, 16);
            this.label18.TabIndex = 31;
            this.label18.Text = "Bor hos andre";
            // 
            // label19
            // 
            this.label19.BackColor = System.Drawing.Color.Transparent;
            this.label19.Font = new System.Drawing.Font("Verdana", 7F);
            this.label19.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label19.Location = new System.Drawing.Point(3, 96);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(147, 16);
            this.label19.TabIndex = 30;
            this.label19.Text = "Bor hos mor/far på skift";
            // 
            // label20
            // 
            this.label20.BackColor = System.Drawing.Color.Transparent;
            this.label20.Font = new System.Drawing.Font("Verdana", 7F);
            this.label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label20.Location = new System.Drawing.Point(3, 76);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(147, 16);
            this.label20.TabIndex = 29;
            this.label20.Text = "Bor hos far";
            // 
            // label21
            // 
            this.label21.BackColor = System.Drawing.Color.Transparent;
            this.label21.Font = new System.Drawing.Font("Verdana", 7F);
            this.label21.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label21.Location = new System.Drawing.Point(3, 55);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(147, 16);
            this.label21.TabIndex = 28;
            this.label21.Text = "Bor hos mor";
            // 
            // label22
            // 
            this.label22.BackColor = System.Drawing.Color.Transparent;
            this.label22.Font = new System.Drawing.Font("Verdana", 7F);
            this.label22.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label22.Location = new System.Drawing.Point(429, 19);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(62, 16);
            this.label22.TabIndex = 27;
            this.label22.Text = "Udskoling";
            // 
            // label23
            // 
            this.label23.BackColor = System.Drawing.Color.Transparent;
            this.label23.Font = new System.Drawing.Font("Verdana", 7F);
            this.label23.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label23.Location = new System.Drawing.Point(336, 19);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(67, 16);
            this.label23.TabIndex = 26;
            this.label23.Text = "Indskoling";
            // 
            // label25
            // 
            this.label25.BackColor = System.Drawing.Color.Transparent;
            this.label25.Font = new System.Drawing.Font("Verdana", 7F);
            this.label25.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label25.Location = new System.Drawing.Point(252, 19);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(54, 16);
            this.label25.TabIndex = 25;
            this.label25.Text = "1-5 år";
            // 
            // label27
            // 
            this.label27.BackColor = System.Drawing.Color.Transparent;
            this.label27.Font = new System.Drawing.Font("Verdana", 7F);
            this.label27.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label27.Location = new System.Drawing.Point(172, 19);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(54, 16);
            this.label27.TabIndex = 24;
            this.label27.Text = "0-1 år";
            // 
            // CheckBoxYesNoChildrenOfDifferentMarriagesZero
            // 
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.Location = new System.Drawing.Point(143, 161);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.Name = "CheckBoxYesNoChildrenOfDifferentMarriagesZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoChildrenOfDifferentMarriagesZero, true);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.NullableBoolean = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.NullableValue = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.Size = new System.Drawing.Size(96, 17);
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.TabIndex = 7;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.UseMorFarLabels = false;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label77
            // 
            this.label77.BackColor = System.Drawing.Color.Transparent;
            this.label77.Font = new System.Drawing.Font("Verdana", 7F);
            this.label77.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label77.Location = new System.Drawing.Point(3, 212);
            this.label77.Name = "label77";
            this.label77.Size = new System.Drawing.Size(120, 16);
            this.label77.TabIndex = 15;
            this.label77.Text = "Forældremyndighed";
            // 
            // label28
            // 
            this.label28.BackColor = System.Drawing.Color.Transparent;
            this.label28.Font = new System.Drawing.Font("Verdana", 7F);
            this.label28.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label28.Location = new System.Drawing.Point(3, 165);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(176, 16);
            this.label28.TabIndex = 4;
            this.label28.Text = "Sammenbragt familie";
            // 
            // label29
            // 
            this.label29.BackColor = System.Drawing.Color.Transparent;
            this.label29.Font = new System.Drawing.Font("Verdana", 7F);
            this.label29.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label29.Location = new System.Drawing.Point(3, 33);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(147, 16);
            this.label29.TabIndex = 0;
            this.label29.Text = "Bor med begge forældre";
            // 
            // groupBoxFamilyInformationLanguage
            // 
            this.groupBoxFamilyInformationLanguage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxFamilyInformationLanguage.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.comboBoxNativeLanguage);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.label45);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.comboBoxIntepreterRequiredFrom);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.label46);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.textBoxLanguageSpoken);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.CheckBoxYesNoIntepreterRequired);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.label47);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.label48);
            this.groupBoxFamilyInformationLanguage.Controls.Add(this.label49);
            this.groupBoxFamilyInformationLanguage.Location = new System.Drawing.Point(502, 1);
            this.groupBoxFamilyInformationLanguage.Name = "groupBoxFamilyInformationLanguage";
            this.groupBoxFamilyInformationLanguage.Size = new System.Drawing.Size(351, 128);
            this.groupBoxFamilyInformationLanguage.TabIndex = 5;
            this.groupBoxFamilyInformationLanguage.TabStop = false;
            this.groupBoxFamilyInformationLanguage.Text = "Sprog";
            // 
            // comboBoxNativeLanguage
            // 
            this.comboBoxNativeLanguage.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxNativeLanguage.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxNativeLanguage.ItemHeight = 14;
            this.comboBoxNativeLanguage.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
            this.comboBoxNativeLanguage.Location = new System.Drawing.Point(134, 44);
            this.comboBoxNativeLanguage.MaxDropDownItems = 25;
            this.comboBoxNativeLanguage.Name = "comboBoxNativeLanguage";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxNativeLanguage, true);
            this.comboBoxNativeLanguage.Size = new System.Drawing.Size(88, 19);
            this.comboBoxNativeLanguage.TabIndex = 2;
            // 
            // label45
            // 
            this.label45.BackColor = System.Drawing.Color.Transparent;
            this.label45.Font = new System.Drawing.Font("Verdana", 7F);
            this.label45.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label45.Location = new System.Drawing.Point(8, 47);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(136, 16);
            this.label45.TabIndex = 42;
            this.label45.Text = "Modersmål";
            // 
            // comboBoxIntepreterRequiredFrom
            // 
            this.comboBoxIntepreterRequiredFrom.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxIntepreterRequiredFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxIntepreterRequiredFrom.ItemHeight = 14;
            this.comboBoxIntepreterRequiredFrom.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
            this.comboBoxIntepreterRequiredFrom.Location = new System.Drawing.Point(255, 88);
            this.comboBoxIntepreterRequiredFrom.MaxDropDownItems = 25;
            this.comboBoxIntepreterRequiredFrom.Name = "comboBoxIntepreterRequiredFrom";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxIntepreterRequiredFrom, true);
            this.comboBoxIntepreterRequiredFrom.Size = new System.Drawing.Size(88, 19);
            this.comboBoxIntepreterRequiredFrom.TabIndex = 5;
            // 
            // label46
            // 
            this.label46.BackColor = System.Drawing.Color.Transparent;
            this.label46.Font = new System.Drawing.Font("Verdana", 7F);
            this.label46.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label46.Location = new System.Drawing.Point(217, 91);
            this.label46.Name = "label46";
            this.label46.Size = new System.Drawing.Size(40, 16);
            this.label46.TabIndex = 41;
            this.label46.Text = "Sprog";
            // 
            // textBoxLanguageSpoken
            // 
            this.textBoxLanguageSpoken.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLanguageSpoken.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxLanguageSpoken.Location = new System.Drawing.Point(134, 66);
            this.textBoxLanguageSpoken.MaxLength = 30;
            this.textBoxLanguageSpoken.Name = "textBoxLanguageSpoken";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLanguageSpoken, true);
            this.textBoxLanguageSpoken.Size = new System.Drawing.Size(209, 22);
            this.textBoxLanguageSpoken.TabIndex = 3;
            this.textBoxLanguageSpoken.Text = " ";
            // 
            // CheckBoxYesNoIntepreterRequired
            // 
            this.CheckBoxYesNoIntepreterRequired.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoIntepreterRequired.Location = new System.Drawing.Point(127, 88);
            this.CheckBoxYesNoIntepreterRequired.Name = "CheckBoxYesNoIntepreterRequired";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoIntepreterRequired, true);
            this.CheckBoxYesNoIntepreterRequired.NullableBoolean = null;
            this.CheckBoxYesNoIntepreterRequired.NullableValue = null;
            this.CheckBoxYesNoIntepreterRequired.Size = new System.Drawing.Size(96, 20);
            this.CheckBoxYesNoIntepreterRequired.TabIndex = 4;
            this.CheckBoxYesNoIntepreterRequired.UseMorFarLabels = false;
            this.CheckBoxYesNoIntepreterRequired.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label47
            // 
            this.label47.BackColor = System.Drawing.Color.Transparent;
            this.label47.Font = new System.Drawing.Font("Verdana", 7F);
            this.label47.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label47.Location = new System.Drawing.Point(8, 92);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(136, 16);
            this.label47.TabIndex = 3;
            this.label47.Text = "Tolk nødvendig";
            // 
            // label48
            // 
            this.label48.BackColor = System.Drawing.Color.Transparent;
            this.label48.Font = new System.Drawing.Font("Verdana", 7F);
            this.label48.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label48.Location = new System.Drawing.Point(8, 68);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(136, 16);
            this.label48.TabIndex = 2;
            this.label48.Text = "Sprog i hjemmet";
            // 
            // label49
            // 
            this.label49.BackColor = System.Drawing.Color.Transparent;
            this.label49.Font = new System.Drawing.Font("Verdana", 7F);
            this.label49.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label49.Location = new System.Drawing.Point(8, 25);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(194, 16);
            this.label49.TabIndex = 1;
            this.label49.Text = "Der skal tages stilling til sproget";
            // 
            // tabPageSpecialInformation
            // 
            this.tabPageSpecialInformation.BackColor = Color.White;
            this.tabPageSpecialInformation.Controls.Add(this.groupBoxFamilyInformationOccupation);
            this.tabPageSpecialInformation.Controls.Add(this.groupBoxSpecialInformationFertility);
            this.tabPageSpecialInformation.Controls.Add(this.groupBoxSpecialInformationParents);
            this.tabPageSpecialInformation.Controls.Add(this.groupBoxSpecialInformationNetwork);
            this.tabPageSpecialInformation.Location = new System.Drawing.Point(4, 25);
            this.tabPageSpecialInformation.Name = "tabPageSpecialInformation";
            this.tabPageSpecialInformation.Size = new System.Drawing.Size(856, 272);
            this.tabPageSpecialInformation.TabIndex = 2;
            this.tabPageSpecialInformation.Text = "Særlige opl.";
            // 
            // groupBoxFamilyInformationOccupation
            // 
            this.groupBoxFamilyInformationOccupation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxFamilyInformationOccupation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusFatherPreSchool);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusFatherFive);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusFatherZero);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusMotherPreSchool);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusMotherFive);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.CheckBoxYesNoEmploymentStatusMotherZero);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label17);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label14);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label13);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label12);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label16);
            this.groupBoxFamilyInformationOccupation.Controls.Add(this.label15);
            this.groupBoxFamilyInformationOccupation.Location = new System.Drawing.Point(360, 97);
            this.groupBoxFamilyInformationOccupation.Name = "groupBoxFamilyInformationOccupation";
            this.groupBoxFamilyInformationOccupation.Size = new System.Drawing.Size(500, 173);
            this.groupBoxFamilyInformationOccupation.TabIndex = 8;
            this.groupBoxFamilyInformationOccupation.TabStop = false;
            this.groupBoxFamilyInformationOccupation.Text = "Forældre i arbejde";
            // 
            // CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool
            // 
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Location = new System.Drawing.Point(323, 75);
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Name = "CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool, true);
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Size = new System.Drawing.Size(169, 20);
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.TabIndex = 8;
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusFatherPreSchool
            // 
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.Location = new System.Drawing.Point(235, 75);
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.Name = "CheckBoxYesNoEmploymentStatusFatherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusFatherPreSchool, true);
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.TabIndex = 6;
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusFatherFive
            // 
            this.CheckBoxYesNoEmploymentStatusFatherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusFatherFive.Location = new System.Drawing.Point(138, 75);
            this.CheckBoxYesNoEmploymentStatusFatherFive.Name = "CheckBoxYesNoEmploymentStatusFatherFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusFatherFive, true);
            this.CheckBoxYesNoEmploymentStatusFatherFive.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusFatherFive.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusFatherFive.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusFatherFive.TabIndex = 4;
            this.CheckBoxYesNoEmploymentStatusFatherFive.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusFatherFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusFatherZero
            // 
            this.CheckBoxYesNoEmploymentStatusFatherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusFatherZero.Location = new System.Drawing.Point(47, 75);
            this.CheckBoxYesNoEmploymentStatusFatherZero.Name = "CheckBoxYesNoEmploymentStatusFatherZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusFatherZero, true);
            this.CheckBoxYesNoEmploymentStatusFatherZero.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusFatherZero.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusFatherZero.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusFatherZero.TabIndex = 2;
            this.CheckBoxYesNoEmploymentStatusFatherZero.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusFatherZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool
            // 
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Location = new System.Drawing.Point(323, 51);
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Name = "CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool, true);
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Size = new System.Drawing.Size(167, 22);
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.TabIndex = 7;
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusMotherPreSchool
            // 
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.Location = new System.Drawing.Point(235, 51);
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.Name = "CheckBoxYesNoEmploymentStatusMotherPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusMotherPreSchool, true);
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.TabIndex = 5;
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusMotherFive
            // 
            this.CheckBoxYesNoEmploymentStatusMotherFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusMotherFive.Location = new System.Drawing.Point(138, 51);
            this.CheckBoxYesNoEmploymentStatusMotherFive.Name = "CheckBoxYesNoEmploymentStatusMotherFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusMotherFive, true);
            this.CheckBoxYesNoEmploymentStatusMotherFive.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusMotherFive.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusMotherFive.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusMotherFive.TabIndex = 3;
            this.CheckBoxYesNoEmploymentStatusMotherFive.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusMotherFive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoEmploymentStatusMotherZero
            // 
            this.CheckBoxYesNoEmploymentStatusMotherZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoEmploymentStatusMotherZero.Location = new System.Drawing.Point(47, 51);
            this.CheckBoxYesNoEmploymentStatusMotherZero.Name = "CheckBoxYesNoEmploymentStatusMotherZero";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoEmploymentStatusMotherZero, true);
            this.CheckBoxYesNoEmploymentStatusMotherZero.NullableBoolean = null;
            this.CheckBoxYesNoEmploymentStatusMotherZero.NullableValue = null;
            this.CheckBoxYesNoEmploymentStatusMotherZero.Size = new System.Drawing.Size(82, 20);
            this.CheckBoxYesNoEmploymentStatusMotherZero.TabIndex = 1;
            this.CheckBoxYesNoEmploymentStatusMotherZero.UseMorFarLabels = false;
            this.CheckBoxYesNoEmploymentStatusMotherZero.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label17
            // 
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.Font = new System.Drawing.Font("Verdana", 7F);
            this.label17.ForeColor = System.Drawing.Color.Black;
            this.label17.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label17.Location = new System.Drawing.Point(10, 78);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(40, 16);
            this.label17.TabIndex = 19;
            this.label17.Text = "Far";
            // 
            // label14
            // 
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 7F);
            this.label14.ForeColor = System.Drawing.Color.Black;
            this.label14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label14.Location = new System.Drawing.Point(10, 56);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(42, 16);
            this.label14.TabIndex = 19;
            this.label14.Text = "Mor";
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 7F);
            this.label13.ForeColor = System.Drawing.Color.Black;
            this.label13.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label13.Location = new System.Drawing.Point(331, 32);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(69, 24);
            this.label13.TabIndex = 23;
            this.label13.Text = "Udskoling";
            // 
            // label12
            // 
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.Font = new System.Drawing.Font("Verdana", 7F);
            this.label12.ForeColor = System.Drawing.Color.Black;
            this.label12.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label12.Location = new System.Drawing.Point(242, 31);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(69, 24);
            this.label12.TabIndex = 22;
            this.label12.Text = "Indskoling";
            // 
            // label16
            // 
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.Font = new System.Drawing.Font("Verdana", 7F);
            this.label16.ForeColor = System.Drawing.Color.Black;
            this.label16.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label16.Location = new System.Drawing.Point(145, 31);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(44, 24);
            this.label16.TabIndex = 24;
            this.label16.Text = "1-5 år";
            // 
            // label15
            // 
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 7F);
            this.label15.ForeColor = System.Drawing.Color.Black;
            this.label15.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label15.Location = new System.Drawing.Point(55, 31);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(44, 24);
            this.label15.TabIndex = 22;
            this.label15.Text = "0-1 år";
            // 
            // groupBoxSpecialInformationFertility
            // 
            this.groupBoxSpecialInformationFertility.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxSpecialInformationFertility.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxSpecialInformationFertility.Controls.Add(this.textBoxAdoptionAgeMonths);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.comboBoxAdoptionCountry);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label34);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.textBoxAdoptionAgeYrs);
            this.groupBoxSpecialInformationFertility.Controls.Add(this.label40);
        }
    }
}
