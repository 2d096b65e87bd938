namespace PrireRel.CybeTor.Invoice.UI.PatientDataCard
{
	public class ctrlPatientDataCard : System.Windows.Forms.UserControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public ctrlPatientDataCard()
		{
			InitializeComponent();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.groupBoxTreatProvInfo = new PrireRel.Controls.GroupBox();
			this.comboBoxGrpNum = new PrireRel.Controls.ComboBox();
			this.textBoxHealthInsPerc = new PrireRel.Controls.TextBox();
			this.labelInsGrp = new PrireRel.Controls.Label();
			this.labelHealthInsPerc = new PrireRel.Controls.Label();
			this.panel2 = new PrireRel.Controls.Panel();
			this.textBoxBalanceLastYr = new PrireRel.Controls.TextBox();
			this.labelBalance = new PrireRel.Controls.Label();
			this.labelBalanceLastYr = new PrireRel.Controls.Label();
			this.textBoxBalance = new PrireRel.Controls.TextBox();
			this.buttonCalcBalance = new PrireRel.Controls.Button();
			this.buttonCancel = new PrireRel.Controls.Button();
			this.buttonResetBalance = new PrireRel.Controls.Button();
			this.buttonSave = new PrireRel.Controls.Button();
			this.groupBoxHistory = new PrireRel.Controls.GroupBox();
			this.textBoxHistory = new PrireRel.Controls.TextBox();
			this.labelPriClinic = new PrireRel.Controls.Label();
			this.dateTimePickerLatestRDU = new PrireRel.Controls.DateTimePicker();
			this.labelNavnVal = new PrireRel.Controls.Label();
			this.labelLatestRDU = new PrireRel.Controls.Label();
			this.comboBoxPatientStatus = new PrireRel.Controls.ComboBox();
			this.buttonInvOverview = new PrireRel.Controls.Button();
			this.comboBoxPriTreatProv = new PrireRel.Controls.ComboBox();
			this.labelPatientStatus = new PrireRel.Controls.Label();
			this.labelCprVal = new PrireRel.Controls.Label();
			this.labelCpr = new PrireRel.Controls.Label();
			this.labelName = new PrireRel.Controls.Label();
			this.labelPriTreatProv = new PrireRel.Controls.Label();
			this.checkBoxPatientClinicRegLocked = new PrireRel.Controls.CheckBox();
			this.guiValidator = new PrireRel.Controls.GUIValidator(this.components);
			this.guiWatcher = new PrireRel.Controls.GUIWatcher(this.components);
			this.controlClinicSelector = new PrireRel.CybeTor.Controls.ClinicSelector();
			this.groupBoxTreatProvInfo.SuspendLayout();
			this.panel2.SuspendLayout();
			this.groupBoxHistory.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBoxTreatProvInfo
			// 
			this.groupBoxTreatProvInfo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.groupBoxTreatProvInfo.Controls.Add(this.comboBoxGrpNum);
			this.groupBoxTreatProvInfo.Controls.Add(this.textBoxHealthInsPerc);
			this.groupBoxTreatProvInfo.Controls.Add(this.labelInsGrp);
			this.groupBoxTreatProvInfo.Controls.Add(this.labelHealthInsPerc);
			this.groupBoxTreatProvInfo.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.groupBoxTreatProvInfo.Location = new System.Drawing.Point(0, 152);
			this.groupBoxTreatProvInfo.Name = "groupBoxTreatProvInfo";
			this.groupBoxTreatProvInfo.Size = new System.Drawing.Size(600, 80);
			this.groupBoxTreatProvInfo.TabIndex = 14;
			this.groupBoxTreatProvInfo.TabStop = false;
			this.groupBoxTreatProvInfo.Text = "Helbredsinformation";
			// 
			// comboBoxGrpNum
			// 
			this.comboBoxGrpNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxGrpNum.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBoxGrpNum.Items.AddRange(new object[] {
            "",
            "1",
            "2",
            "5"});
			this.comboBoxGrpNum.Location = new System.Drawing.Point(151, 54);
			this.comboBoxGrpNum.Name = "comboBoxGrpNum";
			this.guiWatcher.SetNotifyOnChange(this.comboBoxGrpNum, true);
			this.comboBoxGrpNum.Size = new System.Drawing.Size(56, 21);
			this.comboBoxGrpNum.TabIndex = 3;
			// 
			// textBoxHealthInsPerc
			// 
			this.textBoxHealthInsPerc.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxHealthInsPerc.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.guiValidator.SetHandleTextChanged(this.textBoxHealthInsPerc, true);
			this.guiValidator.SetIsBlankAllowed(this.textBoxHealthInsPerc, false);
			this.guiValidator.SetIsNumber(this.textBoxHealthInsPerc, true);
			this.textBoxHealthInsPerc.Location = new System.Drawing.Point(151, 30);
			this.textBoxHealthInsPerc.MaxLength = 2;
			this.textBoxHealthInsPerc.Name = "textBoxHealthInsPerc";
			this.guiWatcher.SetNotifyOnChange(this.textBoxHealthInsPerc, true);
			this.textBoxHealthInsPerc.Size = new System.Drawing.Size(56, 20);
			this.textBoxHealthInsPerc.TabIndex = 1;
			this.textBoxHealthInsPerc.Text = "0";
			// 
			// labelInsGrp
			// 
			this.labelInsGrp.BackColor = System.Drawing.Color.Transparent;
			this.labelInsGrp.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelInsGrp.Location = new System.Drawing.Point(8, 56);
			this.labelInsGrp.Name = "labelInsGrp";
			this.labelInsGrp.Size = new System.Drawing.Size(120, 16);
			this.labelInsGrp.TabIndex = 2;
			this.labelInsGrp.Text = "Gruppenr. i \"danmark\"";
			// 
			// labelHealthInsPerc
			// 
			this.labelHealthInsPerc.BackColor = System.Drawing.Color.Transparent;
			this.labelHealthInsPerc.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelHealthInsPerc.Location = new System.Drawing.Point(8, 32);
			this.labelHealthInsPerc.Name = "labelHealthInsPerc";
			this.labelHealthInsPerc.Size = new System.Drawing.Size(120, 16);
			this.labelHealthInsPerc.TabIndex = 0;
			this.labelHealthInsPerc.Text = "Tillægs %";
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.Transparent;
			this.panel2.Controls.Add(this.textBoxBalanceLastYr);
			this.panel2.Controls.Add(this.labelBalance);
			this.panel2.Controls.Add(this.labelBalanceLastYr);
			this.panel2.Controls.Add(this.textBoxBalance);
			this.panel2.Controls.Add(this.buttonCalcBalance);
			this.panel2.Controls.Add(this.buttonCancel);
			this.panel2.Controls.Add(this.buttonResetBalance);
			this.panel2.Controls.Add(this.buttonSave);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel2.Location = new System.Drawing.Point(0, 232);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(600, 80);
			this.panel2.TabIndex = 15;
			// 
			// textBoxBalanceLastYr
			// 
			this.textBoxBalanceLastYr.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxBalanceLastYr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.guiValidator.SetHandleTextChanged(this.textBoxBalanceLastYr, true);
			this.guiValidator.SetIsBlankAllowed(this.textBoxBalanceLastYr, false);
			this.guiValidator.SetIsCurrency(this.textBoxBalanceLastYr, true);
			this.textBoxBalanceLastYr.Location = new System.Drawing.Point(216, 30);
			this.textBoxBalanceLastYr.Name = "textBoxBalanceLastYr";
			this.guiWatcher.SetNotifyOnChange(this.textBoxBalanceLastYr, true);
			this.textBoxBalanceLastYr.Size = new System.Drawing.Size(56, 20);
			this.textBoxBalanceLastYr.TabIndex = 5;
			this.textBoxBalanceLastYr.Text = "0,00";
			// 
			// labelBalance
			// 
			this.labelBalance.BackColor = System.Drawing.Color.Transparent;
			this.labelBalance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelBalance.Location = new System.Drawing.Point(8, 8);
			this.labelBalance.Name = "labelBalance";
			this.labelBalance.Size = new System.Drawing.Size(208, 16);
			this.labelBalance.TabIndex = 0;
			this.labelBalance.Text = "Saldo på tandkonto";
			// 
			// labelBalanceLastYr
			// 
			this.labelBalanceLastYr.BackColor = System.Drawing.Color.Transparent;
			this.labelBalanceLastYr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelBalanceLastYr.Location = new System.Drawing.Point(8, 32);
			this.labelBalanceLastYr.Name = "labelBalanceLastYr";
			this.labelBalanceLastYr.Size = new System.Drawing.Size(208, 16);
			this.labelBalanceLastYr.TabIndex = 4;
			this.labelBalanceLastYr.Text = "Saldo på tandkonto overført fra forrige år";
			// 
			// textBoxBalance
			// 
			this.textBoxBalance.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxBalance.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.guiValidator.SetHandleTextChanged(this.textBoxBalance, true);
			this.guiValidator.SetIsBlankAllowed(this.textBoxBalance, false);
			this.guiValidator.SetIsCurrency(this.textBoxBalance, true);
			this.textBoxBalance.Location = new System.Drawing.Point(216, 6);
			this.textBoxBalance.Name = "textBoxBalance";
			this.guiWatcher.SetNotifyOnChange(this.textBoxBalance, true);
			this.textBoxBalance.Size = new System.Drawing.Size(56, 20);
			this.textBoxBalance.TabIndex = 1;
			this.textBoxBalance.Text = "0,00";
			// 
			// buttonCalcBalance
			// 
			this.buttonCalcBalance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonCalcBalance.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCalcBalance.Location = new System.Drawing.Point(280, 6);
			this.buttonCalcBalance.Name = "buttonCalcBalance";
			this.buttonCalcBalance.Size = new System.Drawing.Size(80, 20);
			this.buttonCalcBalance.TabIndex = 2;
			this.buttonCalcBalance.Text = "&Nedskriv";
			this.buttonCalcBalance.UseVisualStyleBackColor = false;
			// 
			// buttonCancel
			// 
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonCancel.Location = new System.Drawing.Point(512, 54);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(80, 20);
			this.buttonCancel.TabIndex = 7;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// buttonResetBalance
			// 
			this.buttonResetBalance.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonResetBalance.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonResetBalance.Location = new System.Drawing.Point(368, 6);
			this.buttonResetBalance.Name = "buttonResetBalance";
			this.buttonResetBalance.Size = new System.Drawing.Size(100, 20);
			this.buttonResetBalance.TabIndex = 3;
			this.buttonResetBalance.Text = "&Indsæt tilskud";
			this.buttonResetBalance.UseVisualStyleBackColor = false;
			this.buttonResetBalance.Visible = false;
			// 
			// buttonSave
			// 
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSave.Location = new System.Drawing.Point(424, 54);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(80, 20);
			this.buttonSave.TabIndex = 6;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.UseVisualStyleBackColor = false;
			// 
			// groupBoxHistory
			// 
			this.groupBoxHistory.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.groupBoxHistory.Controls.Add(this.textBoxHistory);
			this.groupBoxHistory.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.groupBoxHistory.Location = new System.Drawing.Point(0, 312);
			this.groupBoxHistory.Name = "groupBoxHistory";
			this.groupBoxHistory.Size = new System.Drawing.Size(600, 88);
			this.groupBoxHistory.TabIndex = 16;
			this.groupBoxHistory.TabStop = false;
			this.groupBoxHistory.Text = "Historik";
			// 
			// textBoxHistory
			// 
			this.textBoxHistory.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.textBoxHistory.Dock = System.Windows.Forms.DockStyle.Fill;
			this.textBoxHistory.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxHistory.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxHistory.Location = new System.Drawing.Point(4, 19);
			this.textBoxHistory.Multiline = true;
			this.textBoxHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
			this.textBoxHistory.Name = "textBoxHistory";
			this.textBoxHistory.ReadOnly = true;
			this.textBoxHistory.Size = new System.Drawing.Size(592, 63);
			this.textBoxHistory.TabIndex = 0;
			// 
			// labelPriClinic
			// 
			this.labelPriClinic.BackColor = System.Drawing.Color.Transparent;
			this.labelPriClinic.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPriClinic.Location = new System.Drawing.Point(4, 80);
			this.labelPriClinic.Name = "labelPriClinic";
			this.labelPriClinic.Size = new System.Drawing.Size(120, 16);
			this.labelPriClinic.TabIndex = 6;
			this.labelPriClinic.Text = "Stamklinik";
			// 
			// dateTimePickerLatestRDU
			// 
			this.dateTimePickerLatestRDU.CalendarForeColor = System.Drawing.Color.Black;
			this.dateTimePickerLatestRDU.CalendarMonthBackground = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.dateTimePickerLatestRDU.CalendarTitleBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
			this.dateTimePickerLatestRDU.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerLatestRDU.CustomFormat = "";
			this.dateTimePickerLatestRDU.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.dateTimePickerLatestRDU.Location = new System.Drawing.Point(150, 126);
			this.dateTimePickerLatestRDU.Name = "dateTimePickerLatestRDU";
			this.guiWatcher.SetNotifyOnChange(this.dateTimePickerLatestRDU, true);
			this.dateTimePickerLatestRDU.ShowCheckBox = true;
			this.dateTimePickerLatestRDU.Size = new System.Drawing.Size(121, 20);
			this.dateTimePickerLatestRDU.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Standard;
			this.dateTimePickerLatestRDU.TabIndex = 18;
			// 
			// labelNavnVal
			// 
			this.labelNavnVal.BackColor = System.Drawing.Color.Transparent;
			this.labelNavnVal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelNavnVal.Location = new System.Drawing.Point(150, 8);
			this.labelNavnVal.Name = "labelNavnVal";
			this.labelNavnVal.Size = new System.Drawing.Size(200, 16);
			this.labelNavnVal.TabIndex = 1;
			// 
			// labelLatestRDU
			// 
			this.labelLatestRDU.BackColor = System.Drawing.Color.Transparent;
			this.labelLatestRDU.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelLatestRDU.Location = new System.Drawing.Point(4, 128);
			this.labelLatestRDU.Name = "labelLatestRDU";
			this.labelLatestRDU.Size = new System.Drawing.Size(120, 16);
			this.labelLatestRDU.TabIndex = 11;
			this.labelLatestRDU.Text = "Sidste dato for RDU";
			// 
			// comboBoxPatientStatus
			// 
			this.comboBoxPatientStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPatientStatus.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBoxPatientStatus.Location = new System.Drawing.Point(150, 54);
			this.comboBoxPatientStatus.Name = "comboBoxPatientStatus";
			this.guiWatcher.SetNotifyOnChange(this.comboBoxPatientStatus, true);
			this.comboBoxPatientStatus.Size = new System.Drawing.Size(180, 21);
			this.comboBoxPatientStatus.TabIndex = 5;
			// 
			// buttonInvOverview
			// 
			this.buttonInvOverview.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonInvOverview.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonInvOverview.Location = new System.Drawing.Point(452, 126);
			this.buttonInvOverview.Name = "buttonInvOverview";
			this.buttonInvOverview.Size = new System.Drawing.Size(144, 20);
			this.buttonInvOverview.TabIndex = 13;
			this.buttonInvOverview.Text = "&Se fakturaoversigt";
			this.buttonInvOverview.UseVisualStyleBackColor = false;
			// 
			// comboBoxPriTreatProv
			// 
			this.comboBoxPriTreatProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPriTreatProv.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBoxPriTreatProv.Location = new System.Drawing.Point(150, 102);
			this.comboBoxPriTreatProv.Name = "comboBoxPriTreatProv";
			this.guiWatcher.SetNotifyOnChange(this.comboBoxPriTreatProv, true);
			this.comboBoxPriTreatProv.Size = new System.Drawing.Size(180, 21);
			this.comboBoxPriTreatProv.TabIndex = 10;
			// 
			// labelPatientStatus
			// 
			this.labelPatientStatus.BackColor = System.Drawing.Color.Transparent;
			this.labelPatientStatus.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPatientStatus.Location = new System.Drawing.Point(4, 56);
			this.labelPatientStatus.Name = "labelPatientStatus";
			this.labelPatientStatus.Size = new System.Drawing.Size(120, 16);
			this.labelPatientStatus.TabIndex = 4;
			this.labelPatientStatus.Text = "Patientstatus";
			// 
			// labelCprVal
			// 
			this.labelCprVal.BackColor = System.Drawing.Color.Transparent;
			this.labelCprVal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelCprVal.Location = new System.Drawing.Point(150, 32);
			this.labelCprVal.Name = "labelCprVal";
			this.labelCprVal.Size = new System.Drawing.Size(200, 16);
			this.labelCprVal.TabIndex = 3;
			// 
			// labelCpr
			// 
			this.labelCpr.BackColor = System.Drawing.Color.Transparent;
			this.labelCpr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelCpr.Location = new System.Drawing.Point(4, 32);
			this.labelCpr.Name = "labelCpr";
			this.labelCpr.Size = new System.Drawing.Size(120, 16);
			this.labelCpr.TabIndex = 2;
			this.labelCpr.Text = "Cpr";
			// 
			// labelName
			// 
			this.labelName.BackColor = System.Drawing.Color.Transparent;
			this.labelName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelName.Location = new System.Drawing.Point(4, 8);
			this.labelName.Name = "labelName";
			this.labelName.Size = new System.Drawing.Size(120, 16);
			this.labelName.TabIndex = 0;
			this.labelName.Text = "Navn";
			// 
			// labelPriTreatProv
			// 
			this.labelPriTreatProv.BackColor = System.Drawing.Color.Transparent;
			this.labelPriTreatProv.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelPriTreatProv.Location = new System.Drawing.Point(4, 104);
			this.labelPriTreatProv.Name = "labelPriTreatProv";
			this.labelPriTreatProv.Size = new System.Drawing.Size(120, 16);
			this.labelPriTreatProv.TabIndex = 9;
			this.labelPriTreatProv.Text = "Stambehandler";
			// 
			// checkBoxPatientClinicRegLocked
			// 
			this.checkBoxPatientClinicRegLocked.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxPatientClinicRegLocked.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxPatientClinicRegLocked.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxPatientClinicRegLocked.Location = new System.Drawing.Point(312, 80);
			this.checkBoxPatientClinicRegLocked.Name = "checkBoxPatientClinicRegLocked";
			this.checkBoxPatientClinicRegLocked.Size = new System.Drawing.Size(48, 19);
			this.checkBoxPatientClinicRegLocked.TabIndex = 8;
			this.checkBoxPatientClinicRegLocked.Text = "Låst";
			this.checkBoxPatientClinicRegLocked.UseVisualStyleBackColor = false;
			// 
			// guiValidator
			// 
			this.guiValidator.CurrentState = true;
			this.guiValidator.SetFocusOnError = false;
			// 
			// controlClinicSelector
			// 
			this.controlClinicSelector.Clinic = null;
			this.controlClinicSelector.Location = new System.Drawing.Point(150, 78);
			this.controlClinicSelector.Name = "controlClinicSelector";
			this.controlClinicSelector.Size = new System.Drawing.Size(162, 20);
			this.controlClinicSelector.TabIndex = 17;
			// 
			// ctrlPatientDataCard
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.Controls.Add(this.groupBoxTreatProvInfo);
			this.Controls.Add(this.controlClinicSelector);
			this.Controls.Add(this.checkBoxPatientClinicRegLocked);
			this.Controls.Add(this.labelPriClinic);
			this.Controls.Add(this.dateTimePickerLatestRDU);
			this.Controls.Add(this.labelNavnVal);
			this.Controls.Add(this.labelLatestRDU);
			this.Controls.Add(this.comboBoxPatientStatus);
			this.Controls.Add(this.buttonInvOverview);
			this.Controls.Add(this.comboBoxPriTreatProv);
			this.Controls.Add(this.labelPatientStatus);
			this.Controls.Add(this.labelCprVal);
			this.Controls.Add(this.labelCpr);
			this.Controls.Add(this.labelName);
			this.Controls.Add(this.labelPriTreatProv);
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.groupBoxHistory);
			this.Name = "ctrlPatientDataCard";
			this.Size = new System.Drawing.Size(600, 400);
			this.groupBoxTreatProvInfo.ResumeLayout(false);
			this.groupBoxTreatProvInfo.PerformLayout();
			this.panel2.ResumeLayout(false);
			this.panel2.PerformLayout();
			this.groupBoxHistory.ResumeLayout(false);
			this.groupBoxHistory.PerformLayout();
			this.ResumeLayout(false);
		}

		#endregion

		private PrireRel.Controls.GroupBox groupBoxTreatProvInfo;
		internal PrireRel.Controls.ComboBox comboBoxGrpNum;
		internal PrireRel.Controls.TextBox textBoxHealthInsPerc;
		private PrireRel.Controls.Label labelInsGrp;
		private PrireRel.Controls.Label labelHealthInsPerc;
		private PrireRel.Controls.Panel panel2;
		internal PrireRel.Controls.TextBox textBoxBalanceLastYr;
		internal PrireRel.Controls.Button buttonCancel;
		private PrireRel.Controls.Label labelBalance;
		private PrireRel.Controls.Label labelBalanceLastYr;
		internal PrireRel.Controls.TextBox textBoxBalance;
		internal PrireRel.Controls.Button buttonSave;
		private PrireRel.Controls.GroupBox groupBoxHistory;
		internal PrireRel.Controls.TextBox textBoxHistory;
		private PrireRel.Controls.Label labelPriClinic;
		internal PrireRel.Controls.DateTimePicker dateTimePickerLatestRDU;
		internal PrireRel.Controls.Label labelNavnVal;
		private PrireRel.Controls.Label labelLatestRDU;
		internal PrireRel.Controls.ComboBox comboBoxPatientStatus;
		internal PrireRel.Controls.Button buttonInvOverview;
		internal PrireRel.Controls.ComboBox comboBoxPriTreatProv;
		private PrireRel.Controls.Label labelPatientStatus;
		internal PrireRel.Controls.Label labelCprVal;
		private PrireRel.Controls.Label labelCpr;
		private PrireRel.Controls.Label labelName;
		private PrireRel.Controls.Label labelPriTreatProv;
		internal PrireRel.Controls.CheckBox checkBoxPatientClinicRegLocked;
		internal PrireRel.Controls.Button buttonCalcBalance;
		internal PrireRel.Controls.Button buttonResetBalance;
		internal PrireRel.Controls.GUIValidator guiValidator;
		internal PrireRel.Controls.GUIWatcher guiWatcher;
		internal PrireRel.CybeTor.Controls.ClinicSelector controlClinicSelector;
	}
}
