using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Medicine.UI.CreateEditOrdination
{
	/// <summary>
	/// Summary description for ctrlCreateEditOrdination.
	/// </summary>
	public class ctrlCreateEditOrdination : UserControl
	{
		internal PrireRel.Controls.TextBox drugNameTextbox;
		internal PrireRel.Controls.Button searchButton;
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.Label label2;
		internal PrireRel.Controls.TextBox packageSizeTextbox;
		private PrireRel.Controls.Label label3;
		internal PrireRel.Controls.CheckBox ejsCheckBox;
		private PrireRel.Controls.GroupBox groupBox1;
		internal PrireRel.Controls.ListView dosageCLV;
		internal PrireRel.Controls.TextBox altDosageTextBox;
		private System.Windows.Forms.ColumnHeader Dosage;
		private PrireRel.Controls.Label label4;
		private PrireRel.Controls.Panel panel1;
		private PrireRel.Controls.GroupBox groupBox2;
		internal PrireRel.Controls.ListView indicationCLV;
		private PrireRel.Controls.Label label5;
		internal PrireRel.Controls.TextBox altIndicationTextBox;
		private System.Windows.Forms.ColumnHeader indication;
		private PrireRel.Controls.GroupBox groupBox3;
		private PrireRel.Controls.Panel panel2;
		internal PrireRel.Controls.CheckBox customDurationCheckBox;
		internal PrireRel.Controls.TextBox durationTextBox;
		internal PrireRel.Controls.ComboBox durationUnitsComboBox;
		internal PrireRel.Controls.CheckBox customPeriodCheckBox;
		private PrireRel.Controls.Panel panel3;
		internal PrireRel.Controls.TextBox multiplierTextBox;
		internal PrireRel.Controls.TextBox drugAmountTextBox;
		private PrireRel.Controls.Label label6;
		internal PrireRel.Controls.ComboBox periodUnitsComboBox;
		internal PrireRel.Controls.TextBox periodTextBox;
		private PrireRel.Controls.Label label7;
		internal PrireRel.Controls.CheckBox dispensingCheckBox;
		private PrireRel.Controls.Panel panel4;
		internal PrireRel.Controls.SimpleDateTimePicker fromSimpleDateTimePicker;
		internal PrireRel.Controls.SimpleDateTimePicker toSimpleDateTimePicker;
		private PrireRel.Controls.Label label8;
		private PrireRel.Controls.Label label9;
		internal PrireRel.Controls.Panel m160Cviewport;
		internal PrireRel.Controls.GUIWatcher guiWatcher;
		internal PrireRel.Controls.GUIValidator guiValidator;
		internal PrireRel.Controls.CheckBox pnCheckBox;
		internal PrireRel.Controls.GUIValidator guiValidatorD;
		internal PrireRel.Controls.GUIValidator guiValidatorP;
		internal PrireRel.Controls.Button infoButton;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		public ctrlCreateEditOrdination()
		{
			//
			// Required for Windows.Forms Class Composition Designer support
			//
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null) {
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new ComponentResourceManager(typeof(ctrlCreateEditOrdination));
			this.drugNameTextbox = new PrireRel.Controls.TextBox();
			this.searchButton = new PrireRel.Controls.Button();
			this.infoButton = new PrireRel.Controls.Button();
			this.label1 = new PrireRel.Controls.Label();
			this.label2 = new PrireRel.Controls.Label();
			this.packageSizeTextbox = new PrireRel.Controls.TextBox();
			this.label3 = new PrireRel.Controls.Label();
			this.multiplierTextBox = new PrireRel.Controls.TextBox();
			this.ejsCheckBox = new PrireRel.Controls.CheckBox();
			this.groupBox1 = new PrireRel.Controls.GroupBox();
			this.altDosageTextBox = new PrireRel.Controls.TextBox();
			this.label4 = new PrireRel.Controls.Label();
			this.dosageCLV = new PrireRel.Controls.ListView();
			this.Dosage = new System.Windows.Forms.ColumnHeader();
			this.panel1 = new PrireRel.Controls.Panel();
			this.pnCheckBox = new PrireRel.Controls.CheckBox();
			this.dispensingCheckBox = new PrireRel.Controls.CheckBox();
			this.panel4 = new PrireRel.Controls.Panel();
			this.label9 = new PrireRel.Controls.Label();
			this.label8 = new PrireRel.Controls.Label();
			this.toSimpleDateTimePicker = new PrireRel.Controls.SimpleDateTimePicker();
			this.fromSimpleDateTimePicker = new PrireRel.Controls.SimpleDateTimePicker();
			this.customPeriodCheckBox = new PrireRel.Controls.CheckBox();
			this.customDurationCheckBox = new PrireRel.Controls.CheckBox();
			this.panel2 = new PrireRel.Controls.Panel();
			this.durationUnitsComboBox = new PrireRel.Controls.ComboBox();
			this.durationTextBox = new PrireRel.Controls.TextBox();
			this.groupBox3 = new PrireRel.Controls.GroupBox();
			this.m160Cviewport = new PrireRel.Controls.Panel();
			this.groupBox2 = new PrireRel.Controls.GroupBox();
			this.altIndicationTextBox = new PrireRel.Controls.TextBox();
			this.label5 = new PrireRel.Controls.Label();
			this.indicationCLV = new PrireRel.Controls.ListView();
			this.indication = new System.Windows.Forms.ColumnHeader();
			this.panel3 = new PrireRel.Controls.Panel();
			this.label7 = new PrireRel.Controls.Label();
			this.periodUnitsComboBox = new PrireRel.Controls.ComboBox();
			this.periodTextBox = new PrireRel.Controls.TextBox();
			this.label6 = new PrireRel.Controls.Label();
			this.drugAmountTextBox = new PrireRel.Controls.TextBox();
			this.guiWatcher = new PrireRel.Controls.GUIWatcher(this.components);
			this.guiValidator = new PrireRel.Controls.GUIValidator(this.components);
			this.guiValidatorD = new PrireRel.Controls.GUIValidator(this.components);
			this.guiValidatorP = new PrireRel.Controls.GUIValidator(this.components);
			this.groupBox1.SuspendLayout();
			this.panel1.SuspendLayout();
			this.panel4.SuspendLayout();
			this.panel2.SuspendLayout();
			this.groupBox3.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.panel3.SuspendLayout();
			this.SuspendLayout();
			// 
			// drugNameTextbox
			// 
			this.drugNameTextbox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.drugNameTextbox.Enabled = false;
			this.drugNameTextbox.Font = new System.Drawing.Font("Verdana", 8F);
			this.drugNameTextbox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.drugNameTextbox.Location = new System.Drawing.Point(10, 30);
			this.drugNameTextbox.Name = "drugNameTextbox";
			this.drugNameTextbox.Size = new System.Drawing.Size(340, 20);
			this.drugNameTextbox.TabIndex = 0;
			// 
			// searchButton
			//
			this.searchButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.searchButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.searchButton.Location = new System.Drawing.Point(360, 30);
			this.searchButton.Name = "searchButton";
			this.searchButton.Size = new System.Drawing.Size(80, 20);
			this.searchButton.TabIndex = 1;
			this.searchButton.Text = "&S\xF8g";
			this.searchButton.UseVisualStyleBackColor = false;
			// 
			// infoButton
			// 
			this.infoButton.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.infoButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.infoButton.Location = new System.Drawing.Point(450, 30);
			this.infoButton.Name = "infoButton";
			this.infoButton.Size = new System.Drawing.Size(70, 20);
			this.infoButton.TabIndex = 2;
			this.infoButton.Text = "O&plysning";
			this.infoButton.UseVisualStyleBackColor = false;
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label1.Location = new System.Drawing.Point(10, 10);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(60, 20);
			this.label1.TabIndex = 3;
			this.label1.Text = "Pr\xE6parat";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.label2.Location = new System.Drawing.Point(10, 68);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(50, 20);
			this.label2.TabIndex = 4;
			this.label2.Text = "Pakning";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// packageSizeTextbox
			// 
			this.packageSizeTextbox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.packageSizeTextbox.Enabled = false;
			this.packageSizeTextbox.Font = new System.Drawing.Font("Verdana", 8F);
			this.packageSizeTextbox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.packageSizeTextbox.Location = new System.Drawing.Point(60, 70);
			this.packageSizeTextbox.Name = "packageSizeTextbox";
			this.packageSizeTextbox.Size = new System.Drawing.Size(160, 20);
			this.packageSizeTextbox.TabIndex = 5;
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label3.Location = new System.Drawing.Point(220, 70);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(20, 20);
			this.label3.TabIndex = 6;
			this.label3.Text = "X";
			this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// multiplierTextBox
			// 
			this.multiplierTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.multiplierTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator.SetHandleTextChanged(this.multiplierTextBox, true);
			this.guiValidator.SetIsBlankAllowed(this.multiplierTextBox, false);
			this.guiValidator.SetIsNumber(this.multiplierTextBox, true);
			this.multiplierTextBox.Location = new System.Drawing.Point(240, 70);
			this.multiplierTextBox.MaxLength = 3;
			this.multiplierTextBox.Name = "multiplierTextBox";
			this.guiWatcher.SetNotifyOnChange(this.multiplierTextBox, true);
			this.multiplierTextBox.Size = new System.Drawing.Size(50, 20);
			this.multiplierTextBox.TabIndex = 7;
			// 
			// ejsCheckBox
			// 
			this.ejsCheckBox.BackColor = System.Drawing.Color.Transparent;
			this.ejsCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.ejsCheckBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.ejsCheckBox.Location = new System.Drawing.Point(310, 70);
			this.ejsCheckBox.Name = "ejsCheckBox";
			this.guiWatcher.SetNotifyOnChange(this.ejsCheckBox, true);
			this.ejsCheckBox.Size = new System.Drawing.Size(50, 20);
			this.ejsCheckBox.TabIndex = 8;
			this.ejsCheckBox.Text = "Ej S";
			this.ejsCheckBox.UseVisualStyleBackColor = false;
			// 
			// groupBox1
			// 
			this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBox1.Controls.Add(this.altDosageTextBox);
			this.groupBox1.Controls.Add(this.label4);
			this.groupBox1.Controls.Add(this.dosageCLV);
			this.groupBox1.Location = new System.Drawing.Point(10, 110);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(310, 250);
			this.groupBox1.TabIndex = 9;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Dosis";
			// 
			// altDosageTextBox
			// 
			this.altDosageTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.altDosageTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.altDosageTextBox.Location = new System.Drawing.Point(10, 220);
			this.altDosageTextBox.Name = "altDosageTextBox";
			this.guiWatcher.SetNotifyOnChange(this.altDosageTextBox, true);
			this.altDosageTextBox.Size = new System.Drawing.Size(290, 20);
			this.altDosageTextBox.TabIndex = 1;
			// 
			// label4
			// 
			this.label4.BackColor = System.Drawing.Color.Transparent;
			this.label4.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label4.Location = new System.Drawing.Point(110, 200);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(90, 20);
			this.label4.TabIndex = 2;
			this.label4.Text = "eller";
			this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// dosageCLV
			// 
			this.dosageCLV.AllowColumnToggling = false;
			this.dosageCLV.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.dosageCLV.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
			this.dosageCLV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("dosageCLV.CheckedDataObjects")));
			this.dosageCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																						 this.Dosage});
			this.dosageCLV.ConfigName = "M160A1A";
			this.dosageCLV.DataList = null;
			this.dosageCLV.DefaultSortedColumnIndex = 0;
			this.dosageCLV.EnableSearch = false;
			this.dosageCLV.Font = new System.Drawing.Font("Verdana", 8F);
			this.dosageCLV.FullRowSelect = true;
			this.dosageCLV.GridLines = true;
			this.dosageCLV.HideSelection = false;
			this.dosageCLV.ListViewFormat = null;
			this.dosageCLV.Location = new System.Drawing.Point(10, 30);
			this.dosageCLV.Name = "dosageCLV";
			this.dosageCLV.SelectedDataObject = null;
			this.dosageCLV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("dosageCLV.SelectedDataObjects")));
			this.dosageCLV.Size = new System.Drawing.Size(290, 170);
			this.dosageCLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.dosageCLV.StatusMessageHandler = null;
			this.dosageCLV.TabIndex = 0;
			this.dosageCLV.UseColoredList = false;
			this.dosageCLV.UseCompatibleStateImageBehavior = false;
			this.dosageCLV.View = System.Windows.Forms.View.Details;
			// 
			// Dosage
			// 
			this.Dosage.Text = "Dosis";
			this.Dosage.Width = 284;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel1.Controls.Add(this.pnCheckBox);
			this.panel1.Controls.Add(this.dispensingCheckBox);
			this.panel1.Controls.Add(this.panel4);
			this.panel1.Controls.Add(this.customPeriodCheckBox);
			this.panel1.Controls.Add(this.customDurationCheckBox);
			this.panel1.Controls.Add(this.panel2);
			this.panel1.Controls.Add(this.groupBox3);
			this.panel1.Controls.Add(this.groupBox2);
			this.panel1.Controls.Add(this.label1);
			this.panel1.Controls.Add(this.ejsCheckBox);
			this.panel1.Controls.Add(this.infoButton);
			this.panel1.Controls.Add(this.drugNameTextbox);
			this.panel1.Controls.Add(this.searchButton);
			this.panel1.Controls.Add(this.label3);
			this.panel1.Controls.Add(this.groupBox1);
			this.panel1.Controls.Add(this.multiplierTextBox);
			this.panel1.Controls.Add(this.label2);
			this.panel1.Controls.Add(this.packageSizeTextbox);
			this.panel1.Controls.Add(this.panel3);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.ForeColor = System.Drawing.SystemColors.Window;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(1024, 500);
			this.panel1.TabIndex = 10;
			// 
			// pnCheckBox
			// 
			this.pnCheckBox.BackColor = System.Drawing.Color.Transparent;
			this.pnCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.pnCheckBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.pnCheckBox.Location = new System.Drawing.Point(360, 70);
			this.pnCheckBox.Name = "pnCheckBox";
			this.pnCheckBox.Size = new System.Drawing.Size(100, 20);
			this.pnCheckBox.TabIndex = 19;
			this.pnCheckBox.Text = "Pro necessare";
			this.pnCheckBox.UseVisualStyleBackColor = false;
			// 
			// dispensingCheckBox
			// 
			this.dispensingCheckBox.BackColor = System.Drawing.Color.Transparent;
			this.dispensingCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.dispensingCheckBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.dispensingCheckBox.Location = new System.Drawing.Point(340, 370);
			this.dispensingCheckBox.Name = "dispensingCheckBox";
			this.dispensingCheckBox.Size = new System.Drawing.Size(130, 20);
			this.dispensingCheckBox.TabIndex = 17;
			this.dispensingCheckBox.Text = "Dosis dispensering";
			this.dispensingCheckBox.UseVisualStyleBackColor = false;
			// 
			// panel4
			// 
			this.panel4.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel4.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.panel4.BorderStyle = BorderStyle.FixedSingle;
			this.panel4.Controls.Add(this.label9);
			this.panel4.Controls.Add(this.label8);
			this.panel4.Controls.Add(this.toSimpleDateTimePicker);
			this.panel4.Controls.Add(this.fromSimpleDateTimePicker);
			this.panel4.Location = new System.Drawing.Point(330, 380);
			this.panel4.Name = "panel4";
			this.panel4.Size = new System.Drawing.Size(190, 100);
			this.panel4.TabIndex = 18;
			// 
			// label9
			// 
			this.label9.BackColor = System.Drawing.Color.Transparent;
			this.label9.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.label9.Location = new System.Drawing.Point(10, 30);
			this.label9.Name = "label9";
			this.label9.Size = new System.Drawing.Size(20, 20);
			this.label9.TabIndex = 10;
			this.label9.Text = "Til";
			this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// label8
			// 
			this.label8.BackColor = System.Drawing.Color.Transparent;
			this.label8.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.label8.Location = new System.Drawing.Point(10, 10);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(30, 20);
			this.label8.TabIndex = 9;
			this.label8.Text = "Fra";
			this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// toSimpleDateTimePicker
			// 
			this.toSimpleDateTimePicker.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.toSimpleDateTimePicker.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.toSimpleDateTimePicker.BorderStyle = BorderStyle.FixedSingle;
			this.toSimpleDateTimePicker.DateTime = new System.DateTime(2007, 1, 10, 0, 0, 0, 0);
			this.toSimpleDateTimePicker.Enabled = false;
			this.toSimpleDateTimePicker.FourDigitYear = false;
			this.toSimpleDateTimePicker.Location = new System.Drawing.Point(40, 30);
			this.toSimpleDateTimePicker.Name = "toSimpleDateTimePicker";
			this.guiWatcher.SetNotifyOnChange(this.toSimpleDateTimePicker, true);
			this.toSimpleDateTimePicker.Size = new System.Drawing.Size(53, 16);
			this.toSimpleDateTimePicker.TabIndex = 1;
			this.toSimpleDateTimePicker.Value = new System.DateTime(2007, 1, 10, 0, 0, 0, 0);
			// 
			// fromSimpleDateTimePicker
			// 
			this.fromSimpleDateTimePicker.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.fromSimpleDateTimePicker.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.fromSimpleDateTimePicker.BorderStyle = BorderStyle.FixedSingle;
			this.fromSimpleDateTimePicker.DateTime = new System.DateTime(2007, 1, 10, 0, 0, 0, 0);
			this.fromSimpleDateTimePicker.FourDigitYear = false;
			this.fromSimpleDateTimePicker.Location = new System.Drawing.Point(40, 10);
			this.fromSimpleDateTimePicker.Name = "fromSimpleDateTimePicker";
			this.guiWatcher.SetNotifyOnChange(this.fromSimpleDateTimePicker, true);
			this.fromSimpleDateTimePicker.Size = new System.Drawing.Size(53, 16);
			this.fromSimpleDateTimePicker.TabIndex = 0;
			this.fromSimpleDateTimePicker.Value = new System.DateTime(2007, 1, 10, 0, 0, 0, 0);
			// 
			// customPeriodCheckBox
			// 
			this.customPeriodCheckBox.BackColor = System.Drawing.Color.Transparent;
			this.customPeriodCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.customPeriodCheckBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.customPeriodCheckBox.Location = new System.Drawing.Point(20, 430);
			this.customPeriodCheckBox.Name = "customPeriodCheckBox";
			this.customPeriodCheckBox.Size = new System.Drawing.Size(110, 20);
			this.customPeriodCheckBox.TabIndex = 15;
			this.customPeriodCheckBox.Text = "Genudlevering";
			this.customPeriodCheckBox.UseVisualStyleBackColor = false;
			// 
			// customDurationCheckBox
			// 
			this.customDurationCheckBox.BackColor = System.Drawing.Color.Transparent;
			this.customDurationCheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.customDurationCheckBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.customDurationCheckBox.Location = new System.Drawing.Point(20, 370);
			this.customDurationCheckBox.Name = "customDurationCheckBox";
			this.customDurationCheckBox.Size = new System.Drawing.Size(160, 20);
			this.customDurationCheckBox.TabIndex = 13;
			this.customDurationCheckBox.Text = "Behandlingens varighed";
			this.customDurationCheckBox.UseVisualStyleBackColor = false;
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel2.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.panel2.BorderStyle = BorderStyle.FixedSingle;
			this.panel2.Controls.Add(this.durationUnitsComboBox);
			this.panel2.Controls.Add(this.durationTextBox);
			this.panel2.Location = new System.Drawing.Point(10, 380);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(310, 40);
			this.panel2.TabIndex = 14;
			// 
			// durationUnitsComboBox
			// 
			this.durationUnitsComboBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.durationUnitsComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			this.durationUnitsComboBox.Enabled = false;
			this.durationUnitsComboBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.durationUnitsComboBox.Location = new System.Drawing.Point(90, 10);
			this.durationUnitsComboBox.Name = "durationUnitsComboBox";
			this.guiWatcher.SetNotifyOnChange(this.durationUnitsComboBox, true);
			this.durationUnitsComboBox.Size = new System.Drawing.Size(80, 21);
			this.durationUnitsComboBox.TabIndex = 1;
			// 
			// durationTextBox
			// 
			this.durationTextBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.durationTextBox.Enabled = false;
			this.durationTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.durationTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidatorD.SetHandleTextChanged(this.durationTextBox, true);
			this.guiValidator.SetHandleTextChanged(this.durationTextBox, true);
			this.guiValidatorD.SetIsBlankAllowed(this.durationTextBox, false);
			this.guiValidatorD.SetIsNumber(this.durationTextBox, true);
			this.durationTextBox.Location = new System.Drawing.Point(10, 10);
			this.durationTextBox.MaxLength = 3;
			this.durationTextBox.Name = "durationTextBox";
			this.guiWatcher.SetNotifyOnChange(this.durationTextBox, true);
			this.durationTextBox.Size = new System.Drawing.Size(50, 20);
			this.durationTextBox.TabIndex = 0;
			// 
			// groupBox3
			// 
			this.groupBox3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBox3.Controls.Add(this.m160Cviewport);
			this.groupBox3.Location = new System.Drawing.Point(540, 10);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(480, 480);
			this.groupBox3.TabIndex = 11;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "Preview";
			// 
			// m160Cviewport
			// 
			this.m160Cviewport.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.m160Cviewport.Dock = System.Windows.Forms.DockStyle.Fill;
			this.m160Cviewport.Location = new System.Drawing.Point(4, 19);
			this.m160Cviewport.Name = "m160Cviewport";
			this.m160Cviewport.Size = new System.Drawing.Size(472, 455);
			this.m160Cviewport.TabIndex = 0;
			// 
			// groupBox2
			// 
			this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBox2.Controls.Add(this.altIndicationTextBox);
			this.groupBox2.Controls.Add(this.label5);
			this.groupBox2.Controls.Add(this.indicationCLV);
			this.groupBox2.Location = new System.Drawing.Point(330, 110);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(190, 250);
			this.groupBox2.TabIndex = 10;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Indikation";
			// 
			// altIndicationTextBox
			// 
			this.altIndicationTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.altIndicationTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.altIndicationTextBox.Location = new System.Drawing.Point(10, 220);
			this.altIndicationTextBox.Name = "altIndicationTextBox";
			this.guiWatcher.SetNotifyOnChange(this.altIndicationTextBox, true);
			this.altIndicationTextBox.Size = new System.Drawing.Size(170, 20);
			this.altIndicationTextBox.TabIndex = 4;
			// 
			// label5
			// 
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label5.Location = new System.Drawing.Point(50, 200);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(90, 20);
			this.label5.TabIndex = 3;
			this.label5.Text = "eller";
			this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			// 
			// indicationCLV
			// 
			this.indicationCLV.AllowColumnToggling = false;
			this.indicationCLV.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.indicationCLV.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
			this.indicationCLV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("indicationCLV.CheckedDataObjects")));
			this.indicationCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																							this.indication});
			this.indicationCLV.ConfigName = "M160A1B";
			this.indicationCLV.DataList = null;
			this.indicationCLV.DefaultSortedColumnIndex = 0;
			this.indicationCLV.EnableSearch = false;
			this.indicationCLV.Font = new System.Drawing.Font("Verdana", 8F);
			this.indicationCLV.FullRowSelect = true;
			this.indicationCLV.GridLines = true;
			this.indicationCLV.HideSelection = false;
			this.indicationCLV.ListViewFormat = null;
			this.indicationCLV.Location = new System.Drawing.Point(10, 30);
			this.indicationCLV.Name = "indicationCLV";
			this.indicationCLV.SelectedDataObject = null;
			this.indicationCLV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("indicationCLV.SelectedDataObjects")));
			this.indicationCLV.Size = new System.Drawing.Size(170, 170);
			this.indicationCLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.indicationCLV.StatusMessageHandler = null;
			this.indicationCLV.TabIndex = 0;
			this.indicationCLV.UseColoredList = false;
			this.indicationCLV.UseCompatibleStateImageBehavior = false;
			this.indicationCLV.View = System.Windows.Forms.View.Details;
			// 
			// indication
			// 
			this.indication.Text = "Indikation";
			this.indication.Width = 165;
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.panel3.BorderColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.panel3.BorderStyle = BorderStyle.FixedSingle;
			this.panel3.Controls.Add(this.label7);
			this.panel3.Controls.Add(this.periodUnitsComboBox);
			this.panel3.Controls.Add(this.periodTextBox);
			this.panel3.Controls.Add(this.label6);
			this.panel3.Controls.Add(this.drugAmountTextBox);
			this.panel3.Location = new System.Drawing.Point(10, 440);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(310, 40);
			this.panel3.TabIndex = 16;
			// 
			// label7
			// 
			this.label7.BackColor = System.Drawing.Color.Transparent;
			this.label7.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.label7.Location = new System.Drawing.Point(240, 10);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(60, 20);
			this.label7.TabIndex = 8;
			this.label7.Text = "mellemrum";
			this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// periodUnitsComboBox
			// 
			this.periodUnitsComboBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.periodUnitsComboBox.DropDownStyle = ComboBoxStyle.DropDownList;
			this.periodUnitsComboBox.Enabled = false;
			this.periodUnitsComboBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.periodUnitsComboBox.Location = new System.Drawing.Point(170, 10);
			this.periodUnitsComboBox.Name = "periodUnitsComboBox";
			this.guiWatcher.SetNotifyOnChange(this.periodUnitsComboBox, true);
			this.periodUnitsComboBox.Size = new System.Drawing.Size(70, 21);
			this.periodUnitsComboBox.TabIndex = 7;
			// 
			// periodTextBox
			// 
			this.periodTextBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.periodTextBox.Enabled = false;
			this.periodTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.periodTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidatorD.SetHandleTextChanged(this.periodTextBox, true);
			this.guiValidator.SetHandleTextChanged(this.periodTextBox, true);
			this.guiValidatorP.SetHandleTextChanged(this.periodTextBox, true);
			this.guiValidatorP.SetIsBlankAllowed(this.periodTextBox, false);
			this.guiValidatorP.SetIsNumber(this.periodTextBox, true);
			this.periodTextBox.Location = new System.Drawing.Point(110, 10);
			this.periodTextBox.MaxLength = 3;
			this.periodTextBox.Name = "periodTextBox";
			this.guiWatcher.SetNotifyOnChange(this.periodTextBox, true);
			this.periodTextBox.Size = new System.Drawing.Size(30, 20);
			this.periodTextBox.TabIndex = 6;
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.label6.Location = new System.Drawing.Point(60, 10);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(50, 20);
			this.label6.TabIndex = 5;
			this.label6.Text = "gang(e) med";
			this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// drugAmountTextBox
			// 
			this.drugAmountTextBox.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.drugAmountTextBox.Enabled = false;
			this.drugAmountTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.drugAmountTextBox.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidatorD.SetHandleTextChanged(this.drugAmountTextBox, true);
			this.guiValidator.SetHandleTextChanged(this.drugAmountTextBox, true);
			this.guiValidatorP.SetHandleTextChanged(this.drugAmountTextBox, true);
			this.guiValidatorP.SetIsBlankAllowed(this.drugAmountTextBox, false);
			this.guiValidatorP.SetIsNumber(this.drugAmountTextBox, true);
			this.drugAmountTextBox.Location = new System.Drawing.Point(10, 10);
			this.drugAmountTextBox.MaxLength = 3;
			this.drugAmountTextBox.Name = "drugAmountTextBox";
			this.guiWatcher.SetNotifyOnChange(this.drugAmountTextBox, true);
			this.drugAmountTextBox.Size = new System.Drawing.Size(30, 20);
			this.drugAmountTextBox.TabIndex = 1;
			// 
			// guiValidator
			// 
			this.guiValidator.CurrentState = true;
			this.guiValidator.SetFocusOnError = false;
			// 
			// guiValidatorD
			// 
			this.guiValidatorD.CurrentState = true;
			this.guiValidatorD.SetFocusOnError = false;
			// 
			// guiValidatorP
			// 
			this.guiValidatorP.CurrentState = true;
			this.guiValidatorP.SetFocusOnError = false;
			// 
			// ctrlCreateEditOrdination
			// 
			this.Controls.Add(this.panel1);
			this.Name = "ctrlCreateEditOrdination";
			this.Size = new System.Drawing.Size(1024, 500);
			this.groupBox1.ResumeLayout(false);
			this.groupBox1.PerformLayout();
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			this.panel4.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panel2.PerformLayout();
			this.groupBox3.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.groupBox2.PerformLayout();
			this.panel3.ResumeLayout(false);
			this.panel3.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
