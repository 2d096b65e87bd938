using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.Framework;

namespace PrireRel.ObdeRa.Journal.UI.ContinuationView
{
	public class frmShowContinuation : Form
	{
		private string _originalText = "";
		private ContinuationItem _continuationItem;

		internal string OriginalText
		{
			get { return _originalText; }
		}

		internal ContinuationItem OriginalContinuationItem
		{
			get { return _continuationItem; }
		}

		internal event EventHandler Form_Closed;
		internal PrireRel.ObdeRa.Controls.Label Label3;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxType;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxText;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBVL;
		// internal variables
		public ContinuationItem ci;
		private bool ComboboxDisabled = false;
		private enumContinuationUsageMode usageMode;
		private bool showOnlyConsent;
		private System.ComponentModel.Container components;

		public frmShowContinuation(enumContinuationUsageMode usageMode, bool showOnlyConsent, string originalText = null,
					ContinuationItem originalContinuationItem = null, bool comboDisable = false)
		{
			ComboboxDisabled = comboDisable;
			_originalText = originalText;
			_continuationItem = originalContinuationItem;
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Mimic WDC
			this.StartPosition = FormStartPosition.CenterParent;
			this.MaximizeBox = false;
			this.ShowInTaskbar = false;

			this.usageMode = usageMode;
			this.showOnlyConsent = showOnlyConsent;
			this.Init(usageMode, showOnlyConsent);
			comboBoxType.SelectedIndexChanged += comboBoxType_SelectedIndexChanged;
			comboBoxType_SelectedIndexChanged(null, null);
			labelCharacterCountDown.Text = textBoxText.MaxLength.ToString();
			textBoxText.KeyPress += textBoxText_KeyPress;
			textBoxText.KeyDown += textBoxText_KeyDown;
			textBoxText.KeyUp += textBoxText_KeyUp;
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}


		#region Windows Form Designer generated code
		public Controls.Button buttonCancel;
		public Controls.Button buttonSave;
		public Controls.Button buttonPhrases;
		public Controls.Button buttonPrint;
		public Controls.Button buttonSaveAndSend;
		private PrireRel.ObdeRa.Controls.Label labelCharacterCountDown;

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			buttonSave = new PrireRel.ObdeRa.Controls.Button();
			textBoxText = new PrireRel.ObdeRa.Controls.TextBox();
			Label3 = new PrireRel.ObdeRa.Controls.Label();
			comboBoxType = new PrireRel.ObdeRa.Controls.ComboBox();
			buttonPhrases = new PrireRel.ObdeRa.Controls.Button();
			buttonPrint = new PrireRel.ObdeRa.Controls.Button();
			buttonSaveAndSend = new PrireRel.ObdeRa.Controls.Button();
			checkBoxBVL = new PrireRel.ObdeRa.Controls.CheckBox();
			labelCharacterCountDown = new PrireRel.ObdeRa.Controls.Label();
			this.SuspendLayout();
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point(488, 256);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(72, 20);
			this.buttonCancel.TabIndex = 50;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
			// 
			// buttonSave
			// 
			this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSave.Location = new System.Drawing.Point(410, 256);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(72, 20);
			this.buttonSave.TabIndex = 40;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.UseVisualStyleBackColor = false;
			this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
			// 
			// textBoxText
			// 
			this.textBoxText.AcceptsReturn = true;
			this.textBoxText.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxText.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxText.Location = new System.Drawing.Point(8, 32);
			this.textBoxText.MaxLength = 3840;
			this.textBoxText.Multiline = true;
			this.textBoxText.Name = "textBoxText";
			this.textBoxText.ScrollBars = ScrollBars.Vertical;
			this.textBoxText.Size = new System.Drawing.Size(552, 216);
			this.textBoxText.TabIndex = 10;
			this.textBoxText.TextChanged += new EventHandler(this.textBoxText_TextChanged);
			// 
			// Label3
			// 
			this.Label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.Label3.BackColor = System.Drawing.Color.Transparent;
			this.Label3.ForeColor = System.Drawing.Color.Black;
			this.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.Label3.Location = new System.Drawing.Point(8, 8);
			this.Label3.Name = "Label3";
			this.Label3.Size = new System.Drawing.Size(112, 16);
			this.Label3.TabIndex = 0;
			this.Label3.Text = "Notattype";
			// 
			// comboBoxType
			// 
			this.comboBoxType.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxType.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxType.ItemHeight = 12;
			this.comboBoxType.Location = new System.Drawing.Point(128, 6);
			this.comboBoxType.MaxDropDownItems = 25;
			this.comboBoxType.Name = "comboBoxType";
			this.comboBoxType.Size = new System.Drawing.Size(189, 19);
			this.comboBoxType.TabIndex = 1;
			// 
			// buttonPhrases
			// 
			this.buttonPhrases.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonPhrases.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonPhrases.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonPhrases.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonPhrases.Location = new System.Drawing.Point(496, 8);
			this.buttonPhrases.Name = "buttonPhrases";
			this.buttonPhrases.Size = new System.Drawing.Size(64, 20);
			this.buttonPhrases.TabIndex = 3;
			this.buttonPhrases.Text = "&Fraser";
			this.buttonPhrases.UseVisualStyleBackColor = false;
			this.buttonPhrases.Click += new System.EventHandler(this.buttonPhrases_Click);
			// 
			// buttonPrint
			// 
			this.buttonPrint.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonPrint.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonPrint.Location = new System.Drawing.Point(254, 256);
			this.buttonPrint.Name = "buttonPrint";
			this.buttonPrint.Size = new System.Drawing.Size(72, 20);
			this.buttonPrint.TabIndex = 20;
			this.buttonPrint.Text = "&Print";
			this.buttonPrint.UseVisualStyleBackColor = false;
			this.buttonPrint.Click += new System.EventHandler(this.buttonPrint_Click);
			// 
			// buttonSaveAndSend
			// 
			this.buttonSaveAndSend.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSaveAndSend.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonSaveAndSend.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonSaveAndSend.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonSaveAndSend.Location = new System.Drawing.Point(332, 256);
			this.buttonSaveAndSend.Name = "buttonSaveAndSend";
			this.buttonSaveAndSend.Size = new System.Drawing.Size(72, 20);
			this.buttonSaveAndSend.TabIndex = 30;
			this.buttonSaveAndSend.Text = "Gem && &Send";
			this.buttonSaveAndSend.UseVisualStyleBackColor = false;
			this.buttonSaveAndSend.Click += new System.EventHandler(this.buttonSaveAndSend_Click);
			// 
			// checkBoxBVL
			// 
			this.checkBoxBVL.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxBVL.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxBVL.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxBVL.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxBVL.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.checkBoxBVL.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxBVL.Location = new System.Drawing.Point(332, 7);
			this.checkBoxBVL.Name = "checkBoxBVL";
			this.checkBoxBVL.Size = new System.Drawing.Size(62, 16);
			this.checkBoxBVL.TabIndex = 2;
			this.checkBoxBVL.Text = "&BVL";
			this.checkBoxBVL.UseVisualStyleBackColor = false;
			this.checkBoxBVL.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// labelCharacterCountDown
			// 
			this.labelCharacterCountDown.BackColor = Color.Transparent;
			this.labelCharacterCountDown.Font = new Font("Verdana", 7F);
			this.labelCharacterCountDown.ForeColor = Color.FromArgb(85,85,85);
			this.labelCharacterCountDown.Location = new Point(5, 260);
			this.labelCharacterCountDown.Name = "labelCharacterCountDown";
			this.labelCharacterCountDown.Size = new System.Drawing.Size(100, 23);
			this.labelCharacterCountDown.TabIndex = 52;
			this.labelCharacterCountDown.Text = "3840";
			// 
			// frmShowContinuation
			// 
			this.AcceptButton = this.buttonSave;

			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(568, 285);
			this.Controls.Add(this.labelCharacterCountDown);
			this.Controls.Add(this.checkBoxBVL);
			this.Controls.Add(this.buttonSaveAndSend);
			this.Controls.Add(this.buttonPrint);
			this.Controls.Add(this.Label3);
			this.Controls.Add(this.comboBoxType);
			this.Controls.Add(this.textBoxText);
			this.Controls.Add(this.buttonSave);
			this.Controls.Add(this.buttonCancel);
			this.Controls.Add(this.buttonPhrases);
			this.FormBorderStyle = ((System.Windows.Forms.FormBorderStyle)(System.Windows.Forms.FormBorderStyle.FixedDialog));
			this.Name = "frmShowContinuation";
			this.StartPosition = ((System.Windows.Forms.FormStartPosition)(System.Windows.Forms.FormStartPosition.CenterParent));
			this.Text = "Kontinuationsnotat";
			this.Closed += new System.EventHandler(this.frmShowContinuation_Closed);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		#endregion

		private class ContinuationType
		{
			private enumContinuationType _continuationType;
			private string _continuationTypeDescription;

			public ContinuationType(enumContinuationType continuationType, string continuationTypeDescription)
			{
				_continuationType = continuationType;
				_continuationTypeDescription = continuationTypeDescription;
			}

			public ContinuationType(enumContinuationType continuationType)
			{
				_continuationType = continuationType;
				_continuationTypeDescription = continuationType.GetDescription();
			}

			public enumContinuationType continuationType
			{
				get { return _continuationType; }
				set { _continuationType = value; }
			}

			public string continuationDescription
			{
				get { return _continuationTypeDescription; }
				set { _continuationTypeDescription = value; }
			}
		}

		private void Init(enumContinuationUsageMode usageMode, bool showOnlyConsent)
		{
			List<ContinuationType> list = new List<ContinuationType>();
			if (showOnlyConsent)
			{
				list.Add(new ContinuationType(enumContinuationType.GeneralConsent));
				list.Add(new ContinuationType(enumContinuationType.IndividualConsent));
			}
			else
			{
				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Class ||
					usageMode == enumContinuationUsageMode.Group ||
					usageMode == enumContinuationUsageMode.Institution ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.AdministrativeNote, ContinuationItem.TypeToText(enumContinuationType.AdministrativeNote)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.ChildsBook, ContinuationItem.TypeToText(enumContinuationType.ChildsBook)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.Consultation, "Samtale/Undersøgelse"));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.PhysicalExamination, ContinuationItem.TypeToText(enumContinuationType.PhysicalExamination)));
				}

				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Class ||
					usageMode == enumContinuationUsageMode.Group ||
					usageMode == enumContinuationUsageMode.Institution ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.Guidance, ContinuationItem.TypeToText(enumContinuationType.Guidance)));
				}

				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.HomeVisit, ContinuationItem.TypeToText(enumContinuationType.HomeVisit)));
				}

				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.Konsultation, ContinuationItem.TypeToText(enumContinuationType.Konsultation)));
				}

				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Class ||
					usageMode == enumContinuationUsageMode.Group ||
					usageMode == enumContinuationUsageMode.Institution ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.Note, ContinuationItem.TypeToText(enumContinuationType.Note)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.MedicalExamination, ContinuationItem.TypeToText(enumContinuationType.MedicalExamination)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.PhoneContact, ContinuationItem.TypeToText(enumContinuationType.PhoneContact)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.OpenHouse, ContinuationItem.TypeToText(enumContinuationType.OpenHouse)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.MothersGroup, ContinuationItem.TypeToText(enumContinuationType.MothersGroup)));
				}

				if (usageMode == enumContinuationUsageMode.All || (usageMode == enumContinuationUsageMode.Child && ComboboxDisabled))
				{
					list.Add(new ContinuationType(enumContinuationType.OccupationalNote, ContinuationItem.TypeToText(enumContinuationType.OccupationalNote)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.DietitianNote, ContinuationItem.TypeToText(enumContinuationType.DietitianNote)));
				}

				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.Besoegspakke, ContinuationItem.TypeToText(enumContinuationType.Besoegspakke)));
				}
				if (usageMode == enumContinuationUsageMode.All || usageMode == enumContinuationUsageMode.Child)
				{
					list.Add(new ContinuationType(enumContinuationType.NetworkMeeting, ContinuationItem.TypeToText(enumContinuationType.NetworkMeeting)));
				}

				if (usageMode == enumContinuationUsageMode.All ||
					usageMode == enumContinuationUsageMode.Child ||
					usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.MarteMeo, ContinuationItem.TypeToText(enumContinuationType.MarteMeo)));
				}

				switch (usageMode)
				{
					case enumContinuationUsageMode.All:
					case enumContinuationUsageMode.Class:
					case enumContinuationUsageMode.Institution:
						list.Add(new ContinuationType(enumContinuationType.RoutineSupport, ContinuationItem.TypeToText(enumContinuationType.RoutineSupport)));
						break;
				}

				if (usageMode == enumContinuationUsageMode.Child || usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.Summary, enumContinuationType.Summary.GetDescription()));
				}

				if (usageMode == enumContinuationUsageMode.Child || usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.Observation, enumContinuationType.Observation.GetDescription()));
				}
				if (usageMode == enumContinuationUsageMode.Child || usageMode == enumContinuationUsageMode.Parent)
				{
					list.Add(new ContinuationType(enumContinuationType.GeneralConsent));
					list.Add(new ContinuationType(enumContinuationType.IndividualConsent));
				}
			}
			comboBoxType.DataSource = list.OrderBy(o => o.continuationDescription).ToList();
			comboBoxType.DisplayMember = "continuationDescription";
			comboBoxType.ValueMember = "continuationType";
		}

		private void buttonPhrases_Click(object sender, EventArgs e)
		{
			showOptions(textBoxText);
		}

		private void showOptions(System.Windows.Forms.TextBox output)
		{
			Keyword keywords = DataManagerFactory.keywordManager.GetKeyword("phrases");
			if (keywords.Items.Count == 0)
			{
				MessageBox.Show(output.FindForm(), "Der findes ingen fraser i systemet, fraser er et nøgleord.", "Fraser", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1);
				return;
			}

			frmGenericList frm = new frmGenericList(new string[] { "Nr.", "Frase" });
			ContinuationViewHelper.PrepForm(frm);
			frm.Text = "Fraser";
			frm.Width = 400;
			frm.listViewMain.EnableSearch = true;
			frm.listViewMain.Populate(keywords.Items, new PhraseViewFormat());
			if (frm.ShowDialog(FindForm()) == DialogResult.OK)
			{
				foreach (KeywordItem ki in frm.listViewMain.SelectedObjects)
				{
					int position = output.SelectionStart + ki.Value.Length + 1 + System.Environment.NewLine.Length;
					output.Text = output.Text.Insert(output.SelectionStart, ki.Value + " " + System.Environment.NewLine);
					output.SelectionStart = position;
				}
				output.Focus();
			}
		}

		bool ctrlisdown = false;
		private void textBoxText_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (e.KeyChar.ToString() == " " && ctrlisdown)
			{
				e.Handled = true;
				showOptions((System.Windows.Forms.TextBox)sender);
			}
		}

		private void textBoxText_KeyDown(object sender, KeyEventArgs e)
		{
			ctrlisdown = e.Control;
		}

		private void textBoxText_KeyUp(object sender, KeyEventArgs e)
		{
			ctrlisdown = e.Control;
		}

		private void frmShowContinuation_Closed(object sender, EventArgs e)
		{
			if (Form_Closed != null)
			{
				Form_Closed(this, new EventArgs());
			}
		}

		private void buttonSave_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.OK;
			this.Close();
		}

		private void buttonSaveAndSend_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.Yes;
			this.Close();
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		private void buttonPrint_Click(object sender, EventArgs e)
		{
			ContinuationItem item = new ContinuationItem();
			if (this._continuationItem != null)
				item = _continuationItem;
			else
			{
				item.Text = textBoxText.Text;
				item.Date = DateTime.Now;
				item.Creator = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
				item.ContinuationType = (enumContinuationType)comboBoxType.SelectedValue;
				item.ContinuationCategory = ContinuationViewHelper.ContinuationTypeToContinuationCategory(item.ContinuationType, checkBoxBVL.Checked);
				item.RichText = "";
			}
			PrintHelper.PrintContinuation(item);
		}
		protected override void OnClosing(CancelEventArgs e)
		{
			if (this.DialogResult == DialogResult.Yes || this.DialogResult == DialogResult.OK)
			{
				if (this.OriginalContinuationItem != null && !UIHelper.AllowJournalEdit(OriginalContinuationItem.Date))
				{
					e.Cancel = true;
					buttonSave.Enabled = false;
					buttonSaveAndSend.Enabled = false;
					MessageBox.Show("De 24 timer er overskredet.");
					DialogResult = DialogResult.Cancel;
					return;
				}
			}

			base.OnClosing(e);
		}
		private void comboBoxType_SelectedIndexChanged(object sender, EventArgs e)
		{
			bool  sendEnabled = false;
			if (this.usageMode == enumContinuationUsageMode.Child
				&& DataManagerFactory.keywordManager.EnableNemSMS
				&& ((enumContinuationType)comboBoxType.SelectedValue) != enumContinuationType.GeneralConsent
				&& ((enumContinuationType)comboBoxType.SelectedValue) != enumContinuationType.IndividualConsent
				)
			{
				sendEnabled = true;
			}

			buttonSaveAndSend.Enabled = sendEnabled;

			bool bvlEnabled = false;
			if (((enumContinuationType)comboBoxType.SelectedValue) == enumContinuationType.GeneralConsent
				|| ((enumContinuationType)comboBoxType.SelectedValue) == enumContinuationType.IndividualConsent
				)
			{
				bvlEnabled = true;
			}
			checkBoxBVL.Enabled = bvlEnabled;
		}
		
		private void textBoxText_TextChanged(object sender, EventArgs e)
		{
			labelCharacterCountDown.Text = (textBoxText.MaxLength - textBoxText.Text.Length).ToString();
		}
	}
}
