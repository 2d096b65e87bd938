/*
 * Edits a table of PocheOption entries that decide, for each element kind, whether it appears in
 * the table view and in the figure view, and which measurement date each of three Poche series
 * uses. Assigning DisplaySettings copies the entries into the checkboxes and date combos through
 * load. Reading it writes the control state back into the same entry objects through save before
 * returning the table. The Load handler wires every checkbox, radio button and combo to
 * DirtyStateChange, so a user edit sets IsDirty and raises DirtyStateChanged, while load clears
 * the flag after filling the controls.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Grid;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Options
{

	/// <summary>
	/// Summary description for ctrlPocheOptions.
	/// </summary>
	public class ctrlPocheOptions : System.Windows.Forms.UserControl
	{
        /// <summary>
        /// Used with the specific-date radio button: disabled until that radio is checked, and
        /// whatever is chosen here is copied into comboPoche1.
        /// </summary>
        internal PrireRel.Controls.ComboBox comboBox1;
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.Label label2;
		private PrireRel.Controls.Label label3;
		private PrireRel.Controls.Label label4;
		private PrireRel.Controls.Label label5;
		private PrireRel.Controls.Label label6;
		private PrireRel.Controls.Label label7;
		private PrireRel.Controls.Label label8;
		private PrireRel.Controls.Label label9;
		private PrireRel.Controls.Label label10;
		private PrireRel.Controls.Label label11;
		private PrireRel.Controls.Label label12;
		private PrireRel.Controls.Label label13;
		private PrireRel.Controls.Label label14;
		private PrireRel.Controls.Label label15;
		private PrireRel.Controls.Label label16;
		/// <summary>
		/// Both radio buttons sit directly in this control, so checking one unchecks the other;
		/// chkShowAllLatest starts checked.
		/// </summary>
		internal System.Windows.Forms.RadioButton chkShowAllForDate;
		internal System.Windows.Forms.RadioButton chkShowAllLatest;
		/// <summary>
		/// Date choosers for Poche 1 to 3; load matches PocheDataObject items by date and uses any
		/// other item to mean no date.
		/// </summary>
		internal PrireRel.Controls.ComboBox comboPoche1;
		internal PrireRel.Controls.ComboBox comboPoche2;
		internal PrireRel.Controls.ComboBox comboPoche3;
		/// <summary>
		/// Checkboxes ending in T sit in the Tabelvisning column and map to IsVisibleInTable; those
		/// ending in F sit in the Figurvisning column and map to IsVisibleInDiagram.
		/// </summary>
		internal PrireRel.Controls.CheckBox chkPoche1T;
		internal PrireRel.Controls.CheckBox chkPapilF;
		internal PrireRel.Controls.CheckBox chkPusT;
		internal PrireRel.Controls.CheckBox chkBlodningT;
		internal PrireRel.Controls.CheckBox chkPlakT;
		internal PrireRel.Controls.CheckBox chkLosningT;
		internal PrireRel.Controls.CheckBox chkFeastabT;
		internal PrireRel.Controls.CheckBox chkMucoF;
		internal PrireRel.Controls.CheckBox chkMucoT;
		internal PrireRel.Controls.CheckBox chkMargoF;
		internal PrireRel.Controls.CheckBox chkMargoT;
		internal PrireRel.Controls.CheckBox chkPoche3F;
		internal PrireRel.Controls.CheckBox chkPoche2F;
		internal PrireRel.Controls.CheckBox chkPoche3T;
		internal PrireRel.Controls.CheckBox chkPoche2T;
		internal PrireRel.Controls.CheckBox chkPoche1F;
		internal PrireRel.Controls.CheckBox chkFurkaturF;
		internal PrireRel.Controls.CheckBox chkDiastemaF;
		internal PrireRel.Controls.CheckBox chkBioF;
        /// <summary>
        /// Color keys beside each Poche combo; the designer disables them, so they only show the
        /// series color.
        /// </summary>
        private PrireRel.Controls.ColorPickerPanel colorPickerPanelPoche1;
        private PrireRel.Controls.ColorPickerPanel colorPickerPanelPoche2;
        private PrireRel.Controls.ColorPickerPanel colorPickerPanelPoche3;
        private PrireRel.Controls.Label label17;
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Runs after InitializeComponent so the GridConstants poche colors replace the designer's
		/// fixed red, green and blue.
		/// </summary>
		public ctrlPocheOptions()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

            //set default colors on poche color pickers
            this.colorPickerPanelPoche1.Color = GridConstants.poche1Color;
            this.colorPickerPanelPoche2.Color = GridConstants.poche2Color;
			this.colorPickerPanelPoche3.Color = GridConstants.poche3Color;
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Designer components are released only on an explicit Dispose, not from the
			// finalizer.
			if( disposing )
			{
				if(components != null)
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
			this.chkShowAllForDate = new System.Windows.Forms.RadioButton();
			this.chkShowAllLatest = new System.Windows.Forms.RadioButton();
			this.comboBox1 = new PrireRel.Controls.ComboBox();
			this.label1 = new PrireRel.Controls.Label();
			this.label2 = new PrireRel.Controls.Label();
			this.label3 = new PrireRel.Controls.Label();
			this.label4 = new PrireRel.Controls.Label();
			this.label5 = new PrireRel.Controls.Label();
			this.label6 = new PrireRel.Controls.Label();
			this.label7 = new PrireRel.Controls.Label();
			this.label8 = new PrireRel.Controls.Label();
			this.label9 = new PrireRel.Controls.Label();
			this.label10 = new PrireRel.Controls.Label();
			this.label11 = new PrireRel.Controls.Label();
			this.label12 = new PrireRel.Controls.Label();
			this.label13 = new PrireRel.Controls.Label();
			this.label14 = new PrireRel.Controls.Label();
			this.label15 = new PrireRel.Controls.Label();
			this.label16 = new PrireRel.Controls.Label();
			this.comboPoche1 = new PrireRel.Controls.ComboBox();
			this.comboPoche2 = new PrireRel.Controls.ComboBox();
			this.comboPoche3 = new PrireRel.Controls.ComboBox();
			this.chkPoche1T = new PrireRel.Controls.CheckBox();
			this.chkPapilF = new PrireRel.Controls.CheckBox();
			this.chkPusT = new PrireRel.Controls.CheckBox();
			this.chkBlodningT = new PrireRel.Controls.CheckBox();
			this.chkPlakT = new PrireRel.Controls.CheckBox();
			this.chkLosningT = new PrireRel.Controls.CheckBox();
			this.chkFeastabT = new PrireRel.Controls.CheckBox();
			this.chkMucoF = new PrireRel.Controls.CheckBox();
			this.chkMucoT = new PrireRel.Controls.CheckBox();
			this.chkMargoF = new PrireRel.Controls.CheckBox();
			this.chkMargoT = new PrireRel.Controls.CheckBox();
			this.chkPoche3F = new PrireRel.Controls.CheckBox();
			this.chkPoche2F = new PrireRel.Controls.CheckBox();
			this.chkPoche3T = new PrireRel.Controls.CheckBox();
			this.chkPoche2T = new PrireRel.Controls.CheckBox();
			this.chkPoche1F = new PrireRel.Controls.CheckBox();
			this.chkFurkaturF = new PrireRel.Controls.CheckBox();
			this.chkDiastemaF = new PrireRel.Controls.CheckBox();
			this.chkBioF = new PrireRel.Controls.CheckBox();
            this.colorPickerPanelPoche1 = new PrireRel.Controls.ColorPickerPanel();
            this.colorPickerPanelPoche2 = new PrireRel.Controls.ColorPickerPanel();
            this.colorPickerPanelPoche3 = new PrireRel.Controls.ColorPickerPanel();
            this.label17 = new PrireRel.Controls.Label();
            this.SuspendLayout();
            // 
            // chkShowAllForDate
            // 
            this.chkShowAllForDate.BackColor = System.Drawing.Color.Transparent;
            this.chkShowAllForDate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkShowAllForDate.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkShowAllForDate.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkShowAllForDate.Location = new System.Drawing.Point(20, 12);
            this.chkShowAllForDate.Name = "chkShowAllForDate";
            this.chkShowAllForDate.Size = new System.Drawing.Size(232, 20);
            this.chkShowAllForDate.TabIndex = 20;
            this.chkShowAllForDate.Text = "Alle målinger på specifik dato";
            this.chkShowAllForDate.UseVisualStyleBackColor = false;
            this.chkShowAllForDate.CheckedChanged += new System.EventHandler(this.chkShowAllForDate_CheckedChanged);
            // 
            // chkShowAllLatest
            // 
            this.chkShowAllLatest.BackColor = System.Drawing.Color.Transparent;
            this.chkShowAllLatest.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.chkShowAllLatest.Checked = true;
            this.chkShowAllLatest.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkShowAllLatest.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkShowAllLatest.Location = new System.Drawing.Point(20, 36);
            this.chkShowAllLatest.Name = "chkShowAllLatest";
            this.chkShowAllLatest.Size = new System.Drawing.Size(232, 20);
            this.chkShowAllLatest.TabIndex = 21;
            this.chkShowAllLatest.TabStop = true;
            this.chkShowAllLatest.Text = "Vis seneste måling på alle data";
            this.chkShowAllLatest.UseVisualStyleBackColor = false;
            // 
            // comboBox1
            // 
            this.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox1.Enabled = false;
            this.comboBox1.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBox1.Location = new System.Drawing.Point(264, 12);
            this.comboBox1.Name = "comboBox1";
            this.comboBox1.Size = new System.Drawing.Size(164, 21);
            this.comboBox1.TabIndex = 22;
            this.comboBox1.SelectedIndexChanged += new System.EventHandler(this.comboBox1_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.Location = new System.Drawing.Point(44, 116);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(52, 20);
            this.label1.TabIndex = 23;
            this.label1.Text = "Poche 1";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.Location = new System.Drawing.Point(44, 508);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(96, 20);
            this.label2.TabIndex = 24;
            this.label2.Text = "Blødning";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label3.Location = new System.Drawing.Point(44, 480);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(96, 20);
            this.label3.TabIndex = 25;
            this.label3.Text = "Plak";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label4.Location = new System.Drawing.Point(44, 396);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(96, 20);
            this.label4.TabIndex = 26;
            this.label4.Text = "Løsning";
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label5.Location = new System.Drawing.Point(44, 368);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(96, 20);
            this.label5.TabIndex = 27;
            this.label5.Text = "Bro";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label6.Location = new System.Drawing.Point(44, 340);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(96, 20);
            this.label6.TabIndex = 28;
            this.label6.Text = "Diastema";
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label7.Location = new System.Drawing.Point(44, 312);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(96, 20);
            this.label7.TabIndex = 29;
            this.label7.Text = "Furkatur";
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label8.Location = new System.Drawing.Point(44, 284);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(96, 20);
            this.label8.TabIndex = 30;
            this.label8.Text = "Papil";
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label9.Location = new System.Drawing.Point(44, 256);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(96, 20);
            this.label9.TabIndex = 31;
            this.label9.Text = "Fæstetab";
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label10.Location = new System.Drawing.Point(44, 228);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(96, 20);
            this.label10.TabIndex = 32;
            this.label10.Text = "Muco gingival";
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label11.Location = new System.Drawing.Point(44, 200);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(96, 20);
            this.label11.TabIndex = 33;
            this.label11.Text = "Margo gingival";
            // 
            // label12
            // 
            this.label12.BackColor = System.Drawing.Color.Transparent;
            this.label12.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label12.Location = new System.Drawing.Point(44, 172);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(52, 20);
            this.label12.TabIndex = 34;
            this.label12.Text = "Poche 3";
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label13.Location = new System.Drawing.Point(44, 144);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(52, 20);
            this.label13.TabIndex = 35;
            this.label13.Text = "Poche 2";
            // 
            // label14
            // 
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label14.Location = new System.Drawing.Point(344, 76);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(88, 20);
            this.label14.TabIndex = 36;
            this.label14.Text = "Figurvisning";
            // 
            // label15
            // 
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label15.Location = new System.Drawing.Point(244, 76);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(84, 20);
            this.label15.TabIndex = 37;
            this.label15.Text = "Tabelvisning";
            // 
            // label16
            // 
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label16.Location = new System.Drawing.Point(44, 536);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(96, 20);
            this.label16.TabIndex = 38;
            this.label16.Text = "Pus";
            // 
            // comboPoche1
            // 
            this.comboPoche1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboPoche1.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboPoche1.Location = new System.Drawing.Point(124, 112);
            this.comboPoche1.Name = "comboPoche1";
            this.comboPoche1.Size = new System.Drawing.Size(144, 21);
            this.comboPoche1.TabIndex = 39;
            // 
            // comboPoche2
            // 
            this.comboPoche2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboPoche2.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboPoche2.Location = new System.Drawing.Point(124, 140);
            this.comboPoche2.Name = "comboPoche2";
            this.comboPoche2.Size = new System.Drawing.Size(144, 21);
            this.comboPoche2.TabIndex = 40;
            this.comboPoche2.SelectedIndexChanged += new System.EventHandler(this.comboPoche2_SelectedIndexChanged);
            // 
            // comboPoche3
            // 
            this.comboPoche3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboPoche3.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboPoche3.Location = new System.Drawing.Point(124, 168);
            this.comboPoche3.Name = "comboPoche3";
            this.comboPoche3.Size = new System.Drawing.Size(144, 21);
            this.comboPoche3.TabIndex = 41;
            this.comboPoche3.SelectedIndexChanged += new System.EventHandler(this.comboPoche3_SelectedIndexChanged);
            // 
            // chkPoche1T
            // 
            this.chkPoche1T.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche1T.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche1T.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche1T.Location = new System.Drawing.Point(288, 116);
            this.chkPoche1T.Name = "chkPoche1T";
            this.chkPoche1T.Size = new System.Drawing.Size(24, 12);
            this.chkPoche1T.TabIndex = 42;
            this.chkPoche1T.UseVisualStyleBackColor = false;
            // 
            // chkPapilF
            // 
            this.chkPapilF.BackColor = System.Drawing.Color.Transparent;
            this.chkPapilF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPapilF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPapilF.Location = new System.Drawing.Point(372, 284);
            this.chkPapilF.Name = "chkPapilF";
            this.chkPapilF.Size = new System.Drawing.Size(24, 12);
            this.chkPapilF.TabIndex = 43;
            this.chkPapilF.UseVisualStyleBackColor = false;
            // 
            // chkPusT
            // 
            this.chkPusT.BackColor = System.Drawing.Color.Transparent;
            this.chkPusT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPusT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPusT.Location = new System.Drawing.Point(288, 532);
            this.chkPusT.Name = "chkPusT";
            this.chkPusT.Size = new System.Drawing.Size(24, 12);
            this.chkPusT.TabIndex = 44;
            this.chkPusT.UseVisualStyleBackColor = false;
            // 
            // chkBlodningT
            // 
            this.chkBlodningT.BackColor = System.Drawing.Color.Transparent;
            this.chkBlodningT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkBlodningT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkBlodningT.Location = new System.Drawing.Point(288, 508);
            this.chkBlodningT.Name = "chkBlodningT";
            this.chkBlodningT.Size = new System.Drawing.Size(24, 12);
            this.chkBlodningT.TabIndex = 45;
            this.chkBlodningT.UseVisualStyleBackColor = false;
            // 
            // chkPlakT
            // 
            this.chkPlakT.BackColor = System.Drawing.Color.Transparent;
            this.chkPlakT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPlakT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPlakT.Location = new System.Drawing.Point(288, 480);
            this.chkPlakT.Name = "chkPlakT";
            this.chkPlakT.Size = new System.Drawing.Size(24, 12);
            this.chkPlakT.TabIndex = 46;
            this.chkPlakT.UseVisualStyleBackColor = false;
            // 
            // chkLosningT
            // 
            this.chkLosningT.BackColor = System.Drawing.Color.Transparent;
            this.chkLosningT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkLosningT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkLosningT.Location = new System.Drawing.Point(288, 400);
            this.chkLosningT.Name = "chkLosningT";
            this.chkLosningT.Size = new System.Drawing.Size(24, 12);
            this.chkLosningT.TabIndex = 47;
            this.chkLosningT.UseVisualStyleBackColor = false;
            // 
            // chkFeastabT
            // 
            this.chkFeastabT.BackColor = System.Drawing.Color.Transparent;
            this.chkFeastabT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkFeastabT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkFeastabT.Location = new System.Drawing.Point(288, 256);
            this.chkFeastabT.Name = "chkFeastabT";
            this.chkFeastabT.Size = new System.Drawing.Size(24, 12);
            this.chkFeastabT.TabIndex = 48;
            this.chkFeastabT.UseVisualStyleBackColor = false;
            // 
            // chkMucoF
            // 
            this.chkMucoF.BackColor = System.Drawing.Color.Transparent;
            this.chkMucoF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkMucoF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkMucoF.Location = new System.Drawing.Point(372, 228);
            this.chkMucoF.Name = "chkMucoF";
            this.chkMucoF.Size = new System.Drawing.Size(24, 12);
            this.chkMucoF.TabIndex = 49;
            this.chkMucoF.UseVisualStyleBackColor = false;
            // 
            // chkMucoT
            // 
            this.chkMucoT.BackColor = System.Drawing.Color.Transparent;
            this.chkMucoT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkMucoT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkMucoT.Location = new System.Drawing.Point(288, 228);
            this.chkMucoT.Name = "chkMucoT";
            this.chkMucoT.Size = new System.Drawing.Size(24, 12);
            this.chkMucoT.TabIndex = 50;
            this.chkMucoT.UseVisualStyleBackColor = false;
            // 
            // chkMargoF
            // 
            this.chkMargoF.BackColor = System.Drawing.Color.Transparent;
            this.chkMargoF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkMargoF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkMargoF.Location = new System.Drawing.Point(372, 201);
            this.chkMargoF.Name = "chkMargoF";
            this.chkMargoF.Size = new System.Drawing.Size(24, 12);
            this.chkMargoF.TabIndex = 51;
            this.chkMargoF.UseVisualStyleBackColor = false;
            // 
            // chkMargoT
            // 
            this.chkMargoT.BackColor = System.Drawing.Color.Transparent;
            this.chkMargoT.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkMargoT.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkMargoT.Location = new System.Drawing.Point(288, 200);
            this.chkMargoT.Name = "chkMargoT";
            this.chkMargoT.Size = new System.Drawing.Size(24, 12);
            this.chkMargoT.TabIndex = 52;
            this.chkMargoT.UseVisualStyleBackColor = false;
            // 
            // chkPoche3F
            // 
            this.chkPoche3F.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche3F.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche3F.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche3F.Location = new System.Drawing.Point(372, 172);
            this.chkPoche3F.Name = "chkPoche3F";
            this.chkPoche3F.Size = new System.Drawing.Size(24, 12);
            this.chkPoche3F.TabIndex = 53;
            this.chkPoche3F.UseVisualStyleBackColor = false;
            // 
            // chkPoche2F
            // 
            this.chkPoche2F.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche2F.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche2F.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche2F.Location = new System.Drawing.Point(372, 144);
            this.chkPoche2F.Name = "chkPoche2F";
            this.chkPoche2F.Size = new System.Drawing.Size(24, 12);
            this.chkPoche2F.TabIndex = 54;
            this.chkPoche2F.UseVisualStyleBackColor = false;
            // 
            // chkPoche3T
            // 
            this.chkPoche3T.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche3T.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche3T.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche3T.Location = new System.Drawing.Point(288, 172);
            this.chkPoche3T.Name = "chkPoche3T";
            this.chkPoche3T.Size = new System.Drawing.Size(24, 12);
            this.chkPoche3T.TabIndex = 55;
            this.chkPoche3T.UseVisualStyleBackColor = false;
            // 
            // chkPoche2T
            // 
            this.chkPoche2T.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche2T.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche2T.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche2T.Location = new System.Drawing.Point(288, 144);
            this.chkPoche2T.Name = "chkPoche2T";
            this.chkPoche2T.Size = new System.Drawing.Size(24, 12);
            this.chkPoche2T.TabIndex = 56;
            this.chkPoche2T.UseVisualStyleBackColor = false;
            // 
            // chkPoche1F
            // 
            this.chkPoche1F.BackColor = System.Drawing.Color.Transparent;
            this.chkPoche1F.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkPoche1F.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkPoche1F.Location = new System.Drawing.Point(372, 116);
            this.chkPoche1F.Name = "chkPoche1F";
            this.chkPoche1F.Size = new System.Drawing.Size(24, 12);
            this.chkPoche1F.TabIndex = 57;
            this.chkPoche1F.UseVisualStyleBackColor = false;
            // 
            // chkFurkaturF
            // 
            this.chkFurkaturF.BackColor = System.Drawing.Color.Transparent;
            this.chkFurkaturF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkFurkaturF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkFurkaturF.Location = new System.Drawing.Point(372, 312);
            this.chkFurkaturF.Name = "chkFurkaturF";
            this.chkFurkaturF.Size = new System.Drawing.Size(24, 12);
            this.chkFurkaturF.TabIndex = 58;
            this.chkFurkaturF.UseVisualStyleBackColor = false;
            // 
            // chkDiastemaF
            // 
            this.chkDiastemaF.BackColor = System.Drawing.Color.Transparent;
            this.chkDiastemaF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkDiastemaF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkDiastemaF.Location = new System.Drawing.Point(372, 340);
            this.chkDiastemaF.Name = "chkDiastemaF";
            this.chkDiastemaF.Size = new System.Drawing.Size(24, 12);
            this.chkDiastemaF.TabIndex = 59;
            this.chkDiastemaF.UseVisualStyleBackColor = false;
            // 
            // chkBioF
            // 
            this.chkBioF.BackColor = System.Drawing.Color.Transparent;
            this.chkBioF.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.chkBioF.Font = new System.Drawing.Font("Verdana", 8F);
            this.chkBioF.Location = new System.Drawing.Point(372, 368);
            this.chkBioF.Name = "chkBioF";
            this.chkBioF.Size = new System.Drawing.Size(24, 12);
            this.chkBioF.TabIndex = 60;
            this.chkBioF.UseVisualStyleBackColor = false;
            // 
            // colorPickerPanelPoche1
            // 
            this.colorPickerPanelPoche1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.colorPickerPanelPoche1.BackColor = System.Drawing.Color.FromArgb(255, 0, 0);
            this.colorPickerPanelPoche1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.colorPickerPanelPoche1.Color = System.Drawing.Color.FromArgb(255, 0, 0);
            this.colorPickerPanelPoche1.ColorAsHexString = "ff0000";
            this.colorPickerPanelPoche1.Enabled = false;
            this.colorPickerPanelPoche1.Location = new System.Drawing.Point(100, 112);
            this.colorPickerPanelPoche1.Name = "colorPickerPanelPoche1";
            this.colorPickerPanelPoche1.Size = new System.Drawing.Size(16, 16);
            this.colorPickerPanelPoche1.TabIndex = 61;
            // 
            // colorPickerPanelPoche2
            // 
            this.colorPickerPanelPoche2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.colorPickerPanelPoche2.BackColor = System.Drawing.Color.FromArgb(0, 255, 0);
            this.colorPickerPanelPoche2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.colorPickerPanelPoche2.Color = System.Drawing.Color.FromArgb(0, 255, 0);
            this.colorPickerPanelPoche2.ColorAsHexString = "00ff00";
            this.colorPickerPanelPoche2.Enabled = false;
            this.colorPickerPanelPoche2.Location = new System.Drawing.Point(100, 140);
            this.colorPickerPanelPoche2.Name = "colorPickerPanelPoche2";
            this.colorPickerPanelPoche2.Size = new System.Drawing.Size(16, 16);
            this.colorPickerPanelPoche2.TabIndex = 62;
            // 
            // colorPickerPanelPoche3
            // 
            this.colorPickerPanelPoche3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.colorPickerPanelPoche3.BackColor = System.Drawing.Color.FromArgb(0, 0, 255);
            this.colorPickerPanelPoche3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.colorPickerPanelPoche3.Color = System.Drawing.Color.FromArgb(0, 0, 255);
            this.colorPickerPanelPoche3.ColorAsHexString = "0000ff";
            this.colorPickerPanelPoche3.Enabled = false;
            this.colorPickerPanelPoche3.Location = new System.Drawing.Point(100, 168);
            this.colorPickerPanelPoche3.Name = "colorPickerPanelPoche3";
            this.colorPickerPanelPoche3.Size = new System.Drawing.Size(16, 16);
            this.colorPickerPanelPoche3.TabIndex = 63;
            // 
            // label17
            // 
            this.label17.BackColor = System.Drawing.Color.Transparent;
            this.label17.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label17.Location = new System.Drawing.Point(256, 444);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(112, 20);
            this.label17.TabIndex = 64;
            this.label17.Text = "Flere målinger i tabel";
            // 
            // ctrlPocheOptions
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.label17);
            this.Controls.Add(this.colorPickerPanelPoche3);
            this.Controls.Add(this.colorPickerPanelPoche2);
            this.Controls.Add(this.colorPickerPanelPoche1);
            this.Controls.Add(this.chkBioF);
            this.Controls.Add(this.chkDiastemaF);
            this.Controls.Add(this.chkFurkaturF);
            this.Controls.Add(this.chkPoche1F);
            this.Controls.Add(this.chkPoche2T);
            this.Controls.Add(this.chkPoche3T);
            this.Controls.Add(this.chkPoche2F);
            this.Controls.Add(this.chkPoche3F);
            this.Controls.Add(this.chkMargoT);
            this.Controls.Add(this.chkMargoF);
            this.Controls.Add(this.chkMucoT);
            this.Controls.Add(this.chkMucoF);
            this.Controls.Add(this.chkFeastabT);
            this.Controls.Add(this.chkLosningT);
            this.Controls.Add(this.chkPlakT);
            this.Controls.Add(this.chkBlodningT);
            this.Controls.Add(this.chkPusT);
            this.Controls.Add(this.chkPapilF);
            this.Controls.Add(this.chkPoche1T);
            this.Controls.Add(this.comboPoche3);
            this.Controls.Add(this.comboPoche2);
            this.Controls.Add(this.comboPoche1);
            this.Controls.Add(this.label16);
            this.Controls.Add(this.label15);
            this.Controls.Add(this.label14);
            this.Controls.Add(this.label13);
            this.Controls.Add(this.label12);
            this.Controls.Add(this.label11);
            this.Controls.Add(this.label10);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.comboBox1);
            this.Controls.Add(this.chkShowAllLatest);
            this.Controls.Add(this.chkShowAllForDate);
            this.Name = "ctrlPocheOptions";
            this.Size = new System.Drawing.Size(436, 568);
            this.Load += new System.EventHandler(this.ctrlPocheOptions_Load);
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Handlers are attached here, after InitializeComponent has set initial values such as
		/// chkShowAllLatest, so those values never mark the control dirty; only direct children are
		/// visited.
		/// </summary>
		private void ctrlPocheOptions_Load(object sender, EventArgs e)
		{
			foreach (System.Windows.Forms.Control c in this.Controls)
			{
				// The casts and setValue calls need PrireRel checkboxes and combos to derive from
				// the WinForms ones; the ComboBox branch covers comboBox1 and all three Poche
				// combos.
				if (c is PrireRel.Controls.CheckBox)
				{
					((System.Windows.Forms.CheckBox)c).CheckedChanged += DirtyStateChange;
				}
				else if (c is System.Windows.Forms.RadioButton)
				{
					((System.Windows.Forms.RadioButton)c).CheckedChanged += DirtyStateChange;
				}
				else if (c is System.Windows.Forms.ComboBox)
				{
					((System.Windows.Forms.ComboBox)c).SelectedIndexChanged += DirtyStateChange;
				}
			}
			// Poche 2 and 3 checkboxes start disabled when the combo has no items or empty text,
			// as a drop-down list shows with no selection; the SelectedIndexChanged handlers
			// re-enable them.
			if ( comboPoche2.Items.Count == 0)
			{
				chkPoche2T.Enabled = false;
				chkPoche2F.Enabled = false;
			}
			if ( comboPoche3.Items.Count == 0)
			{
				chkPoche3T.Enabled = false;
				chkPoche3F.Enabled = false;
			}
			if (comboPoche2.Items.Count > 0 && comboPoche2.Text == string.Empty)
			{
				chkPoche2T.Enabled = false;
				chkPoche2F.Enabled = false;
			}
			if (comboPoche3.Items.Count > 0 && comboPoche3.Text == string.Empty)
			{
				chkPoche3T.Enabled = false;
				chkPoche3F.Enabled = false;
			}
		}
	
		/// <summary>
		/// Null until DisplaySettings is assigned; the getter iterates it, so the property must be
		/// set before it is read.
		/// </summary>
		private Hashtable _displaySettings;
		/// <summary>
		/// The getter mutates the stored PocheOption objects from the controls and returns the same
		/// Hashtable that was assigned, so the caller's table changes too.
		/// </summary>
		public Hashtable DisplaySettings
		{
			get
			{
				save();
				return _displaySettings;
			}
			set
			{
				_displaySettings = value;
				load();
			}
		}

		/// <summary>
		/// Each entry picks a table checkbox and a figure checkbox by option kind, and for Poche a
		/// combo by index 0 to 2. Kinds with one view leave the other box null; unlisted kinds or
		/// Poche indexes outside 0 to 2 leave both null, which setValue skips. Example: Margo with
		/// table true and diagram false checks chkMargoT and clears chkMargoF.
		/// </summary>
		private void load()
		{
			PrireRel.Controls.CheckBox cbtable = null, cbdiagram= null;
			foreach(PocheOption p in _displaySettings.Values)
			{
				cbtable = null; cbdiagram = null;
				switch( p.option )
				{
					case PocheObjectTypes.Poche:	
						if (p.index == 0)
						{
							cbtable = chkPoche1T;
							cbdiagram = chkPoche1F;
							// The combo is set before its checkboxes; for Poche 2 and 3 a changed
							// selection fires the handler that enables or disables them.
							setValue(comboPoche1, p);
						}
						else if (p.index == 1)
						{
							cbtable = chkPoche2T;
							cbdiagram = chkPoche2F;
							setValue(comboPoche2, p);
						}
						else if ( p.index == 2)
						{
							cbtable = chkPoche3T;
							cbdiagram = chkPoche3F;
							setValue(comboPoche3, p);
						}
						break;
					case PocheObjectTypes.Margo:
						cbtable = chkMargoT;
						cbdiagram = chkMargoF;
						break;
					case PocheObjectTypes.Muco:
						cbtable = chkMucoT;
						cbdiagram = chkMucoF;
						break;
					case PocheObjectTypes.Diastema:
						cbdiagram = chkDiastemaF;
						break;
					case PocheObjectTypes.Hole:
						cbdiagram = chkFurkaturF;
						break;
					case PocheObjectTypes.Papil:
						cbdiagram = chkPapilF;
						break;
					case PocheObjectTypes.Bridge:
						cbdiagram = chkBioF;
						break;
					case PocheObjectTypes.Pus:
						cbtable = chkPusT;
						break;
					case PocheObjectTypes.Blodning:
						cbtable = chkBlodningT;
						break;
					case PocheObjectTypes.Plak:
						cbtable = chkPlakT;
						break;
					case PocheObjectTypes.Fastetab:
						cbtable = chkFeastabT;
						break;
					case PocheObjectTypes.Losning:
						cbtable = chkLosningT;
						break;
				}
				setValue(cbtable, p.IsVisibleInTable);
				setValue(cbdiagram, p.IsVisibleInDiagram);
			}

			// Setting the controls above fires DirtyStateChange once Load has wired it, so the
			// flag is cleared after filling; this still raises DirtyStateChanged.
			IsDirty = false;
		}//end of the method

		private void setValue( System.Windows.Forms.CheckBox box, bool isVisible)
		{
			if (box == null)
				return;
			else
				box.Checked = isVisible;
		}

		/// <summary>
		/// With no date, the first item that is not a PocheDataObject is selected. With a date, the
		/// first PocheDataObject whose non-null Date equals it exactly, time of day included, is
		/// selected. With no match SelectedItem becomes null, clearing the selection.
		/// </summary>
		private void setValue(System.Windows.Forms.ComboBox box, PocheOption opt)
		{
			if (box == null)
				return;

			object selecteditem = null;
			foreach(object o in box.Items)
			{
				PocheDataObject p = o as PocheDataObject;
				if ( opt.date == null )
				{
					if (p != null)
						continue;
					else
					{
						selecteditem = o;
						break;
					}
				}
				else
				{
					if( p != null )
					{
						if( !p.Date.IsNull )
						{
							if ( opt.date.Value == p.Date.Value )
							{
								selecteditem = p;
								break;
							}
						}
					}
				}
			}
			box.SelectedItem = selecteditem;
		}

		/// <summary>
		/// Mirrors load's mapping, but Pus, Blodning and Plak also read a date from the Poche combo
		/// matching their index; for example, a Plak entry with index 1 takes comboPoche2's date.
		/// </summary>
		private void save()
		{
			PrireRel.Controls.CheckBox cbtable = null, cbdiagram = null;
			System.Windows.Forms.ComboBox cbdate = null;
			foreach(PocheOption p in _displaySettings.Values)
			{
				cbtable = null; cbdiagram = null; cbdate = null;
				switch( p.option )
				{
					case PocheObjectTypes.Poche:	
						if (p.index == 0)
						{
							cbtable = chkPoche1T;
							cbdiagram = chkPoche1F;
							cbdate = comboPoche1;
						}
						else if (p.index == 1)
						{
							cbtable = chkPoche2T;
							cbdiagram = chkPoche2F;
							cbdate = comboPoche2;
						}
						else if ( p.index == 2)
						{
							cbtable = chkPoche3T;
							cbdiagram = chkPoche3F;
							cbdate = comboPoche3;
						}
						break;
					case PocheObjectTypes.Margo:
						cbtable = chkMargoT;
						cbdiagram = chkMargoF;
						break;
					case PocheObjectTypes.Muco:
						cbtable = chkMucoT;
						cbdiagram = chkMucoF;
						break;
					case PocheObjectTypes.Diastema:
						cbdiagram = chkDiastemaF;
						break;
					case PocheObjectTypes.Hole:
						cbdiagram = chkFurkaturF;
						break;
					case PocheObjectTypes.Papil:
						cbdiagram = chkPapilF;
						break;
					case PocheObjectTypes.Bridge:
						cbdiagram = chkBioF;
						break;
					case PocheObjectTypes.Pus:
						cbtable = chkPusT;
						if ( p.index == 0 )
							cbdate = comboPoche1;
						else if ( p.index == 1 )
							cbdate = comboPoche2;
						else if ( p.index == 2)
							cbdate = comboPoche3;
						break;
					case PocheObjectTypes.Blodning:
						cbtable = chkBlodningT;
						if ( p.index == 0 )
							cbdate = comboPoche1;
						else if ( p.index == 1 )
							cbdate = comboPoche2;
						else if ( p.index == 2)
							cbdate = comboPoche3;
						break;
					case PocheObjectTypes.Plak:
						cbtable = chkPlakT;
						if ( p.index == 0 )
							cbdate = comboPoche1;
						else if ( p.index == 1 )
							cbdate = comboPoche2;
						else if ( p.index == 2)
							cbdate = comboPoche3;
						break;
					case PocheObjectTypes.Fastetab:
						cbtable = chkFeastabT;
						break;
					case PocheObjectTypes.Losning:
						cbtable = chkLosningT;
						break;
				}//end of switch option

				getValue(cbtable, cbdiagram, cbdate, p);
			}
		}

		/// <summary>
		/// Visibility comes from the checkboxes, or false where the kind has no box for that view.
		/// A selected PocheDataObject sets date to its Date, or null if that is null, and returns
		/// at once. Otherwise date stays null and an entry with index above 0 is hidden in both
		/// views. Example: Poche index 2 with a non-PocheDataObject selected is saved hidden even
		/// if chkPoche3T is checked.
		/// </summary>
		private void getValue( System.Windows.Forms.CheckBox cbt, System.Windows.Forms.CheckBox cbf, System.Windows.Forms.ComboBox cbd, PocheOption opt)
		{
			opt.IsVisibleInDiagram = cbf!= null? cbf.Checked: false;
			opt.IsVisibleInTable = cbt!=null?cbt.Checked:false;
			opt.date = null;
			if ( cbd != null)
			{
				PocheDataObject p = cbd.SelectedItem as PocheDataObject;
				if ( p!= null)
				{
					opt.date = !p.Date.IsNull?p.Date.Value:(DateTime?)null;
					return;
				}
			}
			if ( opt.date == null && opt.index > 0)
			{
				opt.IsVisibleInDiagram = false;
				opt.IsVisibleInTable = false;
			}
		}
		/// <summary>
		/// Choosing the latest-measurement radio disables comboBox1 but keeps its selection.
		/// </summary>
		private void chkShowAllForDate_CheckedChanged(object sender, System.EventArgs e)
		{
			comboBox1.Enabled = chkShowAllForDate.Checked;
		}
		private bool _isDirty = false;
		/// <summary>
		/// The setter raises DirtyStateChanged on every assignment, even when the value is
		/// unchanged, and passes null event args.
		/// </summary>
		public bool IsDirty
		{
			set
			{
				_isDirty = value;
				if ( DirtyStateChanged != null)
					DirtyStateChanged(this, null);
			}
			get
			{
				return _isDirty;
			}
		}//end of property IsDirty
		/// <summary>
		/// Shared handler for every input control wired in the Load handler.
		/// </summary>
		private void DirtyStateChange(object sender, System.EventArgs e)
		{
			this.IsDirty = true;
		}//end of method DirtyStateChange

		public event EventHandler DirtyStateChanged;
		/// <summary>
		/// Makes the date chosen for all measurements Poche 1's date; a null selection clears
		/// comboPoche1.
		/// </summary>
		private void comboBox1_SelectedIndexChanged(object sender, EventArgs e)
		{
			object o = comboBox1.SelectedItem;
			comboPoche1.SelectedItem = o;
			if (o != null)
				comboPoche1.SelectedItem = o;
		}

		/// <summary>
		/// Poche 2 checkboxes are usable only while comboPoche2 shows non-empty text; Poche 1 has
		/// no such handler, so its checkboxes stay enabled.
		/// </summary>
		private void comboPoche2_SelectedIndexChanged(object sender, EventArgs e)
		{
			if ( comboPoche2.Items.Count > 0 && comboPoche2.Text != string.Empty)
			{
				chkPoche2T.Enabled = true;
				chkPoche2F.Enabled = true;
			}
			else
			{
				chkPoche2T.Enabled = false;
				chkPoche2F.Enabled = false;
			}
		}

		/// <summary>
		/// Same rule as comboPoche2_SelectedIndexChanged, applied to Poche 3.
		/// </summary>
		private void comboPoche3_SelectedIndexChanged(object sender, EventArgs e)
		{
			if ( comboPoche3.Items.Count > 0 && comboPoche3.Text != string.Empty)
			{
				chkPoche3T.Enabled = true;
				chkPoche3F.Enabled = true;
			}
			else
			{
				chkPoche3T.Enabled = false;
				chkPoche3F.Enabled = false;
			}
		}

	}//end of the class
}//end of the namespace
