namespace PrireRel.ObdeRa.Child.UI.SightHearing {
    using PrireRel.ObdeRa.Framework;  
    
    
    partial class ctrlPreSchoolHearingEntry {
        
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Component Designer generated code
        
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
			this.components = new System.ComponentModel.Container();
			this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxSelect = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxLeftEar = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel45 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxHearingReferral = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel46 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxCommentsNo = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel50 = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxRightEar = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panel51 = new PrireRel.ObdeRa.Controls.Panel();
			this.simpleDateTimePickerHearingEntryDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.panel52 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBoxClassName = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel53 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox250 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel54 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox500 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel55 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox1000 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel56 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox2000 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel57 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox4000 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel58 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox6000 = new PrireRel.ObdeRa.Controls.TextBox();
			this.panel59 = new PrireRel.ObdeRa.Controls.Panel();
			this.textBox8000 = new PrireRel.ObdeRa.Controls.TextBox();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.panel2.SuspendLayout();
			this.panel1.SuspendLayout();
			this.panel45.SuspendLayout();
			this.panel46.SuspendLayout();
			this.panel50.SuspendLayout();
			this.panel51.SuspendLayout();
			this.panel52.SuspendLayout();
			this.panel53.SuspendLayout();
			this.panel54.SuspendLayout();
			this.panel55.SuspendLayout();
			this.panel56.SuspendLayout();
			this.panel57.SuspendLayout();
			this.panel58.SuspendLayout();
			this.panel59.SuspendLayout();
			this.SuspendLayout();
			// 
			// panel2
			// 
			this.panel2.BackColor = System.Drawing.Color.Transparent;
			this.panel2.BackColor2 = System.Drawing.Color.White;
			this.panel2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel2.Controls.Add(this.checkBoxSelect);
			this.panel2.Location = new System.Drawing.Point(468, 0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(24, 32);
			this.panel2.TabIndex = 13;
			// 
			// checkBoxSelect
			// 
			this.checkBoxSelect.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSelect.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.checkBoxSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSelect.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSelect.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSelect.Location = new System.Drawing.Point(5, 8);
			this.checkBoxSelect.Name = "checkBoxSelect";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxSelect, true);
			this.checkBoxSelect.Size = new System.Drawing.Size(16, 15);
			this.checkBoxSelect.TabIndex = 0;
			this.checkBoxSelect.TabStop = false;
			this.checkBoxSelect.Text = "__";
			this.checkBoxSelect.UseVisualStyleBackColor = false;
			this.checkBoxSelect.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.Transparent;
			this.panel1.BackColor2 = System.Drawing.Color.White;
			this.panel1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel1.Controls.Add(this.checkBoxLeftEar);
			this.panel1.Location = new System.Drawing.Point(105, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(20, 32);
			this.panel1.TabIndex = 3;
			// 
			// checkBoxLeftEar
			// 
			this.checkBoxLeftEar.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxLeftEar.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.checkBoxLeftEar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxLeftEar.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxLeftEar.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxLeftEar.Location = new System.Drawing.Point(3, 8);
			this.checkBoxLeftEar.Name = "checkBoxLeftEar";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxLeftEar, true);
			this.checkBoxLeftEar.Size = new System.Drawing.Size(15, 15);
			this.checkBoxLeftEar.TabIndex = 0;
			this.checkBoxLeftEar.Text = "__";
			this.checkBoxLeftEar.UseVisualStyleBackColor = false;
			this.checkBoxLeftEar.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxLeftEar.CheckedChanged += new System.EventHandler(this.checkBoxEar_CheckedChanged);
			// 
			// panel45
			// 
			this.panel45.BackColor = System.Drawing.Color.Transparent;
			this.panel45.BackColor2 = System.Drawing.Color.White;
			this.panel45.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel45.Controls.Add(this.checkBoxHearingReferral);
			this.panel45.Location = new System.Drawing.Point(441, 0);
			this.panel45.Name = "panel45";
			this.panel45.Size = new System.Drawing.Size(27, 32);
			this.panel45.TabIndex = 12;
			// 
			// checkBoxHearingReferral
			// 
			this.checkBoxHearingReferral.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxHearingReferral.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.checkBoxHearingReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxHearingReferral.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxHearingReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxHearingReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxHearingReferral.Location = new System.Drawing.Point(5, 8);
			this.checkBoxHearingReferral.Name = "checkBoxHearingReferral";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxHearingReferral, true);
			this.checkBoxHearingReferral.Size = new System.Drawing.Size(16, 15);
			this.checkBoxHearingReferral.TabIndex = 0;
			this.checkBoxHearingReferral.Text = "__";
			this.checkBoxHearingReferral.UseVisualStyleBackColor = false;
			this.checkBoxHearingReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel46
			// 
			this.panel46.BackColor = System.Drawing.Color.Transparent;
			this.panel46.BackColor2 = System.Drawing.Color.White;
			this.panel46.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel46.Controls.Add(this.checkBoxCommentsNo);
			this.panel46.Location = new System.Drawing.Point(405, 0);
			this.panel46.Name = "panel46";
			this.panel46.Size = new System.Drawing.Size(36, 32);
			this.panel46.TabIndex = 11;
			// 
			// checkBoxCommentsNo
			// 
			this.checkBoxCommentsNo.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxCommentsNo.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.checkBoxCommentsNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxCommentsNo.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxCommentsNo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxCommentsNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxCommentsNo.Location = new System.Drawing.Point(10, 8);
			this.checkBoxCommentsNo.Name = "checkBoxCommentsNo";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxCommentsNo, true);
			this.checkBoxCommentsNo.Size = new System.Drawing.Size(16, 15);
			this.checkBoxCommentsNo.TabIndex = 0;
			this.checkBoxCommentsNo.Text = "__";
			this.checkBoxCommentsNo.UseVisualStyleBackColor = false;
			this.checkBoxCommentsNo.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// panel50
			// 
			this.panel50.BackColor = System.Drawing.Color.Transparent;
			this.panel50.BackColor2 = System.Drawing.Color.White;
			this.panel50.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel50.Controls.Add(this.checkBoxRightEar);
			this.panel50.Location = new System.Drawing.Point(84, 0);
			this.panel50.Name = "panel50";
			this.panel50.Size = new System.Drawing.Size(21, 32);
			this.panel50.TabIndex = 2;
			// 
			// checkBoxRightEar
			// 
			this.checkBoxRightEar.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxRightEar.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.checkBoxRightEar.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxRightEar.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxRightEar.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxRightEar.Location = new System.Drawing.Point(3, 8);
			this.checkBoxRightEar.Name = "checkBoxRightEar";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxRightEar, true);
			this.checkBoxRightEar.Size = new System.Drawing.Size(15, 15);
			this.checkBoxRightEar.TabIndex = 0;
			this.checkBoxRightEar.Text = "_";
			this.checkBoxRightEar.UseVisualStyleBackColor = false;
			this.checkBoxRightEar.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxRightEar.CheckedChanged += new System.EventHandler(this.checkBoxEar_CheckedChanged);
			// 
			// panel51
			// 
			this.panel51.BackColor = System.Drawing.Color.Transparent;
			this.panel51.BackColor2 = System.Drawing.Color.White;
			this.panel51.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel51.Controls.Add(this.simpleDateTimePickerHearingEntryDate);
			this.panel51.Location = new System.Drawing.Point(22, 0);
			this.panel51.Name = "panel51";
			this.panel51.Size = new System.Drawing.Size(62, 32);
			this.panel51.TabIndex = 1;
			// 
			// simpleDateTimePickerHearingEntryDate
			// 
			this.simpleDateTimePickerHearingEntryDate.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerHearingEntryDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.simpleDateTimePickerHearingEntryDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerHearingEntryDate.DateTime = new System.DateTime(0L);
			this.simpleDateTimePickerHearingEntryDate.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerHearingEntryDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.simpleDateTimePickerHearingEntryDate.FourDigitYear = false;
			this.simpleDateTimePickerHearingEntryDate.Location = new System.Drawing.Point(3, 8);
			this.simpleDateTimePickerHearingEntryDate.Name = "simpleDateTimePickerHearingEntryDate";
			this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerHearingEntryDate, true);
			this.simpleDateTimePickerHearingEntryDate.Size = new System.Drawing.Size(53, 16);
			this.simpleDateTimePickerHearingEntryDate.TabIndex = 0;
			this.simpleDateTimePickerHearingEntryDate.Value = new System.DateTime(0L);
			// 
			// panel52
			// 
			this.panel52.BackColor = System.Drawing.Color.Transparent;
			this.panel52.BackColor2 = System.Drawing.Color.White;
			this.panel52.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel52.Controls.Add(this.textBoxClassName);
			this.panel52.Location = new System.Drawing.Point(0, 0);
			this.panel52.Name = "panel52";
			this.panel52.Size = new System.Drawing.Size(22, 32);
			this.panel52.TabIndex = 0;
			// 
			// textBoxClassName
			// 
			this.textBoxClassName.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxClassName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBoxClassName.Location = new System.Drawing.Point(2, 8);
			this.textBoxClassName.MaxLength = 3;
			this.textBoxClassName.Name = "textBoxClassName";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxClassName, true);
			this.textBoxClassName.Size = new System.Drawing.Size(16, 19);
			this.textBoxClassName.TabIndex = 0;
			// 
			// panel53
			// 
			this.panel53.BackColor = System.Drawing.Color.Transparent;
			this.panel53.BackColor2 = System.Drawing.Color.White;
			this.panel53.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel53.Controls.Add(this.textBox250);
			this.panel53.Location = new System.Drawing.Point(125, 0);
			this.panel53.Name = "panel53";
			this.panel53.Size = new System.Drawing.Size(40, 32);
			this.panel53.TabIndex = 4;
			// 
			// textBox250
			// 
			this.textBox250.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox250.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox250.Location = new System.Drawing.Point(2, 8);
			this.textBox250.MaxLength = 5;
			this.textBox250.Name = "textBox250";
			this.guiWatcher1.SetNotifyOnChange(this.textBox250, true);
			this.textBox250.Size = new System.Drawing.Size(36, 19);
			this.textBox250.TabIndex = 0;
			// 
			// panel54
			// 
			this.panel54.BackColor = System.Drawing.Color.Transparent;
			this.panel54.BackColor2 = System.Drawing.Color.White;
			this.panel54.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel54.Controls.Add(this.textBox500);
			this.panel54.Location = new System.Drawing.Point(165, 0);
			this.panel54.Name = "panel54";
			this.panel54.Size = new System.Drawing.Size(40, 32);
			this.panel54.TabIndex = 5;
			// 
			// textBox500
			// 
			this.textBox500.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox500.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox500.Location = new System.Drawing.Point(2, 8);
			this.textBox500.MaxLength = 5;
			this.textBox500.Name = "textBox500";
			this.guiWatcher1.SetNotifyOnChange(this.textBox500, true);
			this.textBox500.Size = new System.Drawing.Size(36, 19);
			this.textBox500.TabIndex = 0;
			// 
			// panel55
			// 
			this.panel55.BackColor = System.Drawing.Color.Transparent;
			this.panel55.BackColor2 = System.Drawing.Color.White;
			this.panel55.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel55.Controls.Add(this.textBox1000);
			this.panel55.Location = new System.Drawing.Point(205, 0);
			this.panel55.Name = "panel55";
			this.panel55.Size = new System.Drawing.Size(40, 32);
			this.panel55.TabIndex = 6;
			// 
			// textBox1000
			// 
			this.textBox1000.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox1000.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox1000.Location = new System.Drawing.Point(2, 8);
			this.textBox1000.MaxLength = 5;
			this.textBox1000.Name = "textBox1000";
			this.guiWatcher1.SetNotifyOnChange(this.textBox1000, true);
			this.textBox1000.Size = new System.Drawing.Size(36, 19);
			this.textBox1000.TabIndex = 0;
			// 
			// panel56
			// 
			this.panel56.BackColor = System.Drawing.Color.Transparent;
			this.panel56.BackColor2 = System.Drawing.Color.White;
			this.panel56.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel56.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel56.Controls.Add(this.textBox2000);
			this.panel56.Location = new System.Drawing.Point(245, 0);
			this.panel56.Name = "panel56";
			this.panel56.Size = new System.Drawing.Size(40, 32);
			this.panel56.TabIndex = 7;
			// 
			// textBox2000
			// 
			this.textBox2000.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox2000.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox2000.Location = new System.Drawing.Point(2, 8);
			this.textBox2000.MaxLength = 5;
			this.textBox2000.Name = "textBox2000";
			this.guiWatcher1.SetNotifyOnChange(this.textBox2000, true);
			this.textBox2000.Size = new System.Drawing.Size(36, 19);
			this.textBox2000.TabIndex = 0;
			// 
			// panel57
			// 
			this.panel57.BackColor = System.Drawing.Color.Transparent;
			this.panel57.BackColor2 = System.Drawing.Color.White;
			this.panel57.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel57.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel57.Controls.Add(this.textBox4000);
			this.panel57.Location = new System.Drawing.Point(285, 0);
			this.panel57.Name = "panel57";
			this.panel57.Size = new System.Drawing.Size(40, 32);
			this.panel57.TabIndex = 8;
			// 
			// textBox4000
			// 
			this.textBox4000.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox4000.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox4000.Location = new System.Drawing.Point(2, 8);
			this.textBox4000.MaxLength = 5;
			this.textBox4000.Name = "textBox4000";
			this.guiWatcher1.SetNotifyOnChange(this.textBox4000, true);
			this.textBox4000.Size = new System.Drawing.Size(36, 19);
			this.textBox4000.TabIndex = 0;
			// 
			// panel58
			// 
			this.panel58.BackColor = System.Drawing.Color.Transparent;
			this.panel58.BackColor2 = System.Drawing.Color.White;
			this.panel58.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel58.Controls.Add(this.textBox6000);
			this.panel58.Location = new System.Drawing.Point(325, 0);
			this.panel58.Name = "panel58";
			this.panel58.Size = new System.Drawing.Size(40, 32);
			this.panel58.TabIndex = 9;
			// 
			// textBox6000
			// 
			this.textBox6000.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox6000.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox6000.Location = new System.Drawing.Point(2, 8);
			this.textBox6000.MaxLength = 5;
			this.textBox6000.Name = "textBox6000";
			this.guiWatcher1.SetNotifyOnChange(this.textBox6000, true);
			this.textBox6000.Size = new System.Drawing.Size(36, 19);
			this.textBox6000.TabIndex = 0;
			// 
			// panel59
			// 
			this.panel59.BackColor = System.Drawing.Color.Transparent;
			this.panel59.BackColor2 = System.Drawing.Color.White;
			this.panel59.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
			this.panel59.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel59.Controls.Add(this.textBox8000);
			this.panel59.Location = new System.Drawing.Point(365, 0);
			this.panel59.Name = "panel59";
			this.panel59.Size = new System.Drawing.Size(40, 32);
			this.panel59.TabIndex = 10;
			// 
			// textBox8000
			// 
			this.textBox8000.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBox8000.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.textBox8000.Location = new System.Drawing.Point(2, 8);
			this.textBox8000.MaxLength = 5;
			this.textBox8000.Name = "textBox8000";
			this.guiWatcher1.SetNotifyOnChange(this.textBox8000, true);
			this.textBox8000.Size = new System.Drawing.Size(36, 19);
			this.textBox8000.TabIndex = 0;
			// 
			// guiWatcher1
			// 
			this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
			// 
			// ctrlPreSchoolHearingEntry
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.panel1);
			this.Controls.Add(this.panel45);
			this.Controls.Add(this.panel46);
			this.Controls.Add(this.panel50);
			this.Controls.Add(this.panel51);
			this.Controls.Add(this.panel52);
			this.Controls.Add(this.panel53);
			this.Controls.Add(this.panel54);
			this.Controls.Add(this.panel55);
			this.Controls.Add(this.panel56);
			this.Controls.Add(this.panel57);
			this.Controls.Add(this.panel58);
			this.Controls.Add(this.panel59);
			this.Location = new System.Drawing.Point(200, 100);
			this.Name = "ctrlPreSchoolHearingEntry";
			this.Size = new System.Drawing.Size(501, 32);
			this.panel2.ResumeLayout(false);
			this.panel1.ResumeLayout(false);
			this.panel45.ResumeLayout(false);
			this.panel46.ResumeLayout(false);
			this.panel50.ResumeLayout(false);
			this.panel51.ResumeLayout(false);
			this.panel52.ResumeLayout(false);
			this.panel52.PerformLayout();
			this.panel53.ResumeLayout(false);
			this.panel53.PerformLayout();
			this.panel54.ResumeLayout(false);
			this.panel54.PerformLayout();
			this.panel55.ResumeLayout(false);
			this.panel55.PerformLayout();
			this.panel56.ResumeLayout(false);
			this.panel56.PerformLayout();
			this.panel57.ResumeLayout(false);
			this.panel57.PerformLayout();
			this.panel58.ResumeLayout(false);
			this.panel58.PerformLayout();
			this.panel59.ResumeLayout(false);
			this.panel59.PerformLayout();
			this.ResumeLayout(false);

        }

        #endregion

        private PrireRel.ObdeRa.Controls.Panel panel45;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingReferral;
        private PrireRel.ObdeRa.Controls.Panel panel46;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxCommentsNo;
        private PrireRel.ObdeRa.Controls.Panel panel51;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerHearingEntryDate;
        private PrireRel.ObdeRa.Controls.Panel panel52;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxClassName;
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panel50;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxRightEar;
        private PrireRel.ObdeRa.Controls.Panel panel53;
        internal PrireRel.ObdeRa.Controls.TextBox textBox250;
        private PrireRel.ObdeRa.Controls.Panel panel54;
        internal PrireRel.ObdeRa.Controls.TextBox textBox500;
        private PrireRel.ObdeRa.Controls.Panel panel55;
        internal PrireRel.ObdeRa.Controls.TextBox textBox1000;
        private PrireRel.ObdeRa.Controls.Panel panel56;
        internal PrireRel.ObdeRa.Controls.TextBox textBox2000;
        private PrireRel.ObdeRa.Controls.Panel panel57;
        internal PrireRel.ObdeRa.Controls.TextBox textBox4000;
        private PrireRel.ObdeRa.Controls.Panel panel58;
        internal PrireRel.ObdeRa.Controls.TextBox textBox6000;
        private PrireRel.ObdeRa.Controls.Panel panel59;
        internal PrireRel.ObdeRa.Controls.TextBox textBox8000;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxLeftEar;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSelect;
    }
}
