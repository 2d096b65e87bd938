/*
 * Shows a dialog that records a father's mental condition at a visit: a "no comments" box, six
 * finding checkboxes and a comment text box. SetChildObject must be called before the dialog is
 * shown. It stores the parent id, child id and visit date, loads any existing journal entry for
 * the child and visitationType, fills the controls and may disable saving. When the dialog closes
 * with OK, OnClosing fetches the entry for the stored ids, copies the controls into it, stamps the
 * visit date and saves. The "no comments" box clears the other fields, and loading, saving and the
 * checkbox handler all keep that rule.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
	public class FormTwoMonthVisitParentWellfareFatherPopup : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;

		protected PrireRel.ObdeRa.Controls.Label labelHeadline;

		protected PrireRel.ObdeRa.Controls.Label labelDescription;

		public PrireRel.ObdeRa.Controls.Button buttonCancel;

		public PrireRel.ObdeRa.Controls.Button buttonOk;

		protected PrireRel.ObdeRa.Controls.GroupBox groupBoxMental;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionReferred;

		internal PrireRel.ObdeRa.Controls.Label label13;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionOther;

		internal PrireRel.ObdeRa.Controls.Label label14;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionTroubleFree;

		internal PrireRel.ObdeRa.Controls.Label label21;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionSleep;

		internal PrireRel.ObdeRa.Controls.Label label22;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionAnxiety;

		internal PrireRel.ObdeRa.Controls.Label label24;

		protected PrireRel.ObdeRa.Controls.TextBox textBoxMentalConditionComments;

		private PrireRel.ObdeRa.Controls.Label label25;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionSad;

		internal PrireRel.ObdeRa.Controls.Label label26;

		protected PrireRel.ObdeRa.Controls.CheckBox checkBoxMentalConditionNoComments;

		internal PrireRel.ObdeRa.Controls.Label label27;

		private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanel1;

		/// <summary>
		/// visitDate, childId and parentId are set by SetChildObject and read again in OnClosing;
		/// without that call they keep their defaults, such as 0 for the ids.
		/// </summary>
		private DateTime visitDate;

		private int childId;

		private int parentId;

		/// <summary>
		/// The visit the answers belong to; the popups of the other visits set their own.
		/// </summary>
		protected ParentWelfareFatherSchemaVisitationTypes visitationType = ParentWelfareFatherSchemaVisitationTypes.B1;




		public FormTwoMonthVisitParentWellfareFatherPopup()
		{
			InitializeComponent();
			// Runs after InitializeComponent, so these dialog settings win over anything the
			// designer code sets.
			EnsurePopupDefaults();
		}

		private void EnsurePopupDefaults()
		{
			StartPosition = FormStartPosition.CenterParent;
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = false;
			MinimizeBox = true;
			ShowInTaskbar = false;
		}


		/// <summary>
		/// Wired in InitializeComponent to the "no comments" checkbox despite its name. Checking it
		/// disables and clears the six other fields. Unchecking only re-enables them; cleared
		/// values are not restored.
		/// </summary>
		private void checkBoxMotherMentalConditionNoComments_CheckedChanged(object sender, EventArgs e)
		{
			bool fieldsEnabled = !((System.Windows.Forms.CheckBox)sender).Checked;
			textBoxMentalConditionComments.Enabled = fieldsEnabled;
			checkBoxMentalConditionAnxiety.Enabled = fieldsEnabled;
			checkBoxMentalConditionSad.Enabled = fieldsEnabled;
			checkBoxMentalConditionSleep.Enabled = fieldsEnabled;
			checkBoxMentalConditionTroubleFree.Enabled = fieldsEnabled;
			checkBoxMentalConditionOther.Enabled = fieldsEnabled;
			checkBoxMentalConditionReferred.Enabled = fieldsEnabled;
			if (!fieldsEnabled)
			{
				textBoxMentalConditionComments.Text = "";
				checkBoxMentalConditionAnxiety.Checked = false;
				checkBoxMentalConditionSad.Checked = false;
				checkBoxMentalConditionSleep.Checked = false;
				checkBoxMentalConditionTroubleFree.Checked = false;
				checkBoxMentalConditionOther.Checked = false;
				checkBoxMentalConditionReferred.Checked = false;
			}
		}




		/// <summary>
		/// When "no comments" is set, every other field is written as cleared, whatever the
		/// controls show. This mirrors the handler, so stored data cannot hold both.
		/// </summary>
		private void FillObjectFromGUI(ParentWelfareFatherJournalSchemaDataObject obj)
		{
			obj.FatherMentalConditionNoComments = checkBoxMentalConditionNoComments.Checked;
			if (obj.FatherMentalConditionNoComments)
			{
				obj.FatherMentalConditionComments = "";
				obj.FatherMentalConditionAnxiety = false;
				obj.FatherMentalConditionOther = false;
				obj.FatherMentalConditionReferred = false;
				obj.FatherMentalConditionSad = false;
				obj.FatherMentalConditionSleep = false;
				obj.FatherMentalConditionTroublefree = false;
			}
			else
			{
				obj.FatherMentalConditionComments = textBoxMentalConditionComments.Text;
				obj.FatherMentalConditionAnxiety = checkBoxMentalConditionAnxiety.Checked;
				obj.FatherMentalConditionOther = checkBoxMentalConditionOther.Checked;
				obj.FatherMentalConditionReferred = checkBoxMentalConditionReferred.Checked;
				obj.FatherMentalConditionSad = checkBoxMentalConditionSad.Checked;
				obj.FatherMentalConditionSleep = checkBoxMentalConditionSleep.Checked;
				obj.FatherMentalConditionTroublefree = checkBoxMentalConditionTroubleFree.Checked;
			}
		}

		/// <summary>
		/// A null entry means nothing is saved yet, so the controls keep their designer defaults.
		/// </summary>
		private void FillGUI(ParentWelfareFatherJournalSchemaDataObject schema)
		{
			if (schema == null)
			{
				return;
			}
			// Setting this to true raises CheckedChanged, and the handler then disables the other
			// fields. Setting it to the value it already has raises no event, so the else branch
			// below clears the fields itself.
			checkBoxMentalConditionNoComments.Checked = schema.FatherMentalConditionNoComments;
			if (!schema.FatherMentalConditionNoComments)
			{
				textBoxMentalConditionComments.Text = schema.FatherMentalConditionComments;
				checkBoxMentalConditionAnxiety.Checked = schema.FatherMentalConditionAnxiety;
				checkBoxMentalConditionOther.Checked = schema.FatherMentalConditionOther;
				checkBoxMentalConditionReferred.Checked = schema.FatherMentalConditionReferred;
				checkBoxMentalConditionSad.Checked = schema.FatherMentalConditionSad;
				checkBoxMentalConditionSleep.Checked = schema.FatherMentalConditionSleep;
				checkBoxMentalConditionTroubleFree.Checked = schema.FatherMentalConditionTroublefree;
			}
			else
			{
				textBoxMentalConditionComments.Text = "";
				checkBoxMentalConditionAnxiety.Checked = false;
				checkBoxMentalConditionOther.Checked = false;
				checkBoxMentalConditionReferred.Checked = false;
				checkBoxMentalConditionSad.Checked = false;
				checkBoxMentalConditionSleep.Checked = false;
				checkBoxMentalConditionTroubleFree.Checked = false;
			}
		}

		/// <summary>
		/// The manager is built from parent.EntityId. The lookup uses child.ChildId, while childId,
		/// read later in OnClosing, holds child.EntityId.
		/// </summary>
		internal void SetChildObject(ParentObject parent, ChildObject child, DateTime visitDate)
		{
			childId = child.EntityId;
			parentId = parent.EntityId;
			this.visitDate = visitDate;
			ParentWelfareFatherJournalSchemaBusinessManager parentWelfareFatherJournalSchemaBusinessManager = new ParentWelfareFatherJournalSchemaBusinessManager(parent.EntityId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
			// Loading and saving both use visitationType. They must match, or a saved entry
			// will not be found again.
			ParentWelfareFatherJournalSchemaDataObject parentWelfareFatherJournalSchemaDataObject = parentWelfareFatherJournalSchemaBusinessManager.FindObject(child.ChildId, this.visitationType);
			FillGUI(parentWelfareFatherJournalSchemaDataObject);
			// With no saved entry, the OK button keeps its enabled state, so a new entry can
			// always be created.
			if (parentWelfareFatherJournalSchemaDataObject != null)
			{
				buttonOk.Enabled = parentWelfareFatherJournalSchemaDataObject.IsEditingAllowed();
			}
		}

		/// <summary>
		/// Returns true for every state of the form, so the cancelling branch in OnClosing is taken
		/// only if this changes.
		/// </summary>
		private bool IsValid() => true;

		protected override void OnClosing(CancelEventArgs e)
		{
			// The base call raises the Closing event before anything is saved. A Cancel close
			// leaves DialogResult as Cancel and skips saving.
			base.OnClosing(e);
			if (DialogResult == DialogResult.OK)
			{
				if (IsValid())
				{
					ParentWelfareFatherJournalSchemaBusinessManager parentWelfareFatherJournalSchemaBusinessManager = new ParentWelfareFatherJournalSchemaBusinessManager(parentId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
					// This call uses childId and parentId from SetChildObject, so the dialog must
					// have been set up before it closes with OK.
					ParentWelfareFatherJournalSchemaDataObject parentWelfareFatherJournalSchemaDataObject = parentWelfareFatherJournalSchemaBusinessManager.EnsureObject(childId, this.visitationType);
					FillObjectFromGUI(parentWelfareFatherJournalSchemaDataObject);
					// Set after FillObjectFromGUI because that method does not touch the date.
					parentWelfareFatherJournalSchemaDataObject.VisitationDate = visitDate;
					parentWelfareFatherJournalSchemaBusinessManager.save(parentWelfareFatherJournalSchemaDataObject);
				}
				else
				{
					// Cancelling the close keeps the dialog open so the user can correct the
					// fields.
					e.Cancel = true;
					MessageBox.Show(this, "Alle felter skal være udfyldt.", Text + " - Fejl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				}
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Builds the layout. The buttons carry DialogResult values, so clicking either one closes
		/// the dialog and OnClosing sees the result. AcceptButton and CancelButton map Enter and
		/// Escape to them. Tab indexes 1 to 8 order the fields from top to bottom.
		/// </summary>
		private void InitializeComponent()
		{
			labelHeadline = new PrireRel.ObdeRa.Controls.Label();
			labelDescription = new PrireRel.ObdeRa.Controls.Label();
			buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			buttonOk = new PrireRel.ObdeRa.Controls.Button();
			groupBoxMental = new PrireRel.ObdeRa.Controls.GroupBox();
			checkBoxMentalConditionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			label13 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionOther = new PrireRel.ObdeRa.Controls.CheckBox();
			label14 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionTroubleFree = new PrireRel.ObdeRa.Controls.CheckBox();
			label21 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionSleep = new PrireRel.ObdeRa.Controls.CheckBox();
			label22 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionAnxiety = new PrireRel.ObdeRa.Controls.CheckBox();
			label24 = new PrireRel.ObdeRa.Controls.Label();
			textBoxMentalConditionComments = new PrireRel.ObdeRa.Controls.TextBox();
			label25 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionSad = new PrireRel.ObdeRa.Controls.CheckBox();
			label26 = new PrireRel.ObdeRa.Controls.Label();
			checkBoxMentalConditionNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			label27 = new PrireRel.ObdeRa.Controls.Label();
			groupBoxPanel1 = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			groupBoxMental.SuspendLayout();
			SuspendLayout();
			labelHeadline.BackColor = Color.FromArgb(115, 204, 188);
			labelHeadline.Dock = DockStyle.Top;
			labelHeadline.Font = new Font("Verdana", 7f);
			labelHeadline.ForeColor = Color.White;
			labelHeadline.ImeMode = ImeMode.NoControl;
			labelHeadline.Location = new Point(0, 0);
			labelHeadline.Name = "labelHeadline";
			labelHeadline.Size = new Size(484, 16);
			labelHeadline.TabIndex = 5;
			labelHeadline.Text = "Fars tilstand ved 2-3 mdr. besøget";
			labelDescription.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			labelDescription.BackColor = Color.Transparent;
			labelDescription.Font = new Font("Verdana", 7f);
			labelDescription.ImeMode = ImeMode.NoControl;
			labelDescription.Location = new Point(8, 24);
			labelDescription.Name = "labelDescription";
			labelDescription.Size = new Size(466, 24);
			labelDescription.TabIndex = 6;
			labelDescription.Text = "Ved 2-3 mdr. besøget besøget skal følgende felter udfyldes.";
			buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
			buttonCancel.DialogResult = DialogResult.Cancel;
			buttonCancel.ImeMode = ImeMode.NoControl;
			buttonCancel.Location = new Point(385, 283);
			buttonCancel.Name = "buttonCancel";
			buttonCancel.Size = new Size(88, 20);
			buttonCancel.TabIndex = 400;
			buttonCancel.Text = "&Annuller";
			buttonCancel.UseVisualStyleBackColor = false;
			buttonOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			buttonOk.BackColor = Color.FromArgb(230, 248, 227);
			buttonOk.DialogResult = DialogResult.OK;
			buttonOk.ImeMode = ImeMode.NoControl;
			buttonOk.Location = new Point(289, 283);
			buttonOk.Name = "buttonOk";
			buttonOk.Size = new Size(88, 20);
			buttonOk.TabIndex = 300;
			buttonOk.Text = "&Gem";
			buttonOk.UseVisualStyleBackColor = false;
			groupBoxMental.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			groupBoxMental.BackColor = Color.FromArgb(242, 248, 253);
			groupBoxMental.Controls.Add(checkBoxMentalConditionReferred);
			groupBoxMental.Controls.Add(label13);
			groupBoxMental.Controls.Add(checkBoxMentalConditionOther);
			groupBoxMental.Controls.Add(label14);
			groupBoxMental.Controls.Add(checkBoxMentalConditionTroubleFree);
			groupBoxMental.Controls.Add(label21);
			groupBoxMental.Controls.Add(checkBoxMentalConditionSleep);
			groupBoxMental.Controls.Add(label22);
			groupBoxMental.Controls.Add(checkBoxMentalConditionAnxiety);
			groupBoxMental.Controls.Add(label24);
			groupBoxMental.Controls.Add(textBoxMentalConditionComments);
			groupBoxMental.Controls.Add(label25);
			groupBoxMental.Controls.Add(checkBoxMentalConditionSad);
			groupBoxMental.Controls.Add(label26);
			groupBoxMental.Controls.Add(checkBoxMentalConditionNoComments);
			groupBoxMental.Controls.Add(label27);
			groupBoxMental.Controls.Add(groupBoxPanel1);
			groupBoxMental.Location = new Point(0, 39);
			groupBoxMental.Name = "groupBoxMental";
			groupBoxMental.Size = new Size(484, 234);
			groupBoxMental.TabIndex = 201;
			groupBoxMental.TabStop = false;
			groupBoxMental.Text = "Fars psykiske tilstand";
			checkBoxMentalConditionReferred.BackColor = Color.Transparent;
			checkBoxMentalConditionReferred.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionReferred.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionReferred.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionReferred.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionReferred.Location = new Point(166, 162);
			checkBoxMentalConditionReferred.Name = "checkBoxMentalConditionReferred";
			checkBoxMentalConditionReferred.Size = new Size(18, 25);
			checkBoxMentalConditionReferred.TabIndex = 7;
			checkBoxMentalConditionReferred.UseVisualStyleBackColor = false;
			checkBoxMentalConditionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label13.AutoSize = true;
			label13.BackColor = Color.Transparent;
			label13.Font = new Font("Verdana", 7f);
			label13.ImeMode = ImeMode.NoControl;
			label13.Location = new Point(7, 166);
			label13.Name = "label13";
			label13.Size = new Size(46, 12);
			label13.TabIndex = 106;
			label13.Text = "Henvist";
			label13.TextAlign = ContentAlignment.MiddleCenter;
			checkBoxMentalConditionOther.BackColor = Color.Transparent;
			checkBoxMentalConditionOther.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionOther.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionOther.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionOther.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionOther.Location = new Point(166, 140);
			checkBoxMentalConditionOther.Name = "checkBoxMentalConditionOther";
			checkBoxMentalConditionOther.Size = new Size(18, 25);
			checkBoxMentalConditionOther.TabIndex = 6;
			checkBoxMentalConditionOther.UseVisualStyleBackColor = false;
			checkBoxMentalConditionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label14.AutoSize = true;
			label14.BackColor = Color.Transparent;
			label14.Font = new Font("Verdana", 7f);
			label14.ImeMode = ImeMode.NoControl;
			label14.Location = new Point(7, 144);
			label14.Name = "label14";
			label14.Size = new Size(37, 12);
			label14.TabIndex = 104;
			label14.Text = "Andet";
			label14.TextAlign = ContentAlignment.MiddleCenter;
			checkBoxMentalConditionTroubleFree.BackColor = Color.Transparent;
			checkBoxMentalConditionTroubleFree.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionTroubleFree.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionTroubleFree.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionTroubleFree.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionTroubleFree.Location = new Point(166, 117);
			checkBoxMentalConditionTroubleFree.Name = "checkBoxMentalConditionTroubleFree";
			checkBoxMentalConditionTroubleFree.Size = new Size(18, 25);
			checkBoxMentalConditionTroubleFree.TabIndex = 5;
			checkBoxMentalConditionTroubleFree.UseVisualStyleBackColor = false;
			checkBoxMentalConditionTroubleFree.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label21.AutoSize = true;
			label21.BackColor = Color.Transparent;
			label21.Font = new Font("Verdana", 7f);
			label21.ImeMode = ImeMode.NoControl;
			label21.Location = new Point(7, 122);
			label21.Name = "label21";
			label21.Size = new Size(77, 12);
			label21.TabIndex = 90;
			label21.Text = "\"Problemløs\"";
			label21.TextAlign = ContentAlignment.MiddleCenter;
			checkBoxMentalConditionSleep.BackColor = Color.Transparent;
			checkBoxMentalConditionSleep.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionSleep.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionSleep.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionSleep.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionSleep.Location = new Point(166, 96);
			checkBoxMentalConditionSleep.Name = "checkBoxMentalConditionSleep";
			checkBoxMentalConditionSleep.Size = new Size(18, 25);
			checkBoxMentalConditionSleep.TabIndex = 4;
			checkBoxMentalConditionSleep.UseVisualStyleBackColor = false;
			checkBoxMentalConditionSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label22.AutoSize = true;
			label22.BackColor = Color.Transparent;
			label22.Font = new Font("Verdana", 7f);
			label22.ImeMode = ImeMode.NoControl;
			label22.Location = new Point(7, 101);
			label22.Name = "label22";
			label22.Size = new Size(89, 12);
			label22.TabIndex = 88;
			label22.Text = "Søvnproblemer";
			label22.TextAlign = ContentAlignment.MiddleCenter;
			checkBoxMentalConditionAnxiety.BackColor = Color.Transparent;
			checkBoxMentalConditionAnxiety.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionAnxiety.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionAnxiety.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionAnxiety.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionAnxiety.Location = new Point(166, 75);
			checkBoxMentalConditionAnxiety.Name = "checkBoxMentalConditionAnxiety";
			checkBoxMentalConditionAnxiety.Size = new Size(18, 25);
			checkBoxMentalConditionAnxiety.TabIndex = 3;
			checkBoxMentalConditionAnxiety.UseVisualStyleBackColor = false;
			checkBoxMentalConditionAnxiety.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label24.AutoSize = true;
			label24.BackColor = Color.Transparent;
			label24.Font = new Font("Verdana", 7f);
			label24.ImeMode = ImeMode.NoControl;
			label24.Location = new Point(7, 80);
			label24.Name = "label24";
			label24.Size = new Size(36, 12);
			label24.TabIndex = 86;
			label24.Text = "Angst";
			label24.TextAlign = ContentAlignment.MiddleCenter;
			textBoxMentalConditionComments.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			textBoxMentalConditionComments.Font = new Font("Verdana", 7f);
			textBoxMentalConditionComments.ForeColor = Color.FromArgb(0, 0, 0);
			textBoxMentalConditionComments.Location = new Point(102, 207);
			textBoxMentalConditionComments.MaxLength = 255;
			textBoxMentalConditionComments.Name = "textBoxMentalConditionComments";
			textBoxMentalConditionComments.Size = new Size(370, 19);
			textBoxMentalConditionComments.TabIndex = 8;
			label25.BackColor = Color.Transparent;
			label25.Font = new Font("Verdana", 7f);
			label25.ForeColor = Color.Black;
			label25.ImeMode = ImeMode.NoControl;
			label25.Location = new Point(7, 209);
			label25.Name = "label25";
			label25.Size = new Size(134, 33);
			label25.TabIndex = 84;
			label25.Text = "Bemærkninger";
			checkBoxMentalConditionSad.BackColor = Color.Transparent;
			checkBoxMentalConditionSad.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionSad.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionSad.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionSad.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionSad.Location = new Point(166, 55);
			checkBoxMentalConditionSad.Name = "checkBoxMentalConditionSad";
			checkBoxMentalConditionSad.Size = new Size(18, 25);
			checkBoxMentalConditionSad.TabIndex = 2;
			checkBoxMentalConditionSad.UseVisualStyleBackColor = false;
			checkBoxMentalConditionSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			label26.AutoSize = true;
			label26.BackColor = Color.Transparent;
			label26.Font = new Font("Verdana", 7f);
			label26.ImeMode = ImeMode.NoControl;
			label26.Location = new Point(7, 60);
			label26.Name = "label26";
			label26.Size = new Size(89, 12);
			label26.TabIndex = 82;
			label26.Text = "Ked af det/trist";
			label26.TextAlign = ContentAlignment.MiddleCenter;
			checkBoxMentalConditionNoComments.BackColor = Color.Transparent;
			checkBoxMentalConditionNoComments.FlatStyle = FlatStyle.Flat;
			checkBoxMentalConditionNoComments.Font = new Font("Verdana", 7f);
			checkBoxMentalConditionNoComments.ForeColor = Color.FromArgb(0, 0, 0);
			checkBoxMentalConditionNoComments.ImeMode = ImeMode.NoControl;
			checkBoxMentalConditionNoComments.Location = new Point(166, 20);
			checkBoxMentalConditionNoComments.Name = "checkBoxMentalConditionNoComments";
			checkBoxMentalConditionNoComments.Size = new Size(18, 25);
			checkBoxMentalConditionNoComments.TabIndex = 1;
			checkBoxMentalConditionNoComments.UseVisualStyleBackColor = false;
			checkBoxMentalConditionNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			checkBoxMentalConditionNoComments.CheckedChanged += new System.EventHandler(checkBoxMotherMentalConditionNoComments_CheckedChanged);
			label27.AutoSize = true;
			label27.BackColor = Color.Transparent;
			label27.Font = new Font("Verdana", 7f);
			label27.ImeMode = ImeMode.NoControl;
			label27.Location = new Point(7, 25);
			label27.Name = "label27";
			label27.Size = new Size(123, 12);
			label27.TabIndex = 80;
			label27.Text = "Ingen bemærkninger";
			label27.TextAlign = ContentAlignment.MiddleCenter;
			groupBoxPanel1.BackColor = Color.Transparent;
			groupBoxPanel1.Font = new Font("Verdana", 8f);
			groupBoxPanel1.Location = new Point(12, 396);
			groupBoxPanel1.Name = "groupBoxPanel1";
			groupBoxPanel1.Size = new Size(104, 64);
			groupBoxPanel1.TabIndex = 79;
			AcceptButton = buttonOk;
			AutoScaleBaseSize = new Size(5, 13);
			BackColor = Color.White;
			CancelButton = buttonCancel;
			ClientSize = new Size(484, 311);
			Controls.Add(groupBoxMental);
			Controls.Add(buttonOk);
			Controls.Add(buttonCancel);
			Controls.Add(labelDescription);
			Controls.Add(labelHeadline);
			Name = "FormEstablishingVisitParentWellfareFatherPopup";
			Text = "Forældretrivsel";
			groupBoxMental.ResumeLayout(false);
			groupBoxMental.PerformLayout();
			ResumeLayout(false);
		}
	}
}
