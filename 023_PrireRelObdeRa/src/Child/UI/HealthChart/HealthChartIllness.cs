/*
 * A fixed-size modal dialog for entering one illness: a diagnosis, a description, a diagnosis date
 * and a control date. Save and Cancel close the dialog with DialogResult.OK and
 * DialogResult.Cancel, and Enter and Escape trigger them through AcceptButton and CancelButton.
 * The caller reads the entered values from the internal fields after the dialog closes.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
	public class HealthChartIllness : System.Windows.Forms.Form
	{
		private PrireRel.ObdeRa.Controls.Label labelDiagnose;
		private PrireRel.ObdeRa.Controls.Label label2;
		private PrireRel.ObdeRa.Controls.Label labelDate;
		private PrireRel.ObdeRa.Controls.Label labelControlDate;
		/// <summary>
		/// These input fields are internal so that code elsewhere in the assembly can fill them
		/// before showing the dialog and read them afterwards.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDiagnose;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDescription;
		private PrireRel.ObdeRa.Controls.Button buttonCancel;
		private PrireRel.ObdeRa.Controls.Button buttonSave;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Panel panel1;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerDiagnoseDate;
		internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerControlDate;
		
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public HealthChartIllness()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only an explicit Dispose call frees the designer container; finalizer calls skip it.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.labelDiagnose = new PrireRel.ObdeRa.Controls.Label();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.labelDate = new PrireRel.ObdeRa.Controls.Label();
			this.labelControlDate = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxDiagnose = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxDescription = new PrireRel.ObdeRa.Controls.TextBox();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.label1 = new System.Windows.Forms.Label();
			this.panel1 = new System.Windows.Forms.Panel();
			this.dateTimePickerDiagnoseDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.dateTimePickerControlDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// labelDiagnose
			// 
			this.labelDiagnose.BackColor = System.Drawing.Color.Transparent;
			this.labelDiagnose.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelDiagnose.Location = new System.Drawing.Point(24, 32);
			this.labelDiagnose.Name = "labelDiagnose";
			this.labelDiagnose.Size = new System.Drawing.Size(64, 16);
			this.labelDiagnose.TabIndex = 1;
			this.labelDiagnose.Text = "Diagnose";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.Location = new System.Drawing.Point(24, 64);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(64, 16);
			this.label2.TabIndex = 3;
			this.label2.Text = "Beskrivelse";
			// 
			// labelDate
			// 
			this.labelDate.BackColor = System.Drawing.Color.Transparent;
			this.labelDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelDate.Location = new System.Drawing.Point(24, 96);
			this.labelDate.Name = "labelDate";
			this.labelDate.Size = new System.Drawing.Size(64, 16);
			this.labelDate.TabIndex = 5;
			this.labelDate.Text = "Dato";
			// 
			// labelControlDate
			// 
			this.labelControlDate.BackColor = System.Drawing.Color.Transparent;
			this.labelControlDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelControlDate.Location = new System.Drawing.Point(24, 128);
			this.labelControlDate.Name = "labelControlDate";
			this.labelControlDate.Size = new System.Drawing.Size(72, 16);
			this.labelControlDate.TabIndex = 7;
			this.labelControlDate.Text = "Kontrol dato";
			// 
			// textBoxDiagnose
			// 
			this.textBoxDiagnose.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDiagnose.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxDiagnose.Location = new System.Drawing.Point(112, 32);
			this.textBoxDiagnose.Name = "textBoxDiagnose";
			this.textBoxDiagnose.Size = new System.Drawing.Size(192, 19);
			this.textBoxDiagnose.TabIndex = 2;
			this.textBoxDiagnose.Text = "";
			// 
			// textBoxDescription
			// 
			this.textBoxDescription.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDescription.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxDescription.Location = new System.Drawing.Point(112, 64);
			this.textBoxDescription.Name = "textBoxDescription";
			this.textBoxDescription.Size = new System.Drawing.Size(192, 19);
			this.textBoxDescription.TabIndex = 4;
			this.textBoxDescription.Text = "";
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(242, 8);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(80, 20);
			this.buttonCancel.TabIndex = 1;
			this.buttonCancel.Text = "&Annuller";
			// 
			// buttonSave
			// 
			this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonSave.Location = new System.Drawing.Point(154, 8);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(80, 20);
			this.buttonSave.TabIndex = 0;
			this.buttonSave.Text = "&Gem";
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(115)), ((System.Byte)(204)), ((System.Byte)(188)));
			this.label1.Dock = System.Windows.Forms.DockStyle.Top;
			this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label1.ForeColor = System.Drawing.Color.White;
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(0, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(330, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "Vedligeholdelse af sygdomsliste";
			// 
			// panel1
			// 
			this.panel1.Controls.Add(this.buttonSave);
			this.panel1.Controls.Add(this.buttonCancel);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel1.Location = new System.Drawing.Point(0, 159);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(330, 40);
			this.panel1.TabIndex = 9;
			// 
			// dateTimePickerDiagnoseDate
			// 
			this.dateTimePickerDiagnoseDate.CalendarForeColor = System.Drawing.Color.LightGreen;
			this.dateTimePickerDiagnoseDate.CalendarMonthBackground = System.Drawing.Color.White;
			this.dateTimePickerDiagnoseDate.CalendarTitleBackColor = System.Drawing.Color.Green;
			this.dateTimePickerDiagnoseDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerDiagnoseDate.Location = new System.Drawing.Point(176, 96);
			this.dateTimePickerDiagnoseDate.Name = "dateTimePickerDiagnoseDate";
			this.dateTimePickerDiagnoseDate.Size = new System.Drawing.Size(128, 20);
			this.dateTimePickerDiagnoseDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.dateTimePickerDiagnoseDate.TabIndex = 6;
			// 
			// dateTimePickerControlDate
			// 
			this.dateTimePickerControlDate.CalendarForeColor = System.Drawing.Color.LightGreen;
			this.dateTimePickerControlDate.CalendarMonthBackground = System.Drawing.Color.White;
			this.dateTimePickerControlDate.CalendarTitleBackColor = System.Drawing.Color.Green;
			this.dateTimePickerControlDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerControlDate.Location = new System.Drawing.Point(176, 128);
			this.dateTimePickerControlDate.Name = "dateTimePickerControlDate";
			this.dateTimePickerControlDate.Size = new System.Drawing.Size(128, 20);
			this.dateTimePickerControlDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Flat;
			this.dateTimePickerControlDate.TabIndex = 8;
			// 
			// HealthChartIllness
			// 
			this.AcceptButton = this.buttonSave;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(330, 199);
			this.Controls.Add(this.dateTimePickerControlDate);
			this.Controls.Add(this.dateTimePickerDiagnoseDate);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.textBoxDescription);
			this.Controls.Add(this.textBoxDiagnose);
			this.Controls.Add(this.labelControlDate);
			this.Controls.Add(this.labelDate);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.labelDiagnose);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "HealthChartIllness";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Sygdomme";
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
