/*
 * A one-row entry strip lays out eight inputs side by side, each in its own bordered panel: a
 * class text box, a date picker, four eye text boxes and two check boxes. Every input is
 * registered with guiWatcher1, and its change event is passed on as ContentChanged only when the
 * date picker's value can be read and reparsed.
 */
namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;
    using PrireRel.ObdeRa.Controls;
    using PrireRel.ObdeRa.Framework;
    using Panel = PrireRel.ObdeRa.Controls.Panel;
    using CheckBox = PrireRel.ObdeRa.Controls.CheckBox;
    using TextBox = PrireRel.ObdeRa.Controls.TextBox;

    public class ctrlPreSchoolSightEntry : System.Windows.Forms.UserControl
    {
        public event EventHandler ContentChanged;
        /// <summary>
        /// Holds guiWatcher1, which is created with this container, so Dispose releases the watcher
        /// along with it.
        /// </summary>
        private Container components;

        public ctrlPreSchoolSightEntry()
        {
            this.InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if ((disposing && (this.components != null)))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panel17 = new Panel();
            this.checkBoxSightReferral = new CheckBox();
            this.panel16 = new Panel();
            this.checkBoxBinocularSight = new CheckBox();
            this.panel15 = new Panel();
            this.textBoxLeftEyeWithCorrection = new TextBox();
            this.panel14 = new Panel();
            this.textBoxRightEyeWithCorrection = new TextBox();
            this.panel13 = new Panel();
            this.textBoxLeftEyeWithoutCorrection = new TextBox();
            this.panel12 = new Panel();
            this.textBoxRightEyeWithoutCorrection = new TextBox();
            this.panel11 = new Panel();
            this.simpleDateTimePickerSightEntryDate = new SimpleDateTimePicker();
            this.panel10 = new Panel();
            this.textBoxClassName = new TextBox();
            this.guiWatcher1 = new GUIWatcher(this.components);
            this.panel17.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel10.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel17
            // 
            this.panel17.BackColor = System.Drawing.Color.Transparent;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.checkBoxSightReferral);
            this.panel17.Location = new System.Drawing.Point(313, 0);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(27, 32);
            this.panel17.TabIndex = 7;
            // 
            // checkBoxSightReferral
            // 
            this.checkBoxSightReferral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSightReferral.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxSightReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSightReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSightReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxSightReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSightReferral.Location = new System.Drawing.Point(7, 8);
            this.checkBoxSightReferral.Name = "checkBoxSightReferral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSightReferral, true);
            this.checkBoxSightReferral.Size = new System.Drawing.Size(16, 15);
            this.checkBoxSightReferral.TabIndex = 0;
            this.checkBoxSightReferral.Text = "__";
            this.checkBoxSightReferral.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxSightReferral.UseVisualStyleBackColor = false;
            this.checkBoxSightReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel16
            // 
            this.panel16.BackColor = System.Drawing.Color.Transparent;
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.checkBoxBinocularSight);
            this.panel16.Location = new System.Drawing.Point(275, 0);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(38, 32);
            this.panel16.TabIndex = 6;
            // 
            // checkBoxBinocularSight
            // 
            this.checkBoxBinocularSight.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxBinocularSight.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.checkBoxBinocularSight.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxBinocularSight.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxBinocularSight.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxBinocularSight.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxBinocularSight.Location = new System.Drawing.Point(12, 8);
            this.checkBoxBinocularSight.Name = "checkBoxBinocularSight";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxBinocularSight, true);
            this.checkBoxBinocularSight.Size = new System.Drawing.Size(16, 15);
            this.checkBoxBinocularSight.TabIndex = 1;
            this.checkBoxBinocularSight.Text = "__";
            this.checkBoxBinocularSight.UseVisualStyleBackColor = false;
            this.checkBoxBinocularSight.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel15
            // 
            this.panel15.BackColor = System.Drawing.Color.Transparent;
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.textBoxLeftEyeWithCorrection);
            this.panel15.Location = new System.Drawing.Point(227, 0);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(48, 32);
            this.panel15.TabIndex = 5;
            // 
            // textBoxLeftEyeWithCorrection
            // 
            this.textBoxLeftEyeWithCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLeftEyeWithCorrection.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLeftEyeWithCorrection.Location = new System.Drawing.Point(4, 8);
            this.textBoxLeftEyeWithCorrection.MaxLength = 5;
            this.textBoxLeftEyeWithCorrection.Name = "textBoxLeftEyeWithCorrection";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLeftEyeWithCorrection, true);
            this.textBoxLeftEyeWithCorrection.Size = new System.Drawing.Size(40, 19);
            this.textBoxLeftEyeWithCorrection.TabIndex = 0;
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.Transparent;
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.textBoxRightEyeWithCorrection);
            this.panel14.Location = new System.Drawing.Point(179, 0);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(48, 32);
            this.panel14.TabIndex = 4;
            // 
            // textBoxRightEyeWithCorrection
            // 
            this.textBoxRightEyeWithCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxRightEyeWithCorrection.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxRightEyeWithCorrection.Location = new System.Drawing.Point(4, 8);
            this.textBoxRightEyeWithCorrection.MaxLength = 5;
            this.textBoxRightEyeWithCorrection.Name = "textBoxRightEyeWithCorrection";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxRightEyeWithCorrection, true);
            this.textBoxRightEyeWithCorrection.Size = new System.Drawing.Size(40, 19);
            this.textBoxRightEyeWithCorrection.TabIndex = 0;
            // 
            // panel13
            // 
            this.panel13.BackColor = System.Drawing.Color.Transparent;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.textBoxLeftEyeWithoutCorrection);
            this.panel13.Location = new System.Drawing.Point(131, 0);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(48, 32);
            this.panel13.TabIndex = 3;
            // 
            // textBoxLeftEyeWithoutCorrection
            // 
            this.textBoxLeftEyeWithoutCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLeftEyeWithoutCorrection.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLeftEyeWithoutCorrection.Location = new System.Drawing.Point(4, 8);
            this.textBoxLeftEyeWithoutCorrection.MaxLength = 5;
            this.textBoxLeftEyeWithoutCorrection.Name = "textBoxLeftEyeWithoutCorrection";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLeftEyeWithoutCorrection, true);
            this.textBoxLeftEyeWithoutCorrection.Size = new System.Drawing.Size(40, 19);
            this.textBoxLeftEyeWithoutCorrection.TabIndex = 0;
            // 
            // panel12
            // 
            this.panel12.BackColor = System.Drawing.Color.Transparent;
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.textBoxRightEyeWithoutCorrection);
            this.panel12.Location = new System.Drawing.Point(83, 0);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(48, 32);
            this.panel12.TabIndex = 2;
            // 
            // textBoxRightEyeWithoutCorrection
            // 
            this.textBoxRightEyeWithoutCorrection.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxRightEyeWithoutCorrection.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxRightEyeWithoutCorrection.Location = new System.Drawing.Point(4, 8);
            this.textBoxRightEyeWithoutCorrection.MaxLength = 5;
            this.textBoxRightEyeWithoutCorrection.Name = "textBoxRightEyeWithoutCorrection";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxRightEyeWithoutCorrection, true);
            this.textBoxRightEyeWithoutCorrection.Size = new System.Drawing.Size(40, 19);
            this.textBoxRightEyeWithoutCorrection.TabIndex = 0;
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.Transparent;
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.simpleDateTimePickerSightEntryDate);
            this.panel11.Location = new System.Drawing.Point(23, 0);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(60, 32);
            this.panel11.TabIndex = 1;
            // 
            // simpleDateTimePickerSightEntryDate
            // 
            this.simpleDateTimePickerSightEntryDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerSightEntryDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerSightEntryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerSightEntryDate.DateTime = new System.DateTime(((long)(0)));
            this.simpleDateTimePickerSightEntryDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerSightEntryDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerSightEntryDate.FourDigitYear = false;
            this.simpleDateTimePickerSightEntryDate.Location = new System.Drawing.Point(3, 8);
            this.simpleDateTimePickerSightEntryDate.Name = "simpleDateTimePickerSightEntryDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerSightEntryDate, true);
            this.simpleDateTimePickerSightEntryDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerSightEntryDate.TabIndex = 0;
            this.simpleDateTimePickerSightEntryDate.Value = new System.DateTime(((long)(0)));
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.Transparent;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.textBoxClassName);
            this.panel10.Location = new System.Drawing.Point(0, 0);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(23, 32);
            this.panel10.TabIndex = 0;
            // 
            // textBoxClassName
            // 
            this.textBoxClassName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxClassName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxClassName.Location = new System.Drawing.Point(4, 8);
            this.textBoxClassName.MaxLength = 3;
            this.textBoxClassName.Name = "textBoxClassName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxClassName, true);
            this.textBoxClassName.Size = new System.Drawing.Size(16, 19);
            this.textBoxClassName.TabIndex = 0;
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlPreSchoolSightEntry
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.Controls.Add(this.panel17);
            this.Controls.Add(this.panel16);
            this.Controls.Add(this.panel15);
            this.Controls.Add(this.panel14);
            this.Controls.Add(this.panel13);
            this.Controls.Add(this.panel12);
            this.Controls.Add(this.panel11);
            this.Controls.Add(this.panel10);
            this.Location = new System.Drawing.Point(200, 100);
            this.Name = "ctrlPreSchoolSightEntry";
            this.Size = new System.Drawing.Size(440, 32);
            this.panel17.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel15.PerformLayout();
            this.panel14.ResumeLayout(false);
            this.panel14.PerformLayout();
            this.panel13.ResumeLayout(false);
            this.panel13.PerformLayout();
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel11.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.ResumeLayout(false);
        }
        #endregion

        private Panel panel17;
        private Panel panel16;
        private Panel panel15;
        private Panel panel14;
        private Panel panel13;
        private Panel panel12;
        private Panel panel11;
        private Panel panel10;
        internal CheckBox checkBoxSightReferral;
        internal CheckBox checkBoxBinocularSight;
        internal TextBox textBoxLeftEyeWithCorrection;
        internal TextBox textBoxRightEyeWithCorrection;
        internal TextBox textBoxLeftEyeWithoutCorrection;
        internal TextBox textBoxRightEyeWithoutCorrection;
        internal SimpleDateTimePicker simpleDateTimePickerSightEntryDate;
        internal TextBox textBoxClassName;
        internal GUIWatcher guiWatcher1;

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            // With no subscribers, the date check is skipped entirely.
            if (this.ContentChanged != null)
            {
                try
                {
                    // Acts only as a check: if reading or reparsing the picker's value throws, the
                    // change is dropped silently.
                    System.DateTime.Parse(this.simpleDateTimePickerSightEntryDate.Value.ToString());
                }
                catch
                {
                    return;
                }

                // Passes on the watcher's sender and arguments unchanged.
                this.ContentChanged(sender, e);
            }
        }
    }
}
