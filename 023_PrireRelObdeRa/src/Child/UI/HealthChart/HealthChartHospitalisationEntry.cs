/*
 * A fixed-size input row for one hospitalisation record, made of four bordered panels docked left
 * to right: diagnosis, parent-child separation with a yes/no choice and a cause, date, and number
 * of days. Each input is registered with the watcher for change notification, and the day count is
 * also checked by the validator as a number.
 */
namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
	using System;
	using System.ComponentModel;
	using PrireRel.ObdeRa.Controls;
	using PrireRel.ObdeRa.Framework;

    /// <summary>
	/// Child - UI - HealthChart - HealthChartHospitalisationEntry
	/// </summary>
	public class HealthChartHospitalisationEntry : System.Windows.Forms.UserControl
	{
	    /// <summary>
	    /// Panel1 is added last, so it docks first and sits leftmost; Panel4 fills what remains,
	    /// 432 − (100 + 170 + 100) = 62 pixels.
	    /// </summary>
	    private Panel Panel4;
	    private Panel Panel3;
	    private Panel Panel2;
	    private Panel Panel1;
	    internal TextBox textBoxSeparatedFromParentsCause;
	    internal TextBox textBoxDiagnose;
	    /// <summary>
	    /// Holds at most three digits, so values up to 999.
	    /// </summary>
	    internal TextBox textBoxHospitalisationDuration;
	    internal Label LabelSeparatedFromParents;
	    internal CheckBoxYesNo CheckBoxYesNoSeparatedFromParents;
	    internal DateTimePicker dateTimePickerHospitalisationDate;

	    /// <summary>
		/// GUI Watcher - Validence for GUI
		/// </summary>
		public GUIWatcher guiWatcher1;

        /// <summary>
        /// GUI Validator - Validence for GUI
        /// </summary>
		private PrireRel.Controls.GUIValidator guiValidator1;

		/// <summary>
		/// Owns the watcher and validator, which is why disposing it releases them.
		/// </summary>
		private System.ComponentModel.IContainer components;

        /// <summary>
        /// Create new instance for HealthChartHospitalisationEntry
        /// </summary>
        public HealthChartHospitalisationEntry()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.Panel4 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxHospitalisationDuration = new PrireRel.ObdeRa.Controls.TextBox();
			this.Panel3 = new PrireRel.ObdeRa.Controls.Panel();
			this.dateTimePickerHospitalisationDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.Panel2 = new PrireRel.ObdeRa.Controls.Panel();
			this.LabelSeparatedFromParents = new PrireRel.ObdeRa.Controls.Label();
			this.CheckBoxYesNoSeparatedFromParents = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
			this.textBoxSeparatedFromParentsCause = new PrireRel.ObdeRa.Controls.TextBox();
			this.Panel1 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxDiagnose = new PrireRel.ObdeRa.Controls.TextBox();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
			this.Panel4.SuspendLayout();
			this.Panel3.SuspendLayout();
			this.Panel2.SuspendLayout();
			this.Panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// Panel4
			// 
			this.Panel4.BackColor = System.Drawing.Color.Transparent;
			this.Panel4.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			this.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Panel4.Controls.Add(this.textBoxHospitalisationDuration);
			this.Panel4.Dock = System.Windows.Forms.DockStyle.Fill;
			this.Panel4.Location = new System.Drawing.Point(370, 0);
			this.Panel4.Name = "Panel4";
			this.Panel4.Padding = new System.Windows.Forms.Padding(2, 10, 2, 2);
			this.Panel4.Size = new System.Drawing.Size(62, 48);
			this.Panel4.TabIndex = 7;
			this.Panel4.Text = "Antal dage";
			// 
			// textBoxHospitalisationDuration
			// 
			this.textBoxHospitalisationDuration.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxHospitalisationDuration.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator1.SetHandleTextChanged(this.textBoxHospitalisationDuration, true);
			this.guiValidator1.SetIsNumber(this.textBoxHospitalisationDuration, true);
			this.textBoxHospitalisationDuration.Location = new System.Drawing.Point(2, 27);
			this.textBoxHospitalisationDuration.MaxLength = 3;
			this.textBoxHospitalisationDuration.Name = "textBoxHospitalisationDuration";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxHospitalisationDuration, true);
			this.textBoxHospitalisationDuration.Size = new System.Drawing.Size(30, 19);
			this.textBoxHospitalisationDuration.TabIndex = 1;
			// 
			// Panel3
			// 
			this.Panel3.BackColor = System.Drawing.Color.Transparent;
			this.Panel3.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			this.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Panel3.Controls.Add(this.dateTimePickerHospitalisationDate);
			this.Panel3.Dock = System.Windows.Forms.DockStyle.Left;
			this.Panel3.Location = new System.Drawing.Point(270, 0);
			this.Panel3.Name = "Panel3";
			this.Panel3.Padding = new System.Windows.Forms.Padding(2, 10, 2, 2);
			this.Panel3.Size = new System.Drawing.Size(100, 48);
			this.Panel3.TabIndex = 6;
			this.Panel3.Text = "Dato";
			// 
			// dateTimePickerHospitalisationDate
			// 
			this.dateTimePickerHospitalisationDate.CalendarForeColor = System.Drawing.Color.LightGreen;
			this.dateTimePickerHospitalisationDate.CalendarMonthBackground = System.Drawing.Color.White;
			this.dateTimePickerHospitalisationDate.CalendarTitleBackColor = System.Drawing.Color.Green;
			this.dateTimePickerHospitalisationDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerHospitalisationDate.CustomFormat = "dd-MM-yyyy";
			this.dateTimePickerHospitalisationDate.Location = new System.Drawing.Point(0, 27);
			this.dateTimePickerHospitalisationDate.Name = "dateTimePickerHospitalisationDate";
			this.guiWatcher1.SetNotifyOnChange(this.dateTimePickerHospitalisationDate, true);
			this.dateTimePickerHospitalisationDate.Size = new System.Drawing.Size(99, 20);
			this.dateTimePickerHospitalisationDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Default;
			this.dateTimePickerHospitalisationDate.TabIndex = 0;
			// 
			// Panel2
			// 
			this.Panel2.BackColor = System.Drawing.Color.Transparent;
			this.Panel2.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			this.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Panel2.Controls.Add(this.LabelSeparatedFromParents);
			this.Panel2.Controls.Add(this.CheckBoxYesNoSeparatedFromParents);
			this.Panel2.Controls.Add(this.textBoxSeparatedFromParentsCause);
			this.Panel2.Dock = System.Windows.Forms.DockStyle.Left;
			this.Panel2.Location = new System.Drawing.Point(100, 0);
			this.Panel2.Name = "Panel2";
			this.Panel2.Padding = new System.Windows.Forms.Padding(2);
			this.Panel2.Size = new System.Drawing.Size(170, 48);
			this.Panel2.TabIndex = 5;
			this.Panel2.Text = "Adskillelse forældre - barn";
			// 
			// LabelSeparatedFromParents
			// 
			this.LabelSeparatedFromParents.BackColor = System.Drawing.Color.Transparent;
			this.LabelSeparatedFromParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.LabelSeparatedFromParents.Location = new System.Drawing.Point(96, 8);
			this.LabelSeparatedFromParents.Name = "LabelSeparatedFromParents";
			this.LabelSeparatedFromParents.Size = new System.Drawing.Size(72, 16);
			this.LabelSeparatedFromParents.TabIndex = 6;
			this.LabelSeparatedFromParents.Text = "Ved ja, årsag";
			// 
			// CheckBoxYesNoSeparatedFromParents
			// 
			this.CheckBoxYesNoSeparatedFromParents.BackColor = System.Drawing.Color.White;
			this.CheckBoxYesNoSeparatedFromParents.Location = new System.Drawing.Point(8, 5);
			this.CheckBoxYesNoSeparatedFromParents.Name = "CheckBoxYesNoSeparatedFromParents";
			this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoSeparatedFromParents, true);
			this.CheckBoxYesNoSeparatedFromParents.Size = new System.Drawing.Size(88, 16);
			this.CheckBoxYesNoSeparatedFromParents.TabIndex = 3;
			this.CheckBoxYesNoSeparatedFromParents.UseMorFarLabels = false;
			this.CheckBoxYesNoSeparatedFromParents.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// textBoxSeparatedFromParentsCause
			// 
			this.textBoxSeparatedFromParentsCause.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.textBoxSeparatedFromParentsCause.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxSeparatedFromParentsCause.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxSeparatedFromParentsCause.Location = new System.Drawing.Point(2, 27);
			this.textBoxSeparatedFromParentsCause.Name = "textBoxSeparatedFromParentsCause";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxSeparatedFromParentsCause, true);
			this.textBoxSeparatedFromParentsCause.Size = new System.Drawing.Size(166, 19);
			this.textBoxSeparatedFromParentsCause.TabIndex = 7;
			// 
			// Panel1
			// 
			this.Panel1.BackColor = System.Drawing.Color.Transparent;
			this.Panel1.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
			this.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.Panel1.Controls.Add(this.textBoxDiagnose);
			this.Panel1.Dock = System.Windows.Forms.DockStyle.Left;
			this.Panel1.Location = new System.Drawing.Point(0, 0);
			this.Panel1.Name = "Panel1";
			this.Panel1.Padding = new System.Windows.Forms.Padding(2, 10, 2, 2);
			this.Panel1.Size = new System.Drawing.Size(100, 48);
			this.Panel1.TabIndex = 4;
			this.Panel1.Text = "Diagnose";
			// 
			// textBoxDiagnose
			// 
			this.textBoxDiagnose.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.textBoxDiagnose.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDiagnose.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxDiagnose.Location = new System.Drawing.Point(2, 27);
			this.textBoxDiagnose.Name = "textBoxDiagnose";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxDiagnose, true);
			this.textBoxDiagnose.Size = new System.Drawing.Size(96, 19);
			this.textBoxDiagnose.TabIndex = 0;
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = true;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// HealthChartHospitalisationEntry
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(248)), ((System.Byte)(254)), ((System.Byte)(245)));
			this.Controls.Add(this.Panel4);
			this.Controls.Add(this.Panel3);
			this.Controls.Add(this.Panel2);
			this.Controls.Add(this.Panel1);
			this.Location = new System.Drawing.Point(200, 100);
			this.Name = "HealthChartHospitalisationEntry";
			this.Size = new System.Drawing.Size(432, 48);
			this.Panel4.ResumeLayout(false);
			this.Panel4.PerformLayout();
			this.Panel3.ResumeLayout(false);
			this.Panel2.ResumeLayout(false);
			this.Panel2.PerformLayout();
			this.Panel1.ResumeLayout(false);
			this.Panel1.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
