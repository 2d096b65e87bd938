/*
 * Provides a WinForms editor panel for a MedCom message. The top area holds recipient and Cc
 * fields with picker buttons, patient CPR and name labels, subject, priority, type, and admission
 * and discharge dates. A rich-text body fills the middle, and a reference drop-down sits below it
 * with add, remove, send and cancel buttons. The constructor builds this layout through
 * InitializeComponent. Right-pressing a selected reference opens a context menu that either shows
 * the reference's description or opens it: URL types open in the registered HTML browser, file
 * types through the shell.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using NullableTypes;
using PrireRel.General;
using PrireRel.ObdeRa.Controls;
using PrireRel.General.MedCom;
using PrireRel.ObdeRa.Data;
using Microsoft.Win32;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
	public class MedComManageMessageControl : UserControl
	{

      /// <summary>
      /// Owns the validator, watcher, context menu and error providers created with it, so Dispose
      /// releases them together.
      /// </summary>
      private System.ComponentModel.IContainer components;
      private PrireRel.ObdeRa.Controls.GroupBox groupBoxMessage;
      internal PrireRel.ObdeRa.Controls.RichTextEditor richTextEditorMain;
      internal PrireRel.ObdeRa.Controls.Button buttonReceiver;
      internal PrireRel.ObdeRa.Controls.Button buttonCarbonCopy;
      internal PrireRel.ObdeRa.Controls.Button buttonSave;
      internal PrireRel.ObdeRa.Controls.Button buttonCancel;
      internal PrireRel.ObdeRa.Controls.TextBox textBoxReciever;
      internal PrireRel.ObdeRa.Controls.TextBox textBoxCarbonCopy;
      internal PrireRel.ObdeRa.Controls.Button buttonAdd;
      internal PrireRel.ObdeRa.Controls.Button buttonRemove;
      internal PrireRel.ObdeRa.Controls.ComboBox comboBoxReference;
      internal PrireRel.ObdeRa.Controls.Button buttonSearchChild;
      private PrireRel.ObdeRa.Controls.Label labelCprTitle;
      internal PrireRel.ObdeRa.Controls.Label labelCprValue;
      internal PrireRel.ObdeRa.Controls.Label labelNameValue;
      private PrireRel.ObdeRa.Controls.Label labelNameTitle;
      internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcherMain;
      internal PrireRel.Controls.GUIValidator guiValidatorMain;
      private PrireRel.ObdeRa.Controls.Label labelSubject;
      internal PrireRel.ObdeRa.Controls.TextBox textBoxSubject;
      private PrireRel.ObdeRa.Controls.Label labelPriority;
      internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPriority;
      private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
      private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemOpen;
      private System.Windows.Forms.ToolStripMenuItem ToolStripMenuItemShow;
      internal PrireRel.ObdeRa.Controls.Label labelTextEditorStatus;
            internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxDischargeDate;
            internal PrireRel.ObdeRa.Controls.MaskedTextBox maskedTextBoxAdmissionDate;
            internal PrireRel.ObdeRa.Controls.ComboBox comboBoxMessagetype;
            private PrireRel.ObdeRa.Controls.Label label3;
            internal PrireRel.ObdeRa.Controls.Label labelDischargeDate;
            internal PrireRel.ObdeRa.Controls.Label labelAdmissionDate;
            internal System.Windows.Forms.ErrorProvider errorProvider1;
            private System.Windows.Forms.ErrorProvider errorProvider2;
            private PrireRel.ObdeRa.Controls.GroupBox groupBox1;

      public MedComManageMessageControl()
		{
			this.InitializeComponent();
		}

      /// <summary>
      /// Wired to MouseDown, not Click, in InitializeComponent; the menu appears only for the right
      /// button and only with a reference selected, which both menu handlers rely on when they cast
      /// SelectedItem.
      /// </summary>
      private void comboBoxReference_MouseClick(object sender, MouseEventArgs e)
		{
			if ((e.Button == MouseButtons.Right) && ((System.Windows.Forms.ComboBox) sender).SelectedItem != null)
			{
				 // e.X and e.Y are relative to the combo box, which is a direct child of this
				 // control, so adding its Location gives this control's coordinates: a press at
				 // (10, 5) on a combo at (7, 523) becomes (17, 528) before conversion to screen.
				 Point p = ((System.Windows.Forms.ComboBox) sender).Location;
				 this.contextMenuStrip1.Show(this.PointToScreen(new Point(e.X + p.X, e.Y + p.Y)));
			}
		}

		private void ToolStripMenuItemShow_Click(object sender, EventArgs e)
		{
			this.contextMenuStrip1.Hide();
			MessageBox.Show(((MedComReference)  comboBoxReference.SelectedItem).Description);
		}

		private void ToolStripMenuItemOpen_Click(object sender, EventArgs e)
		{
			this.contextMenuStrip1.Hide();
			string key = "htmlfile\\shell\\open\\command";
			RegistryKey rk = Registry.ClassesRoot;
			RegistryKey ie = rk.OpenSubKey(key, false);
			// A value such as "C:\app.exe" %1 splits on quotes into an empty string, C:\app.exe
			// and " %1", so index 1 is the program path.
			string p = ((string)ie.GetValue(null)).Split('"')[1];
			MedComReference o=(MedComReference) comboBoxReference.SelectedItem;
			string url= "";
			switch (o.Type)
			{
				case MedComReference.ReferenceType.FreeText: url=o.Url;
					break;
				// Sup references use the SupUrl keyword's item value when that keyword exists,
				// otherwise a fixed public address.
				case MedComReference.ReferenceType.Sup:		Keyword k=DataManagerFactory.keywordManager.GetKeyword("SupUrl");
					if (k!=null)
					{
						url=k.GetItemValue("SupUrl");
					}
					else
					{
						url= "https://www.sundhed.dk/";
					}
					break;
				case MedComReference.ReferenceType.BinFile: url=o.BinFile.FullName;
					break;
			}
			// URL types are passed as the argument to the browser program; a file path is started
			// directly so its file association chooses the program.
			if (o.Type==MedComReference.ReferenceType.Sup || o.Type==MedComReference.ReferenceType.FreeText)
				try
				{
					System.Diagnostics.Process.Start(p,url);						
				}
				catch (Exception e2)
				{
					MessageBox.Show(e2.Message);  
				}
			else
				try
				{
					System.Diagnostics.Process.Start(url);						
				}
				catch (Exception e3)
				{
					MessageBox.Show(e3.Message);  
				}
		}

		#region Dispose

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null) 
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		#endregion

		#region Designer generated code

		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.guiValidatorMain = new PrireRel.Controls.GUIValidator(this.components);
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.ToolStripMenuItemOpen = new System.Windows.Forms.ToolStripMenuItem();
            this.ToolStripMenuItemShow = new System.Windows.Forms.ToolStripMenuItem();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.errorProvider2 = new System.Windows.Forms.ErrorProvider(this.components);
            this.groupBoxMessage = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelTextEditorStatus = new PrireRel.ObdeRa.Controls.Label();
            this.richTextEditorMain = new PrireRel.ObdeRa.Controls.RichTextEditor();
            this.groupBox1 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.maskedTextBoxAdmissionDate = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.labelAdmissionDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelNameValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCprValue = new PrireRel.ObdeRa.Controls.Label();
            this.buttonReceiver = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCarbonCopy = new PrireRel.ObdeRa.Controls.Button();
            this.comboBoxMessagetype = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxReciever = new PrireRel.ObdeRa.Controls.TextBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCarbonCopy = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelDischargeDate = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSearchChild = new PrireRel.ObdeRa.Controls.Button();
            this.maskedTextBoxDischargeDate = new PrireRel.ObdeRa.Controls.MaskedTextBox();
            this.labelCprTitle = new PrireRel.ObdeRa.Controls.Label();
            this.labelNameTitle = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxPriority = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelPriority = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSubject = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelSubject = new PrireRel.ObdeRa.Controls.Label();
            this.buttonRemove = new PrireRel.ObdeRa.Controls.Button();
            this.buttonAdd = new PrireRel.ObdeRa.Controls.Button();
            this.comboBoxReference = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.guiWatcherMain = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.contextMenuStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider2)).BeginInit();
            this.groupBoxMessage.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // guiValidatorMain
            // 
            this.guiValidatorMain.CurrentState = true;
            this.guiValidatorMain.SetFocusOnError = false;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ToolStripMenuItemOpen,
            this.ToolStripMenuItemShow});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(150, 48);
            this.contextMenuStrip1.Text = "Test";
            // 
            // ToolStripMenuItemOpen
            // 
            this.ToolStripMenuItemOpen.Name = "ToolStripMenuItemOpen";
            this.ToolStripMenuItemOpen.Size = new System.Drawing.Size(149, 22);
            this.ToolStripMenuItemOpen.Text = "&Åbn";
            this.ToolStripMenuItemOpen.Click += new System.EventHandler(this.ToolStripMenuItemOpen_Click);
            // 
            // ToolStripMenuItemShow
            // 
            this.ToolStripMenuItemShow.Name = "ToolStripMenuItemShow";
            this.ToolStripMenuItemShow.Size = new System.Drawing.Size(149, 22);
            this.ToolStripMenuItemShow.Text = "&Vis beskrivelse";
            this.ToolStripMenuItemShow.Click += new System.EventHandler(this.ToolStripMenuItemShow_Click);
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // errorProvider2
            // 
            this.errorProvider2.ContainerControl = this;
            // 
            // groupBoxMessage
            // 
            this.groupBoxMessage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxMessage.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxMessage.Controls.Add(this.labelTextEditorStatus);
            this.groupBoxMessage.Controls.Add(this.richTextEditorMain);
            this.groupBoxMessage.Location = new System.Drawing.Point(0, 154);
            this.groupBoxMessage.Name = "groupBoxMessage";
            this.groupBoxMessage.Size = new System.Drawing.Size(497, 364);
            this.groupBoxMessage.TabIndex = 0;
            this.groupBoxMessage.TabStop = false;
            this.groupBoxMessage.Text = "&Besked";
            // 
            // labelTextEditorStatus
            // 
            this.labelTextEditorStatus.BackColor = System.Drawing.Color.Transparent;
            this.labelTextEditorStatus.BorderColor = System.Drawing.Color.Black;
            this.labelTextEditorStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTextEditorStatus.Location = new System.Drawing.Point(154, 23);
            this.labelTextEditorStatus.Margin = new System.Windows.Forms.Padding(0);
            this.labelTextEditorStatus.Name = "labelTextEditorStatus";
            this.labelTextEditorStatus.Size = new System.Drawing.Size(22, 16);
            this.labelTextEditorStatus.TabIndex = 1;
            // 
            // richTextEditorMain
            // 
            this.richTextEditorMain.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(89)), ((System.Byte)(216)), ((System.Byte)(128)));
            this.richTextEditorMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextEditorMain.Font = new System.Drawing.Font("Verdana", 7F);
            this.richTextEditorMain.Location = new System.Drawing.Point(4, 19);
            this.richTextEditorMain.Name = "richTextEditorMain";
            this.richTextEditorMain.Padding = new System.Windows.Forms.Padding(1);
            this.richTextEditorMain.ReadOnly = false;
            this.richTextEditorMain.Rtf = "{\\rtf1\\ansi\\ansicpg1252\\deff0\\nouicompat\\deflang1030{\\fonttbl{\\f0\\fnil Verdana;}" +
    "}\r\n{\\*\\generator Riched20 10.0.19041}\\viewkind4\\uc1 \r\n\\pard\\f0\\fs14\\par\r\n}\r\n";
            this.richTextEditorMain.Size = new System.Drawing.Size(489, 339);
            this.richTextEditorMain.TabIndex = 0;
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox1.Controls.Add(this.maskedTextBoxDischargeDate);
            this.groupBox1.Controls.Add(this.maskedTextBoxAdmissionDate);
            this.groupBox1.Controls.Add(this.labelAdmissionDate);
            this.groupBox1.Controls.Add(this.labelNameValue);
            this.groupBox1.Controls.Add(this.labelCprValue);
            this.groupBox1.Controls.Add(this.buttonReceiver);
            this.groupBox1.Controls.Add(this.buttonCarbonCopy);
            this.groupBox1.Controls.Add(this.comboBoxMessagetype);
            this.groupBox1.Controls.Add(this.textBoxReciever);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.textBoxCarbonCopy);
            this.groupBox1.Controls.Add(this.labelDischargeDate);
            this.groupBox1.Controls.Add(this.buttonSearchChild);
            this.groupBox1.Controls.Add(this.labelCprTitle);
            this.groupBox1.Controls.Add(this.labelNameTitle);
            this.groupBox1.Controls.Add(this.comboBoxPriority);
            this.groupBox1.Controls.Add(this.labelPriority);
            this.groupBox1.Controls.Add(this.textBoxSubject);
            this.groupBox1.Controls.Add(this.labelSubject);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(497, 172);
            this.groupBox1.TabIndex = 28;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "MedCom";
            // 
            // maskedTextBoxAdmissionDate
            // 
            this.maskedTextBoxAdmissionDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxAdmissionDate.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxAdmissionDate.Location = new System.Drawing.Point(265, 124);
            this.maskedTextBoxAdmissionDate.Mask = "00-00-0000";
            this.maskedTextBoxAdmissionDate.Name = "maskedTextBoxAdmissionDate";
            this.maskedTextBoxAdmissionDate.Size = new System.Drawing.Size(69, 19);
            this.maskedTextBoxAdmissionDate.TabIndex = 23;
            // 
            // labelAdmissionDate
            // 
            this.labelAdmissionDate.BackColor = System.Drawing.Color.Transparent;
            this.labelAdmissionDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAdmissionDate.Location = new System.Drawing.Point(207, 128);
            this.labelAdmissionDate.Name = "labelAdmissionDate";
            this.labelAdmissionDate.Size = new System.Drawing.Size(61, 13);
            this.labelAdmissionDate.TabIndex = 25;
            this.labelAdmissionDate.Text = "Indlagt d.";
            // 
            // labelNameValue
            // 
            this.labelNameValue.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelNameValue.BackColor = System.Drawing.Color.Transparent;
            this.labelNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelNameValue.Location = new System.Drawing.Point(254, 78);
            this.labelNameValue.Name = "labelNameValue";
            this.labelNameValue.Size = new System.Drawing.Size(242, 17);
            this.labelNameValue.TabIndex = 14;
            this.labelNameValue.Text = "Admin Langtmellemnavn Konrad Jensen";
            // 
            // labelCprValue
            // 
            this.labelCprValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCprValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCprValue.Location = new System.Drawing.Point(134, 78);
            this.labelCprValue.Name = "labelCprValue";
            this.labelCprValue.Size = new System.Drawing.Size(83, 17);
            this.labelCprValue.TabIndex = 12;
            this.labelCprValue.Text = "XXXXXX-XXXX";
            // 
            // buttonReceiver
            // 
            this.buttonReceiver.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonReceiver.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonReceiver.Location = new System.Drawing.Point(7, 22);
            this.buttonReceiver.Name = "buttonReceiver";
            this.buttonReceiver.Size = new System.Drawing.Size(69, 20);
            this.buttonReceiver.TabIndex = 1;
            this.buttonReceiver.Text = "&Til ...";
            this.buttonReceiver.UseVisualStyleBackColor = true;
            // 
            // buttonCarbonCopy
            // 
            this.buttonCarbonCopy.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCarbonCopy.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCarbonCopy.Location = new System.Drawing.Point(7, 48);
            this.buttonCarbonCopy.Name = "buttonCarbonCopy";
            this.buttonCarbonCopy.Size = new System.Drawing.Size(69, 20);
            this.buttonCarbonCopy.TabIndex = 2;
            this.buttonCarbonCopy.Text = "&Cc ...";
            this.buttonCarbonCopy.UseVisualStyleBackColor = true;
            // 
            // comboBoxMessagetype
            // 
            this.comboBoxMessagetype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxMessagetype.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxMessagetype.FormattingEnabled = true;
            this.comboBoxMessagetype.Location = new System.Drawing.Point(82, 124);
            this.comboBoxMessagetype.MaxDropDownItems = 25;
            this.comboBoxMessagetype.Name = "comboBoxMessagetype";
            this.comboBoxMessagetype.Size = new System.Drawing.Size(118, 19);
            this.comboBoxMessagetype.TabIndex = 20;
            // 
            // textBoxReciever
            // 
            this.textBoxReciever.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxReciever.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxReciever.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidatorMain.SetIsBlankAllowed(this.textBoxReciever, false);
            this.textBoxReciever.Location = new System.Drawing.Point(82, 23);
            this.textBoxReciever.Name = "textBoxReciever";
            this.guiWatcherMain.SetNotifyOnChange(this.textBoxReciever, true);
            this.textBoxReciever.Size = new System.Drawing.Size(409, 19);
            this.textBoxReciever.TabIndex = 5;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.Location = new System.Drawing.Point(9, 128);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(46, 17);
            this.label3.TabIndex = 27;
            this.label3.Text = "Type";
            // 
            // textBoxCarbonCopy
            // 
            this.textBoxCarbonCopy.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxCarbonCopy.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCarbonCopy.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxCarbonCopy.Location = new System.Drawing.Point(82, 49);
            this.textBoxCarbonCopy.Name = "textBoxCarbonCopy";
            this.textBoxCarbonCopy.Size = new System.Drawing.Size(409, 19);
            this.textBoxCarbonCopy.TabIndex = 6;
            // 
            // labelDischargeDate
            // 
            this.labelDischargeDate.BackColor = System.Drawing.Color.Transparent;
            this.labelDischargeDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDischargeDate.Location = new System.Drawing.Point(339, 128);
            this.labelDischargeDate.Name = "labelDischargeDate";
            this.labelDischargeDate.Size = new System.Drawing.Size(77, 13);
            this.labelDischargeDate.TabIndex = 26;
            this.labelDischargeDate.Text = "Udskrevet d.";
            // 
            // buttonSearchChild
            // 
            this.buttonSearchChild.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSearchChild.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSearchChild.Location = new System.Drawing.Point(7, 74);
            this.buttonSearchChild.Name = "buttonSearchChild";
            this.buttonSearchChild.Size = new System.Drawing.Size(69, 20);
            this.buttonSearchChild.TabIndex = 10;
            this.buttonSearchChild.Text = "&Vedr.";
            this.buttonSearchChild.UseVisualStyleBackColor = true;
            // 
            // maskedTextBoxDischargeDate
            // 
            this.maskedTextBoxDischargeDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.maskedTextBoxDischargeDate.ForeColor = System.Drawing.SystemColors.WindowText;
            this.maskedTextBoxDischargeDate.Location = new System.Drawing.Point(416, 124);
            this.maskedTextBoxDischargeDate.Mask = "00-00-0000";
            this.maskedTextBoxDischargeDate.Name = "maskedTextBoxDischargeDate";
            this.maskedTextBoxDischargeDate.Size = new System.Drawing.Size(75, 19);
            this.maskedTextBoxDischargeDate.TabIndex = 24;
            // 
            // labelCprTitle
            // 
            this.labelCprTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelCprTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCprTitle.Location = new System.Drawing.Point(80, 78);
            this.labelCprTitle.Name = "labelCprTitle";
            this.labelCprTitle.Size = new System.Drawing.Size(62, 17);
            this.labelCprTitle.TabIndex = 11;
            this.labelCprTitle.Text = "CPR-nr. :";
            // 
            // labelNameTitle
            // 
            this.labelNameTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelNameTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelNameTitle.Location = new System.Drawing.Point(217, 78);
            this.labelNameTitle.Name = "labelNameTitle";
            this.labelNameTitle.Size = new System.Drawing.Size(53, 17);
            this.labelNameTitle.TabIndex = 13;
            this.labelNameTitle.Text = "Navn :";
            // 
            // comboBoxPriority
            // 
            this.comboBoxPriority.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPriority.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxPriority.FormattingEnabled = true;
            this.comboBoxPriority.Location = new System.Drawing.Point(387, 98);
            this.comboBoxPriority.MaxDropDownItems = 25;
            this.comboBoxPriority.Name = "comboBoxPriority";
            this.comboBoxPriority.Size = new System.Drawing.Size(104, 20);
            this.comboBoxPriority.TabIndex = 18;
            // 
            // labelPriority
            // 
            this.labelPriority.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelPriority.BackColor = System.Drawing.Color.Transparent;
            this.labelPriority.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPriority.Location = new System.Drawing.Point(339, 101);
            this.labelPriority.Name = "labelPriority";
            this.labelPriority.Size = new System.Drawing.Size(50, 23);
            this.labelPriority.TabIndex = 17;
            this.labelPriority.Text = "Prioritet";
            // 
            // textBoxSubject
            // 
            this.textBoxSubject.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxSubject.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxSubject.Location = new System.Drawing.Point(82, 99);
            this.textBoxSubject.Name = "textBoxSubject";
            this.textBoxSubject.Size = new System.Drawing.Size(252, 19);
            this.textBoxSubject.TabIndex = 15;
            // 
            // labelSubject
            // 
            this.labelSubject.BackColor = System.Drawing.Color.Transparent;
            this.labelSubject.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSubject.Location = new System.Drawing.Point(8, 101);
            this.labelSubject.Name = "labelSubject";
            this.labelSubject.Size = new System.Drawing.Size(46, 23);
            this.labelSubject.TabIndex = 16;
            this.labelSubject.Text = "Emne";
            // 
            // buttonRemove
            // 
            this.buttonRemove.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonRemove.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonRemove.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonRemove.Location = new System.Drawing.Point(246, 523);
            this.buttonRemove.Name = "buttonRemove";
            this.buttonRemove.Size = new System.Drawing.Size(69, 20);
            this.buttonRemove.TabIndex = 9;
            this.buttonRemove.Text = "&Fjern";
            this.buttonRemove.UseVisualStyleBackColor = true;
            // 
            // buttonAdd
            // 
            this.buttonAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.buttonAdd.Location = new System.Drawing.Point(170, 523);
            this.buttonAdd.Name = "buttonAdd";
            this.buttonAdd.Size = new System.Drawing.Size(69, 20);
            this.buttonAdd.TabIndex = 8;
            this.buttonAdd.Text = "Ti&lføj";
            this.buttonAdd.UseVisualStyleBackColor = true;
            // 
            // comboBoxReference
            // 
            this.comboBoxReference.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.comboBoxReference.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxReference.FormattingEnabled = true;
            this.comboBoxReference.Location = new System.Drawing.Point(7, 523);
            this.comboBoxReference.MaxDropDownItems = 25;
            this.comboBoxReference.Name = "comboBoxReference";
            this.comboBoxReference.Size = new System.Drawing.Size(157, 19);
            this.comboBoxReference.TabIndex = 7;
            this.comboBoxReference.MouseDown += new System.Windows.Forms.MouseEventHandler(this.comboBoxReference_MouseClick);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCancel.Location = new System.Drawing.Point(425, 523);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(69, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = true;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonSave.Location = new System.Drawing.Point(349, 523);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(69, 20);
            this.buttonSave.TabIndex = 3;
            this.buttonSave.Text = "&Send";
            this.buttonSave.UseVisualStyleBackColor = true;
            // 
            // MedComManageMessageControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.groupBoxMessage);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.buttonRemove);
            this.Controls.Add(this.buttonAdd);
            this.Controls.Add(this.comboBoxReference);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.buttonSave);
            this.Name = "MedComManageMessageControl";
            this.Size = new System.Drawing.Size(497, 547);
            this.contextMenuStrip1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider2)).EndInit();
            this.groupBoxMessage.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

		}
		#endregion
	}
}
