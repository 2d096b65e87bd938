/*
 * A WinForms user control with two drop-down-only combo boxes. The first is bound to department
 * journal symbols, showing Term and using ClassId as the value; the second is bound to
 * ComboBoxItem objects, showing Desc and using Diag as the value. CreateDepartmentJournalUIP fills
 * both through the DepartmentJournals and CreatedJournals setters and reads the selections back
 * through SelectedDepartmentJournalClassId and SelectedParentDiagnose when OK is pressed.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.CybeTor.Journal.BM.Model;



namespace PrireRel.CybeTor.Journal.UI.CreateDepartmentJournal
{
	/// <summary>
	/// Description of ctrlCreateDepartmentJournalUI.
	/// </summary>
	public class ctrlCreateDepartmentJournalUI : System.Windows.Forms.UserControl
	{
		internal PrireRel.Controls.ComboBox comboBoxDepartmentJournals;
		internal PrireRel.Controls.ComboBox comboBoxParentJournals;
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.Label label2;
		
		internal ArrayList _arlDepartmentJournals;
        internal ArrayList _arlCreatedJournals;
		private System.ComponentModel.Container components = null;
		
		public ctrlCreateDepartmentJournalUI()
		{
			InitializeComponent();
			
			comboBoxDepartmentJournals.SelectedValueChanged += new EventHandler(comboBoxDepartmentJournals_SelectedValueChanged);
		}
		
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if (disposing)
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		
		#region Windows Form Designer generated code
		/// <summary>
		/// This method is required for Windows Forms designer support.
		/// Do not change the method contents inside the source code editor. The Forms designer might
		/// not be able to load this method if it was changed manually.
		/// </summary>
		private void InitializeComponent()
		{
			this.comboBoxDepartmentJournals = new PrireRel.Controls.ComboBox();
			this.comboBoxParentJournals = new PrireRel.Controls.ComboBox();
			this.label1 = new PrireRel.Controls.Label();
			this.label2 = new PrireRel.Controls.Label();
			this.SuspendLayout();

			this.comboBoxDepartmentJournals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxDepartmentJournals.Font = new System.Drawing.Font("Verdana", 8);
			this.comboBoxDepartmentJournals.Location = new System.Drawing.Point(128, 15);
			this.comboBoxDepartmentJournals.Name = "comboBoxDepartmentJournals";
			this.comboBoxDepartmentJournals.Size = new System.Drawing.Size(208, 21);
			this.comboBoxDepartmentJournals.TabIndex = 0;

			this.comboBoxParentJournals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxParentJournals.Font = new System.Drawing.Font("Verdana", 8);
			this.comboBoxParentJournals.Location = new System.Drawing.Point(128, 47);
			this.comboBoxParentJournals.Name = "comboBoxParentJournals";
			this.comboBoxParentJournals.Size = new System.Drawing.Size(208, 21);
			this.comboBoxParentJournals.TabIndex = 1;

			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label1.Location = new System.Drawing.Point(8, 15);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(104, 23);
			this.label1.TabIndex = 2;
			this.label1.Text = "Afdelingsjournal";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;

			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label2.Location = new System.Drawing.Point(8, 47);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(104, 23);
			this.label2.TabIndex = 3;
			this.label2.Text = "Underlagt";
			this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;

			this.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.comboBoxParentJournals);
			this.Controls.Add(this.comboBoxDepartmentJournals);
			this.Name = "ctrlCreateDepartmentJournalUI";
			this.Size = new System.Drawing.Size(352, 96);
			this.Load += new System.EventHandler(this.ctrlCreateDepartmentJournalUI_Load);
			this.ResumeLayout(false);

		}
		#endregion

		private void ctrlCreateDepartmentJournalUI_Load(object sender, System.EventArgs e)
		{
		
		}

		#region <<< public accessors >>>

		public ArrayList DepartmentJournals
		{
			get { return _arlDepartmentJournals; }
			set 
			{ 
				this._arlDepartmentJournals = value;
				// Each set replaces the binding. Selected values then come from each symbol's
				// ClassId, which SelectedDepartmentJournalClassId turns into a string.
				this.comboBoxDepartmentJournals.DataSource = this._arlDepartmentJournals;
				this.comboBoxDepartmentJournals.DisplayMember = "Term";
				this.comboBoxDepartmentJournals.ValueMember = "ClassId";
			}
		}

		public string SelectedDepartmentJournalClassId
		{
			// Returns the selected symbol's ClassId as text via ToString.
			get { return comboBoxDepartmentJournals.SelectedValue.ToString(); }
		}

		public ArrayList CreatedJournals
		{
			get { return _arlCreatedJournals; }
			set 
			{ 
				this._arlCreatedJournals = value;
				// The items are ComboBoxItem objects, so the value of the "(ingen)" entry is its
				// null Diag.
				this.comboBoxParentJournals.DataSource = this._arlCreatedJournals;
				this.comboBoxParentJournals.DisplayMember = "Desc"; // defined in the comboItem object
				this.comboBoxParentJournals.ValueMember = "Diag";  // defined in the comboItem object
			}
		}

		public DiagnoseItem SelectedParentDiagnose
		{
			// Returns the selected ComboBoxItem's Diag, which is null for the "(ingen)" entry.
			get {return (DiagnoseItem)this.comboBoxParentJournals.SelectedValue;}
		}
		#endregion

		#region <<< event callbacks >>>
		private void comboBoxDepartmentJournals_SelectedValueChanged(object sender, EventArgs e)
		{
		}
		#endregion
	}
}
