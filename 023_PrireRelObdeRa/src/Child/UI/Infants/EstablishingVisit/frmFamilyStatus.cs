/*
 * Shows a modal dialog that loads a child's details record by the child's id and displays the
 * family answers as yes/no controls, a free-text "others" field and a passive-smoking choice, then
 * writes them back on save. The constructor fetches the record before building the controls, and
 * Init rejects a missing record before fillGUI copies its values into the controls. On save,
 * IsValid must pass before fillDataObj copies the controls back into the shared record and the
 * data manager's Update result replaces it. The "others" text box is enabled only while "lives
 * with others" is yes.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
	public class frmFamilyStatus : Form
	{
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivingWithBothParents;
		internal PrireRel.ObdeRa.Controls.Label label15;
		internal PrireRel.ObdeRa.Controls.Label label14;
		internal PrireRel.ObdeRa.Controls.Label label13;
		internal PrireRel.ObdeRa.Controls.Label labelLivesWithParents;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxFamilyStatusOther;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivesWithMother;
		private System.Windows.Forms.Label label1;
		internal System.Windows.Forms.Panel panelButtons;
		public PrireRel.ObdeRa.Controls.Button buttonCreateClassSave;
		public PrireRel.ObdeRa.Controls.Button buttonCreateClassCancel;
		internal PrireRel.ObdeRa.Controls.Label label2;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivesPartTime;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildrenOfDifferentMarriages;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.ErrorProvider errorProvider1;
		internal PrireRel.ObdeRa.Controls.Label label3;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesWithFather;
		internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoLivesWithOthers;
		internal PrireRel.ObdeRa.Controls.Label label4;
		internal PrireRel.ObdeRa.Controls.Label labelValidation;
		internal PrireRel.ObdeRa.Controls.Label label92;
		private PrireRel.ObdeRa.Controls.Choice choiceExposedSecondHandSmokingZero;
		/// <summary>
		/// The one record this dialog edits; fillGUI reads it, fillDataObj writes it, and
		/// Save_Changes swaps in the object that Update returns.
		/// </summary>
		private ChildDetailsObject childDetailsObject;

		public frmFamilyStatus(ChildObject obj)
		{
			this.StartPosition = FormStartPosition.CenterParent;
            this.ShowInTaskbar = false;

			// The `as` cast yields null both when nothing is found and when the result is not a
			// ChildDetailsObject, and Init turns either case into an exception.
			childDetailsObject = DataManagerFactory.ChildDetailsDataManager.GetObjectByID( obj.ChildId.ToString() ) as ChildDetailsObject;
			InitializeComponent();

            // Init must run after InitializeComponent because fillGUI writes into controls created
            // there.
            Init();
		}

		/// <summary>
		/// The components container owns errorProvider1, so disposing it also releases the error
		/// provider.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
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
            this.components = new System.ComponentModel.Container();
            this.CheckBoxYesNoLivesPartTime = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoLivingWithBothParents = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.labelLivesWithParents = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxFamilyStatusOther = new PrireRel.ObdeRa.Controls.TextBox();
            this.CheckBoxYesNoLivesWithMother = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoChildrenOfDifferentMarriages = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label1 = new System.Windows.Forms.Label();
            this.panelButtons = new System.Windows.Forms.Panel();
            this.buttonCreateClassSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateClassCancel = new PrireRel.ObdeRa.Controls.Button();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.checkBoxYesNoLivesWithFather = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.checkBoxYesNoLivesWithOthers = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.labelValidation = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.label92 = new PrireRel.ObdeRa.Controls.Label();
            this.choiceExposedSecondHandSmokingZero = new PrireRel.ObdeRa.Controls.Choice();
            this.panelButtons.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // CheckBoxYesNoLivesPartTime
            // 
            this.errorProvider1.SetIconAlignment(this.CheckBoxYesNoLivesPartTime, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.CheckBoxYesNoLivesPartTime.Location = new System.Drawing.Point(307, 134);
            this.CheckBoxYesNoLivesPartTime.Name = "CheckBoxYesNoLivesPartTime";
            this.CheckBoxYesNoLivesPartTime.NullableBoolean = null;
            this.CheckBoxYesNoLivesPartTime.NullableValue = null;
            this.CheckBoxYesNoLivesPartTime.Size = new System.Drawing.Size(106, 28);
            this.CheckBoxYesNoLivesPartTime.TabIndex = 3;
            this.CheckBoxYesNoLivesPartTime.UseMorFarLabels = false;
            this.CheckBoxYesNoLivesPartTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoLivingWithBothParents
            // 
            this.CheckBoxYesNoLivingWithBothParents.BackColor = System.Drawing.Color.White;
            this.errorProvider1.SetIconAlignment(this.CheckBoxYesNoLivingWithBothParents, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.CheckBoxYesNoLivingWithBothParents.Location = new System.Drawing.Point(307, 61);
            this.CheckBoxYesNoLivingWithBothParents.Name = "CheckBoxYesNoLivingWithBothParents";
            this.CheckBoxYesNoLivingWithBothParents.NullableBoolean = null;
            this.CheckBoxYesNoLivingWithBothParents.NullableValue = null;
            this.CheckBoxYesNoLivingWithBothParents.Size = new System.Drawing.Size(115, 19);
            this.CheckBoxYesNoLivingWithBothParents.TabIndex = 0;
            this.CheckBoxYesNoLivingWithBothParents.UseMorFarLabels = false;
            this.CheckBoxYesNoLivingWithBothParents.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label15
            // 
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.Font = new System.Drawing.Font("Verdana", 7F);
            this.label15.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label15.Location = new System.Drawing.Point(10, 136);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(249, 19);
            this.label15.TabIndex = 8;
            this.label15.Text = "Bor hos mor/far på skift";
            // 
            // label14
            // 
            this.label14.BackColor = System.Drawing.Color.Transparent;
            this.label14.Font = new System.Drawing.Font("Verdana", 7F);
            this.label14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label14.Location = new System.Drawing.Point(10, 227);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(249, 19);
            this.label14.TabIndex = 6;
            this.label14.Text = "Sammenbragt familie";
            // 
            // label13
            // 
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.Font = new System.Drawing.Font("Verdana", 7F);
            this.label13.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label13.Location = new System.Drawing.Point(10, 88);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(241, 18);
            this.label13.TabIndex = 4;
            this.label13.Text = "Bor hos mor";
            // 
            // labelLivesWithParents
            // 
            this.labelLivesWithParents.BackColor = System.Drawing.Color.Transparent;
            this.labelLivesWithParents.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLivesWithParents.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLivesWithParents.Location = new System.Drawing.Point(10, 65);
            this.labelLivesWithParents.Name = "labelLivesWithParents";
            this.labelLivesWithParents.Size = new System.Drawing.Size(249, 18);
            this.labelLivesWithParents.TabIndex = 2;
            this.labelLivesWithParents.Text = "Bor med begge forældre";
            // 
            // textBoxFamilyStatusOther
            // 
            this.textBoxFamilyStatusOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxFamilyStatusOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxFamilyStatusOther.Location = new System.Drawing.Point(317, 190);
            this.textBoxFamilyStatusOther.MaxLength = 255;
            this.textBoxFamilyStatusOther.Name = "textBoxFamilyStatusOther";
            this.textBoxFamilyStatusOther.Size = new System.Drawing.Size(96, 22);
            this.textBoxFamilyStatusOther.TabIndex = 5;
            // 
            // CheckBoxYesNoLivesWithMother
            // 
            this.errorProvider1.SetIconAlignment(this.CheckBoxYesNoLivesWithMother, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.CheckBoxYesNoLivesWithMother.Location = new System.Drawing.Point(307, 84);
            this.CheckBoxYesNoLivesWithMother.Name = "CheckBoxYesNoLivesWithMother";
            this.CheckBoxYesNoLivesWithMother.NullableBoolean = null;
            this.CheckBoxYesNoLivesWithMother.NullableValue = null;
            this.CheckBoxYesNoLivesWithMother.Size = new System.Drawing.Size(115, 28);
            this.CheckBoxYesNoLivesWithMother.TabIndex = 1;
            this.CheckBoxYesNoLivesWithMother.UseMorFarLabels = false;
            this.CheckBoxYesNoLivesWithMother.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // CheckBoxYesNoChildrenOfDifferentMarriages
            // 
            this.errorProvider1.SetIconAlignment(this.CheckBoxYesNoChildrenOfDifferentMarriages, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.CheckBoxYesNoChildrenOfDifferentMarriages.Location = new System.Drawing.Point(307, 223);
            this.CheckBoxYesNoChildrenOfDifferentMarriages.Name = "CheckBoxYesNoChildrenOfDifferentMarriages";
            this.CheckBoxYesNoChildrenOfDifferentMarriages.NullableBoolean = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriages.NullableValue = null;
            this.CheckBoxYesNoChildrenOfDifferentMarriages.Size = new System.Drawing.Size(115, 27);
            this.CheckBoxYesNoChildrenOfDifferentMarriages.TabIndex = 6;
            this.CheckBoxYesNoChildrenOfDifferentMarriages.UseMorFarLabels = false;
            this.CheckBoxYesNoChildrenOfDifferentMarriages.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(433, 18);
            this.label1.TabIndex = 0;
            this.label1.Text = "Familie og forholdsstatus ved etableringsbesøget";
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.buttonCreateClassSave);
            this.panelButtons.Controls.Add(this.buttonCreateClassCancel);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 315);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(433, 45);
            this.panelButtons.TabIndex = 12;
            // 
            // buttonCreateClassSave
            // 
            this.buttonCreateClassSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateClassSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateClassSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateClassSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateClassSave.Location = new System.Drawing.Point(209, 10);
            this.buttonCreateClassSave.Name = "buttonCreateClassSave";
            this.buttonCreateClassSave.Size = new System.Drawing.Size(96, 20);
            this.buttonCreateClassSave.TabIndex = 0;
            this.buttonCreateClassSave.Text = "&Gem";
            this.buttonCreateClassSave.UseVisualStyleBackColor = false;
            this.buttonCreateClassSave.Click += new System.EventHandler(this.Save_Changes);
            // 
            // buttonCreateClassCancel
            // 
            this.buttonCreateClassCancel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateClassCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateClassCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCreateClassCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateClassCancel.Location = new System.Drawing.Point(317, 10);
            this.buttonCreateClassCancel.Name = "buttonCreateClassCancel";
            this.buttonCreateClassCancel.Size = new System.Drawing.Size(96, 20);
            this.buttonCreateClassCancel.TabIndex = 1;
            this.buttonCreateClassCancel.Text = "&Annuller";
            this.buttonCreateClassCancel.UseVisualStyleBackColor = false;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(10, 28);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(412, 37);
            this.label2.TabIndex = 1;
            this.label2.Text = "Ved etableringsbesøget skal følgende felter udfyldes.";
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // checkBoxYesNoLivesWithFather
            // 
            this.errorProvider1.SetIconAlignment(this.checkBoxYesNoLivesWithFather, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.checkBoxYesNoLivesWithFather.Location = new System.Drawing.Point(307, 108);
            this.checkBoxYesNoLivesWithFather.Name = "checkBoxYesNoLivesWithFather";
            this.checkBoxYesNoLivesWithFather.NullableBoolean = null;
            this.checkBoxYesNoLivesWithFather.NullableValue = null;
            this.checkBoxYesNoLivesWithFather.Size = new System.Drawing.Size(115, 28);
            this.checkBoxYesNoLivesWithFather.TabIndex = 2;
            this.checkBoxYesNoLivesWithFather.UseMorFarLabels = false;
            this.checkBoxYesNoLivesWithFather.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxYesNoLivesWithOthers
            // 
            this.errorProvider1.SetIconAlignment(this.checkBoxYesNoLivesWithOthers, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);
            this.checkBoxYesNoLivesWithOthers.Location = new System.Drawing.Point(307, 158);
            this.checkBoxYesNoLivesWithOthers.Name = "checkBoxYesNoLivesWithOthers";
            this.checkBoxYesNoLivesWithOthers.NullableBoolean = null;
            this.checkBoxYesNoLivesWithOthers.NullableValue = null;
            this.checkBoxYesNoLivesWithOthers.Size = new System.Drawing.Size(106, 28);
            this.checkBoxYesNoLivesWithOthers.TabIndex = 4;
            this.checkBoxYesNoLivesWithOthers.UseMorFarLabels = false;
            this.checkBoxYesNoLivesWithOthers.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxYesNoLivesWithOthers.ValueChanged += new System.EventHandler(checkBoxYesNoLivesWithOthers_ValueChanged);
            // 
            // labelValidation
            // 
            this.labelValidation.BackColor = System.Drawing.Color.Transparent;
            this.labelValidation.Font = new System.Drawing.Font("Verdana", 7F);
            this.errorProvider1.SetIconAlignment(this.labelValidation, System.Windows.Forms.ErrorIconAlignment.MiddleLeft);            
            this.labelValidation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidation.Location = new System.Drawing.Point(332, 45);
            this.labelValidation.Name = "labelValidation";
            this.labelValidation.Size = new System.Drawing.Size(33, 18);
            this.labelValidation.TabIndex = 501;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(10, 111);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(241, 18);
            this.label3.TabIndex = 13;
            this.label3.Text = "Bor hos far";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(10, 165);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(249, 18);
            this.label4.TabIndex = 14;
            this.label4.Text = "Bor hos andre";
            // 
            // label92
            // 
            this.label92.BackColor = System.Drawing.Color.Transparent;
            this.label92.Font = new System.Drawing.Font("Verdana", 7F);
            this.label92.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label92.Location = new System.Drawing.Point(10, 250);
            this.label92.Name = "label92";
            this.label92.Size = new System.Drawing.Size(290, 45);
            this.label92.TabIndex = 502;
            this.label92.Text = "Udsat for passiv rygning i hjemmet";
            // 
            // choiceExposedSecondHandSmokingZero
            // 
            this.choiceExposedSecondHandSmokingZero.AutoSize = true;
            this.choiceExposedSecondHandSmokingZero.BackColor = System.Drawing.Color.White;
            this.choiceExposedSecondHandSmokingZero.Choice1Label = "Ja                ";
            this.choiceExposedSecondHandSmokingZero.Choice2Label = "Nej";
            this.choiceExposedSecondHandSmokingZero.Choice3Label = "Ved ikke";
            this.choiceExposedSecondHandSmokingZero.Choice4Label = " ";
            this.choiceExposedSecondHandSmokingZero.Location = new System.Drawing.Point(315, 250);
            this.choiceExposedSecondHandSmokingZero.Name = "choiceExposedSecondHandSmokingZero";
            this.choiceExposedSecondHandSmokingZero.Size = new System.Drawing.Size(80, 56);
            this.choiceExposedSecondHandSmokingZero.TabIndex = 503;
            this.choiceExposedSecondHandSmokingZero.Value = null;
            // 
            // frmFamilyStatus
            // 
            this.AcceptButton = this.buttonCreateClassSave;
            this.AutoScaleBaseSize = new System.Drawing.Size(6, 15);
            this.BackColor = System.Drawing.Color.White;
            this.CancelButton = this.buttonCreateClassCancel;
            this.ClientSize = new System.Drawing.Size(433, 360);
            this.Controls.Add(this.label92);
            this.Controls.Add(this.choiceExposedSecondHandSmokingZero);
            this.Controls.Add(this.labelValidation);
            this.Controls.Add(this.checkBoxYesNoLivesWithOthers);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.checkBoxYesNoLivesWithFather);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.CheckBoxYesNoLivesPartTime);
            this.Controls.Add(this.CheckBoxYesNoLivingWithBothParents);
            this.Controls.Add(this.label15);
            this.Controls.Add(this.label14);
            this.Controls.Add(this.label13);
            this.Controls.Add(this.labelLivesWithParents);
            this.Controls.Add(this.textBoxFamilyStatusOther);
            this.Controls.Add(this.CheckBoxYesNoLivesWithMother);
            this.Controls.Add(this.CheckBoxYesNoChildrenOfDifferentMarriages);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmFamilyStatus";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Familie og forholdsstatus";
            this.panelButtons.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
		}
		#endregion

		private void Init()
		{
            if (childDetailsObject == null)
            {
                // This is thrown from the constructor, so a caller gets no form at all when the
                // record is missing.
                throw new Exception("Der mangler et gyldigt 'Child' objekt");
            }

            fillGUI();
		}

        private void Save_Changes( object sender, EventArgs e )
		{
			if( IsValid() )
			{
				fillDataObj();

                // The field now holds the object that Update returned, not the one that was passed
                // in.
                childDetailsObject = DataManagerFactory.ChildDetailsDataManager.Update(childDetailsObject) as ChildDetailsObject;

				// On a form shown with ShowDialog, setting OK closes it and reports success to the
				// caller.
				DialogResult = DialogResult.OK;
			}
			else
			{
				// None keeps the dialog open so the user can correct the input while the error
				// icon stays visible.
				DialogResult = DialogResult.None;
			}
		}

		private bool IsValid()
		{
			// At least one of the five residence answers must be yes; the empty branch just falls
			// through to the next check.
			if (CheckBoxYesNoLivingWithBothParents.NullableValue == choices.yes
				|| CheckBoxYesNoLivesWithMother.NullableValue == choices.yes
				|| checkBoxYesNoLivesWithFather.NullableValue == choices.yes
				|| CheckBoxYesNoLivesPartTime.NullableValue == choices.yes
				|| checkBoxYesNoLivesWithOthers.NullableValue == choices.yes )
			{

			}
			else
			{
				// Both checks report on the same labelValidation icon, so only the first failing
				// message is shown, and the residence check comes first.
				errorProvider1.SetError(labelValidation, "Der skal vælges 'ja' til hvor barnet bor.");
				return false;
			}

			// Any picked option counts, including "Ved ikke"; only an unanswered choice with a
			// null Value fails.
			if (!choiceExposedSecondHandSmokingZero.Value.HasValue)
			{
				errorProvider1.SetError(labelValidation, "Der skal tages stilling til passiv rygning i hjemmet.");
				return false;
			}

			// An empty message removes the error icon left by an earlier failed save.
			errorProvider1.SetError(labelValidation, "");
			return true;
		}

        private void fillGUI()
		{
            CheckBoxYesNoLivingWithBothParents.NullableValue = childDetailsObject.LivingWithBothParentsZero;
            CheckBoxYesNoLivesWithMother.NullableValue = childDetailsObject.LivingWithMotherZero;
            checkBoxYesNoLivesWithFather.NullableValue = childDetailsObject.LivingWithFatherZero;
            CheckBoxYesNoLivesPartTime.NullableValue = childDetailsObject.LivingWithBothParentsPartTimeZero;

            checkBoxYesNoLivesWithOthers.NullableValue = childDetailsObject.LivingWithOthersZero;
            // The stored description is shown only when "others" is yes; otherwise the box starts
            // empty and disabled, the same state the change handler sets.
            if (childDetailsObject.LivingWithOthersZero == choices.yes)
            {
                textBoxFamilyStatusOther.Text = childDetailsObject.LivingWithOthersDescriptionZero;
                textBoxFamilyStatusOther.Enabled = true;
            }
            else
            {
                textBoxFamilyStatusOther.Text = "";
                textBoxFamilyStatusOther.Enabled = false;
            }
            CheckBoxYesNoChildrenOfDifferentMarriages.NullableValue = childDetailsObject.ChildOfDifferentMarriageZero;
			choiceExposedSecondHandSmokingZero.Value = childDetailsObject.RiskFactorPassiveSmokingZero;
		}

        private void fillDataObj()
		{
            childDetailsObject.LivingWithBothParentsZero = CheckBoxYesNoLivingWithBothParents.Value;
            childDetailsObject.LivingWithMotherZero = CheckBoxYesNoLivesWithMother.NullableValue;
            childDetailsObject.LivingWithFatherZero = checkBoxYesNoLivesWithFather.NullableValue;
            childDetailsObject.LivingWithBothParentsPartTimeZero = CheckBoxYesNoLivesPartTime.NullableValue;

            childDetailsObject.LivingWithOthersZero = checkBoxYesNoLivesWithOthers.NullableValue;
            // The description is stored only alongside a yes; any other answer saves an empty
            // string, so leftover text is never kept.
            if (childDetailsObject.LivingWithOthersZero == choices.yes)
            {
                childDetailsObject.LivingWithOthersDescriptionZero = textBoxFamilyStatusOther.Text;
            }
            else
            {
                childDetailsObject.LivingWithOthersDescriptionZero = "";
            }

            childDetailsObject.ChildOfDifferentMarriageZero = CheckBoxYesNoChildrenOfDifferentMarriages.NullableValue;
            childDetailsObject.RiskFactorPassiveSmokingZero = choiceExposedSecondHandSmokingZero.Value;
		}

        /// <summary>
        /// Enables the "Others description" textbox when "Lives with others" is yes; otherwise clears and disables it.
        /// </summary>
		private void checkBoxYesNoLivesWithOthers_ValueChanged(object sender, EventArgs e)
        {
            if (checkBoxYesNoLivesWithOthers.NullableValue == choices.yes)
            {
                textBoxFamilyStatusOther.Enabled = true;
            }
            else
            {
                // Clearing as well as disabling means that switching back to yes starts from an
                // empty box.
                textBoxFamilyStatusOther.Text = "";
                textBoxFamilyStatusOther.Enabled = false;
            }
        }
    }
}
