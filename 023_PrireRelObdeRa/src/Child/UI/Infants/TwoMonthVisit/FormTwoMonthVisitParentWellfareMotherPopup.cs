/*
 * Shows a dialog for recording the mother's mental condition for one child's visit, loads any
 * saved answers and writes them back when the dialog is closed with OK. The caller must call
 * SetChildObject first. It stores the ids and the visit date, looks up the journal schema for the
 * visitation type and copies it into the controls through FillGUI. When the dialog closes with
 * DialogResult.OK, OnClosing gets a schema object through EnsureObject, fills it through
 * FillObjectFromGUI, stamps the visit date and saves it. The "no comments" checkbox is exclusive:
 * when it is set, the handler, the load path and the save path all treat every other field as
 * empty or false.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
	public class FormTwoMonthVisitParentWellfareMotherPopup : Form
	{
		/// <summary>
		/// SetChildObject sets visitDate, childId and parentId, and OnClosing reads them. If
		/// SetChildObject has not run, a save uses the field defaults: 0 for both ids and
		/// default(DateTime) for the date.
		/// </summary>
		private DateTime visitDate;
		private int childId;
		private int parentId;

		/// <summary>
		/// The visit the answers belong to; the popups of the other visits set their own.
		/// </summary>
		protected ParentWelfareMotherSchemaVisitationTypes visitationType = ParentWelfareMotherSchemaVisitationTypes.B1;
		private IContainer components;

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

		public FormTwoMonthVisitParentWellfareMotherPopup()
		{
			this.InitializeComponent();
			// Runs after InitializeComponent has built the controls, so these window settings are
			// applied to the finished form.
			this.EnsurePopupDefaults();
		}

		private void EnsurePopupDefaults()
		{
			base.StartPosition = FormStartPosition.CenterParent;
			base.FormBorderStyle = FormBorderStyle.FixedDialog;
			base.MaximizeBox = false;
			base.MinimizeBox = true;
			base.ShowInTaskbar = false;
		}

		/// <summary>
		/// Handles CheckedChanged of checkBoxMentalConditionNoComments; InitializeComponent wires
		/// it up. Checking the box disables the six symptom checkboxes and the comment box and
		/// empties them. Unchecking it enables them again but does not bring back earlier values.
		/// </summary>
		private void checkBoxMotherMentalConditionNoComments_CheckedChanged(object sender, EventArgs e)
		{
			bool fieldsEnabled = !((CheckBox)sender).Checked;
			this.textBoxMentalConditionComments.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionAnxiety.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionSad.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionSleep.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionTroubleFree.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionOther.Enabled = fieldsEnabled;
			this.checkBoxMentalConditionReferred.Enabled = fieldsEnabled;
			if (!fieldsEnabled)
			{
				this.textBoxMentalConditionComments.Text = "";
				this.checkBoxMentalConditionAnxiety.Checked = false;
				this.checkBoxMentalConditionSad.Checked = false;
				this.checkBoxMentalConditionSleep.Checked = false;
				this.checkBoxMentalConditionTroubleFree.Checked = false;
				this.checkBoxMentalConditionOther.Checked = false;
				this.checkBoxMentalConditionReferred.Checked = false;
			}
		}

		/// <summary>
		/// Loads the schema into the controls. It must be called before the dialog is shown,
		/// because the handler for the "no comments" box has to be wired before FillGUI sets that
		/// box.
		/// </summary>
		internal void SetChildObject(ParentObject parent, ChildObject child, DateTime visitDate)
		{
			this.childId = child.EntityId;
			this.parentId = parent.EntityId;
			this.visitDate = visitDate;
			ParentWelfareMotherJournalSchemaBusinessManager parentWelfareMotherJournalSchemaBusinessManager = new ParentWelfareMotherJournalSchemaBusinessManager(parent.EntityId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
			// The result may be null. In that case FillGUI leaves the controls as the designer set
			// them, and buttonOk keeps its current Enabled state.
			ParentWelfareMotherJournalSchemaDataObject schema = parentWelfareMotherJournalSchemaBusinessManager.FindObject(child.ChildId, this.visitationType);
			this.FillGUI(schema);
			if (schema != null)
			{
				// When the schema does not allow editing, the Gem button is disabled, so the saved
				// answers are shown read-only through that button.
				this.buttonOk.Enabled = schema.IsEditingAllowed();
			}
		}

		/// <summary>
		/// Returns true for any input, so with DialogResult.OK, OnClosing goes straight to saving.
		/// </summary>
		private bool IsValid()
		{
			return true;
		}

		/// <summary>
		/// Runs on every close. Only DialogResult.OK, which buttonOk sets, leads to a save. Cancel,
		/// Esc and the window's close box close the dialog without writing anything.
		/// </summary>
		protected override void OnClosing(CancelEventArgs e)
		{
			base.OnClosing(e);
			if (base.DialogResult == DialogResult.OK)
			{
				if (this.IsValid())
				{
					ParentWelfareMotherJournalSchemaBusinessManager parentWelfareMotherJournalSchemaBusinessManager = new ParentWelfareMotherJournalSchemaBusinessManager(this.parentId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
					// A new business manager is built from the stored parentId. EnsureObject
					// returns the object for this child and visitation type, and the following
					// steps overwrite its fields.
					ParentWelfareMotherJournalSchemaDataObject parentWelfareMotherJournalSchemaDataObject = parentWelfareMotherJournalSchemaBusinessManager.EnsureObject(this.childId, this.visitationType);
					this.FillObjectFromGUI(parentWelfareMotherJournalSchemaDataObject);
					// Set after FillObjectFromGUI; the date is the one passed to SetChildObject.
					parentWelfareMotherJournalSchemaDataObject.VisitationDate = this.visitDate;
					parentWelfareMotherJournalSchemaBusinessManager.save(parentWelfareMotherJournalSchemaDataObject);
				}
				else
				{
					// Cancelling the close keeps the dialog open so the user can change the
					// fields.
					e.Cancel = true;
					MessageBox.Show(this, "Alle felter skal være udfyldt.", this.Text + " - Fejl", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				}
			}
		}

		/// <summary>
		/// When "no comments" is set, the stored fields are forced to empty or false whatever the
		/// controls hold. For example, with NoComments checked and Sad somehow still checked, Sad
		/// is saved as false.
		/// </summary>
		private void FillObjectFromGUI(ParentWelfareMotherJournalSchemaDataObject obj)
		{
			obj.MotherMentalConditionNoComments = this.checkBoxMentalConditionNoComments.Checked;
			if (obj.MotherMentalConditionNoComments)
			{
				obj.MotherMentalConditionComments = "";
				obj.MotherMentalConditionAnxiety = false;
				obj.MotherMentalConditionOther = false;
				obj.MotherMentalConditionReferred = false;
				obj.MotherMentalConditionSad = false;
				obj.MotherMentalConditionSleep = false;
				obj.MotherMentalConditionTroublefree = false;
			}
			else
			{
				obj.MotherMentalConditionComments = this.textBoxMentalConditionComments.Text;
				obj.MotherMentalConditionAnxiety = this.checkBoxMentalConditionAnxiety.Checked;
				obj.MotherMentalConditionOther = this.checkBoxMentalConditionOther.Checked;
				obj.MotherMentalConditionReferred = this.checkBoxMentalConditionReferred.Checked;
				obj.MotherMentalConditionSad = this.checkBoxMentalConditionSad.Checked;
				obj.MotherMentalConditionSleep = this.checkBoxMentalConditionSleep.Checked;
				obj.MotherMentalConditionTroublefree = this.checkBoxMentalConditionTroubleFree.Checked;
			}
		}

		/// <summary>
		/// NoComments is assigned first. If its value changes, CheckedChanged fires and enables or
		/// disables the other fields before they are filled. The else branch clears the fields
		/// explicitly, which covers the case where the box was already checked and so no event
		/// fired.
		/// </summary>
		private void FillGUI(ParentWelfareMotherJournalSchemaDataObject schema)
		{
			if (schema != null)
			{
				this.checkBoxMentalConditionNoComments.Checked = schema.MotherMentalConditionNoComments;
				if (!schema.MotherMentalConditionNoComments)
				{
					this.textBoxMentalConditionComments.Text = schema.MotherMentalConditionComments;
					this.checkBoxMentalConditionAnxiety.Checked = schema.MotherMentalConditionAnxiety;
					this.checkBoxMentalConditionOther.Checked = schema.MotherMentalConditionOther;
					this.checkBoxMentalConditionReferred.Checked = schema.MotherMentalConditionReferred;
					this.checkBoxMentalConditionSad.Checked = schema.MotherMentalConditionSad;
					this.checkBoxMentalConditionSleep.Checked = schema.MotherMentalConditionSleep;
					this.checkBoxMentalConditionTroubleFree.Checked = schema.MotherMentalConditionTroublefree;
				}
				else
				{
					this.textBoxMentalConditionComments.Text = "";
					this.checkBoxMentalConditionAnxiety.Checked = false;
					this.checkBoxMentalConditionOther.Checked = false;
					this.checkBoxMentalConditionReferred.Checked = false;
					this.checkBoxMentalConditionSad.Checked = false;
					this.checkBoxMentalConditionSleep.Checked = false;
					this.checkBoxMentalConditionTroubleFree.Checked = false;
				}
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Besides laying out the controls, this wires up the "no comments" handler and gives
		/// buttonOk DialogResult.OK and buttonCancel DialogResult.Cancel, which OnClosing relies
		/// on. AcceptButton and CancelButton map Enter and Esc to those two buttons. The comment
		/// box's MaxLength of 255 limits how long a typed comment can be before it is saved.
		/// </summary>
		private void InitializeComponent()
		{
			this.labelHeadline = new PrireRel.ObdeRa.Controls.Label();
			this.labelDescription = new PrireRel.ObdeRa.Controls.Label();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.buttonOk = new PrireRel.ObdeRa.Controls.Button();
			this.groupBoxMental = new PrireRel.ObdeRa.Controls.GroupBox();
			this.checkBoxMentalConditionReferred = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label13 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionOther = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label14 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionTroubleFree = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label21 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionSleep = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label22 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionAnxiety = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label24 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxMentalConditionComments = new PrireRel.ObdeRa.Controls.TextBox();
			this.label25 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionSad = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label26 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxMentalConditionNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label27 = new PrireRel.ObdeRa.Controls.Label();
			this.groupBoxPanel1 = new PrireRel.ObdeRa.Controls.GroupBoxPanel();
			this.groupBoxMental.SuspendLayout();
			base.SuspendLayout();
			this.labelHeadline.BackColor = Color.FromArgb(115, 204, 188);
			this.labelHeadline.Dock = DockStyle.Top;
			this.labelHeadline.Font = new Font("Verdana", 7f);
			this.labelHeadline.ForeColor = Color.White;
			this.labelHeadline.ImeMode = ImeMode.NoControl;
			this.labelHeadline.Location = new Point(0, 0);
			this.labelHeadline.Name = "labelHeadline";
			this.labelHeadline.Size = new Size(484, 16);
			this.labelHeadline.TabIndex = 5;
			this.labelHeadline.Text = "Mors tilstand ved 2-3 mdr. besøget";
			this.labelDescription.Anchor = (AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right);
			this.labelDescription.BackColor = Color.Transparent;
			this.labelDescription.Font = new Font("Verdana", 7f);
			this.labelDescription.ImeMode = ImeMode.NoControl;
			this.labelDescription.Location = new Point(8, 24);
			this.labelDescription.Name = "labelDescription";
			this.labelDescription.Size = new Size(466, 24);
			this.labelDescription.TabIndex = 6;
			this.labelDescription.Text = "Ved 2-3 mdr. besøget besøget skal følgende felter udfyldes.";
			this.buttonCancel.Anchor = (AnchorStyles.Bottom | AnchorStyles.Right);
			this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
			this.buttonCancel.DialogResult = DialogResult.Cancel;
			this.buttonCancel.ImeMode = ImeMode.NoControl;
			this.buttonCancel.Location = new Point(385, 283);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new Size(88, 20);
			this.buttonCancel.TabIndex = 400;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			this.buttonOk.Anchor = (AnchorStyles.Bottom | AnchorStyles.Right);
			this.buttonOk.BackColor = Color.FromArgb(230, 248, 227);
			this.buttonOk.DialogResult = DialogResult.OK;
			this.buttonOk.ImeMode = ImeMode.NoControl;
			this.buttonOk.Location = new Point(289, 283);
			this.buttonOk.Name = "buttonOk";
			this.buttonOk.Size = new Size(88, 20);
			this.buttonOk.TabIndex = 300;
			this.buttonOk.Text = "&Gem";
			this.buttonOk.UseVisualStyleBackColor = false;
			this.groupBoxMental.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.groupBoxMental.BackColor = Color.FromArgb(242, 248, 253);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionReferred);
			this.groupBoxMental.Controls.Add(this.label13);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionOther);
			this.groupBoxMental.Controls.Add(this.label14);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionTroubleFree);
			this.groupBoxMental.Controls.Add(this.label21);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionSleep);
			this.groupBoxMental.Controls.Add(this.label22);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionAnxiety);
			this.groupBoxMental.Controls.Add(this.label24);
			this.groupBoxMental.Controls.Add(this.textBoxMentalConditionComments);
			this.groupBoxMental.Controls.Add(this.label25);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionSad);
			this.groupBoxMental.Controls.Add(this.label26);
			this.groupBoxMental.Controls.Add(this.checkBoxMentalConditionNoComments);
			this.groupBoxMental.Controls.Add(this.label27);
			this.groupBoxMental.Controls.Add(this.groupBoxPanel1);
			this.groupBoxMental.Location = new Point(0, 39);
			this.groupBoxMental.Name = "groupBoxMental";
			this.groupBoxMental.Size = new Size(484, 234);
			this.groupBoxMental.TabIndex = 201;
			this.groupBoxMental.TabStop = false;
			this.groupBoxMental.Text = "Mors psykiske tilstand";
			this.checkBoxMentalConditionReferred.BackColor = Color.Transparent;
			this.checkBoxMentalConditionReferred.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionReferred.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionReferred.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionReferred.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionReferred.Location = new Point(166, 162);
			this.checkBoxMentalConditionReferred.Name = "checkBoxMentalConditionReferred";
			this.checkBoxMentalConditionReferred.Size = new Size(18, 25);
			this.checkBoxMentalConditionReferred.TabIndex = 7;
			this.checkBoxMentalConditionReferred.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionReferred.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label13.AutoSize = true;
			this.label13.BackColor = Color.Transparent;
			this.label13.Font = new Font("Verdana", 7f);
			this.label13.ImeMode = ImeMode.NoControl;
			this.label13.Location = new Point(7, 166);
			this.label13.Name = "label13";
			this.label13.Size = new Size(46, 12);
			this.label13.TabIndex = 106;
			this.label13.Text = "Henvist";
			this.label13.TextAlign = ContentAlignment.MiddleCenter;
			this.checkBoxMentalConditionOther.BackColor = Color.Transparent;
			this.checkBoxMentalConditionOther.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionOther.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionOther.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionOther.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionOther.Location = new Point(166, 140);
			this.checkBoxMentalConditionOther.Name = "checkBoxMentalConditionOther";
			this.checkBoxMentalConditionOther.Size = new Size(18, 25);
			this.checkBoxMentalConditionOther.TabIndex = 6;
			this.checkBoxMentalConditionOther.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label14.AutoSize = true;
			this.label14.BackColor = Color.Transparent;
			this.label14.Font = new Font("Verdana", 7f);
			this.label14.ImeMode = ImeMode.NoControl;
			this.label14.Location = new Point(7, 144);
			this.label14.Name = "label14";
			this.label14.Size = new Size(37, 12);
			this.label14.TabIndex = 104;
			this.label14.Text = "Andet";
			this.label14.TextAlign = ContentAlignment.MiddleCenter;
			this.checkBoxMentalConditionTroubleFree.BackColor = Color.Transparent;
			this.checkBoxMentalConditionTroubleFree.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionTroubleFree.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionTroubleFree.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionTroubleFree.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionTroubleFree.Location = new Point(166, 117);
			this.checkBoxMentalConditionTroubleFree.Name = "checkBoxMentalConditionTroubleFree";
			this.checkBoxMentalConditionTroubleFree.Size = new Size(18, 25);
			this.checkBoxMentalConditionTroubleFree.TabIndex = 5;
			this.checkBoxMentalConditionTroubleFree.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionTroubleFree.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label21.AutoSize = true;
			this.label21.BackColor = Color.Transparent;
			this.label21.Font = new Font("Verdana", 7f);
			this.label21.ImeMode = ImeMode.NoControl;
			this.label21.Location = new Point(7, 122);
			this.label21.Name = "label21";
			this.label21.Size = new Size(77, 12);
			this.label21.TabIndex = 90;
			this.label21.Text = "\"Problemløs\"";
			this.label21.TextAlign = ContentAlignment.MiddleCenter;
			this.checkBoxMentalConditionSleep.BackColor = Color.Transparent;
			this.checkBoxMentalConditionSleep.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionSleep.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionSleep.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionSleep.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionSleep.Location = new Point(166, 96);
			this.checkBoxMentalConditionSleep.Name = "checkBoxMentalConditionSleep";
			this.checkBoxMentalConditionSleep.Size = new Size(18, 25);
			this.checkBoxMentalConditionSleep.TabIndex = 4;
			this.checkBoxMentalConditionSleep.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionSleep.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label22.AutoSize = true;
			this.label22.BackColor = Color.Transparent;
			this.label22.Font = new Font("Verdana", 7f);
			this.label22.ImeMode = ImeMode.NoControl;
			this.label22.Location = new Point(7, 101);
			this.label22.Name = "label22";
			this.label22.Size = new Size(89, 12);
			this.label22.TabIndex = 88;
			this.label22.Text = "Søvnproblemer";
			this.label22.TextAlign = ContentAlignment.MiddleCenter;
			this.checkBoxMentalConditionAnxiety.BackColor = Color.Transparent;
			this.checkBoxMentalConditionAnxiety.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionAnxiety.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionAnxiety.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionAnxiety.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionAnxiety.Location = new Point(166, 75);
			this.checkBoxMentalConditionAnxiety.Name = "checkBoxMentalConditionAnxiety";
			this.checkBoxMentalConditionAnxiety.Size = new Size(18, 25);
			this.checkBoxMentalConditionAnxiety.TabIndex = 3;
			this.checkBoxMentalConditionAnxiety.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionAnxiety.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label24.AutoSize = true;
			this.label24.BackColor = Color.Transparent;
			this.label24.Font = new Font("Verdana", 7f);
			this.label24.ImeMode = ImeMode.NoControl;
			this.label24.Location = new Point(7, 80);
			this.label24.Name = "label24";
			this.label24.Size = new Size(36, 12);
			this.label24.TabIndex = 86;
			this.label24.Text = "Angst";
			this.label24.TextAlign = ContentAlignment.MiddleCenter;
			this.textBoxMentalConditionComments.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			this.textBoxMentalConditionComments.Font = new Font("Verdana", 7f);
			this.textBoxMentalConditionComments.ForeColor = Color.FromArgb(0, 0, 0);
			this.textBoxMentalConditionComments.Location = new Point(102, 207);
			this.textBoxMentalConditionComments.MaxLength = 255;
			this.textBoxMentalConditionComments.Name = "textBoxMentalConditionComments";
			this.textBoxMentalConditionComments.Size = new Size(370, 19);
			this.textBoxMentalConditionComments.TabIndex = 8;
			this.label25.BackColor = Color.Transparent;
			this.label25.Font = new Font("Verdana", 7f);
			this.label25.ForeColor = Color.Black;
			this.label25.ImeMode = ImeMode.NoControl;
			this.label25.Location = new Point(7, 209);
			this.label25.Name = "label25";
			this.label25.Size = new Size(134, 33);
			this.label25.TabIndex = 84;
			this.label25.Text = "Bemærkninger";
			this.checkBoxMentalConditionSad.BackColor = Color.Transparent;
			this.checkBoxMentalConditionSad.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionSad.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionSad.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionSad.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionSad.Location = new Point(166, 55);
			this.checkBoxMentalConditionSad.Name = "checkBoxMentalConditionSad";
			this.checkBoxMentalConditionSad.Size = new Size(18, 25);
			this.checkBoxMentalConditionSad.TabIndex = 2;
			this.checkBoxMentalConditionSad.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.label26.AutoSize = true;
			this.label26.BackColor = Color.Transparent;
			this.label26.Font = new Font("Verdana", 7f);
			this.label26.ImeMode = ImeMode.NoControl;
			this.label26.Location = new Point(7, 60);
			this.label26.Name = "label26";
			this.label26.Size = new Size(89, 12);
			this.label26.TabIndex = 82;
			this.label26.Text = "Ked af det/trist";
			this.label26.TextAlign = ContentAlignment.MiddleCenter;
			this.checkBoxMentalConditionNoComments.BackColor = Color.Transparent;
			this.checkBoxMentalConditionNoComments.FlatStyle = FlatStyle.Flat;
			this.checkBoxMentalConditionNoComments.Font = new Font("Verdana", 7f);
			this.checkBoxMentalConditionNoComments.ForeColor = Color.FromArgb(0, 0, 0);
			this.checkBoxMentalConditionNoComments.ImeMode = ImeMode.NoControl;
			this.checkBoxMentalConditionNoComments.Location = new Point(166, 20);
			this.checkBoxMentalConditionNoComments.Name = "checkBoxMentalConditionNoComments";
			this.checkBoxMentalConditionNoComments.Size = new Size(18, 25);
			this.checkBoxMentalConditionNoComments.TabIndex = 1;
			this.checkBoxMentalConditionNoComments.UseVisualStyleBackColor = false;
			this.checkBoxMentalConditionNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			this.checkBoxMentalConditionNoComments.CheckedChanged += new EventHandler(this.checkBoxMotherMentalConditionNoComments_CheckedChanged);
			this.label27.AutoSize = true;
			this.label27.BackColor = Color.Transparent;
			this.label27.Font = new Font("Verdana", 7f);
			this.label27.ImeMode = ImeMode.NoControl;
			this.label27.Location = new Point(7, 25);
			this.label27.Name = "label27";
			this.label27.Size = new Size(123, 12);
			this.label27.TabIndex = 80;
			this.label27.Text = "Ingen bemærkninger";
			this.label27.TextAlign = ContentAlignment.MiddleCenter;
			this.groupBoxPanel1.BackColor = Color.Transparent;
			this.groupBoxPanel1.Font = new Font("Verdana", 8f);
			this.groupBoxPanel1.Location = new Point(12, 396);
			this.groupBoxPanel1.Name = "groupBoxPanel1";
			this.groupBoxPanel1.Size = new Size(104, 64);
			this.groupBoxPanel1.TabIndex = 79;
			this.AcceptButton = this.buttonOk;
			base.AutoScaleBaseSize = new Size(5, 13);
			this.BackColor = Color.White;
			this.CancelButton = this.buttonCancel;
			base.ClientSize = new Size(484, 311);
			base.Controls.Add(this.groupBoxMental);
			base.Controls.Add(this.buttonOk);
			base.Controls.Add(this.buttonCancel);
			base.Controls.Add(this.labelDescription);
			base.Controls.Add(this.labelHeadline);
			base.Name = "FormTwoMonthVisitParentWellfareMentalMotherPopup";
			this.Text = "Forældretrivsel";
			this.groupBoxMental.ResumeLayout(false);
			this.groupBoxMental.PerformLayout();
			base.ResumeLayout(false);
		}
	}
}
