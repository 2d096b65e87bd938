/*
 * A modal dialog for entering or editing one growth measurement: date, weight, height, head
 * circumference, note and a referral flag. The parameterless constructor gives a blank form dated
 * today. The wrapper constructor loads an existing record, locks the person list to that one
 * person, and turns off the child-only fields for anyone who is not a ChildObject. Each number box
 * rejects unparseable text as focus leaves it; OK then runs validateForm before closing, and
 * OnClosing can still refuse the OK close once the journal entry's edit window has passed.
 * FillGrowthObject copies the controls back into a growth object.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

using System.ComponentModel;
using log4net;
using System.Reflection;


using PrireRel.ObdeRa.Framework;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.GrowthChart;


namespace PrireRel.ObdeRa.Child.UI.GrowthChart
{
    public class FormGrowthRecordDetails : System.Windows.Forms.Form
	{
        private PrireRel.ObdeRa.Controls.Button buttonOK;
		private PrireRel.ObdeRa.Controls.Button buttonCancel;
		private PrireRel.ObdeRa.Controls.Label label1;
		private PrireRel.ObdeRa.Controls.Label label2;
		private PrireRel.ObdeRa.Controls.Label label3;
        /// <summary>
        /// Internal, so code in the same assembly can read or preset these controls directly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxWeight;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHeight;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxNote;
        private PrireRel.ObdeRa.Controls.Label label5;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerMeasuredDate;
        private PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHeadCircumference;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxReferral;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSaveRegInCont;

        /// <summary>
        /// One logger for the type, used by the text box validation handlers.
        /// </summary>
        private static readonly ILog log =
			LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		private PrireRel.ObdeRa.Controls.Label labelPerson;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPerson;
        /// <summary>
        /// Documented time of the journal entry behind the edited record. It stays null for a new
        /// record or when the entry has none, and then OnClosing never blocks the save.
        /// </summary>
        DateTime? originalSave;
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Builds a blank entry form dated today, with the numeric validation handler attached to
        /// the weight, height and head circumference boxes.
        /// </summary>
        public FormGrowthRecordDetails()
		{
			InitializeComponent();
            this.dateTimePickerMeasuredDate.Value = System.DateTime.Today;
            System.ComponentModel.CancelEventHandler validator = new CancelEventHandler(textBox_Validating);
            this.textBoxHeight.Validating += validator;
            this.textBoxWeight.Validating += validator;
            this.textBoxHeadCircumference.Validating += validator;

            StartPosition = FormStartPosition.CenterParent;

            FormBorderStyle = FormBorderStyle.FixedDialog;
		}


        /// <summary>
        /// Edit mode: fills the controls from the wrapped record and fixes the person to the
        /// wrapper's person.
        /// </summary>
        public FormGrowthRecordDetails(JournalSchemaGrowthChartDataObjectWrapper wrapper, int childId):this()
		{

            // Read before any field is copied. It is only used by OnClosing to decide whether an
            // OK close is still allowed.
            originalSave = wrapper.JournalSchemaGrowthChartDataObject.Course.getJournalEntryObject().DiagnosisStatusDocumented;


            PrireRel.ObdeRa.Child.BM.GrowthChart.JournalSchemaGrowthChartDataObject growth = wrapper.JournalSchemaGrowthChartDataObject;

            this.dateTimePickerMeasuredDate.Value = growth.MeassurementDate;
            // ToString here and double.Parse in validateForm and FillGrowthObject both use the
            // current culture, so a loaded value parses back unchanged.
            this.textBoxWeight.Text  = growth.WeightInKg.ToString();
            this.textBoxHeight.Text = growth.HeightInCm.ToString();
            this.textBoxNote.Text = growth.Note;
            this.checkBoxReferral.Checked = growth.Referral;

            PrireRel.Interfaces.IPerson person = wrapper.Person;
            // The combo is disabled before its only item is selected, so
            // comboBoxPerson_SelectedIndexChanged does nothing and the enabled states set below
            // are kept.
            this.comboBoxPerson.Enabled = false;
            this.comboBoxPerson.Items.Add(GrowthChartPersonWrapper.GenerateNiceName(person, wrapper.ParentType));
            this.comboBoxPerson.SelectedIndex = 0;


            if (person is ChildObject)
            {
                this.textBoxHeadCircumference.Text = growth.HeadCircumference.ToString();
            }
            else
            {
                // Disabled fields are skipped by validateForm and FillGrowthObject, so a non-child
                // record keeps its stored head circumference and referral values.
                this.textBoxHeadCircumference.Enabled = false;
                this.checkBoxReferral.Enabled = false;
                this.checkBoxSaveRegInCont.Enabled = false;
            }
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


		
		// Required method for Designer support - do not modify
		// the contents of this method with the code editor.


		#region Designer

		private void InitializeComponent()
		{
			this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.textBoxWeight = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxHeight = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxNote = new PrireRel.ObdeRa.Controls.TextBox();
			this.dateTimePickerMeasuredDate = new PrireRel.ObdeRa.Controls.DateTimePicker();
			this.label1 = new PrireRel.ObdeRa.Controls.Label();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.label3 = new PrireRel.ObdeRa.Controls.Label();
			this.label5 = new PrireRel.ObdeRa.Controls.Label();
			this.label6 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxHeadCircumference = new PrireRel.ObdeRa.Controls.TextBox();
			this.checkBoxReferral = new PrireRel.ObdeRa.Controls.CheckBox();
			this.checkBoxSaveRegInCont = new PrireRel.ObdeRa.Controls.CheckBox();
			this.labelPerson = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxPerson = new PrireRel.ObdeRa.Controls.ComboBox();
			this.SuspendLayout();
			// 
			// buttonOK
			// 
			this.buttonOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonOK.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonOK.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonOK.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonOK.Location = new System.Drawing.Point(232, 208);
			this.buttonOK.Name = "buttonOK";
			this.buttonOK.Size = new System.Drawing.Size(88, 20);
			this.buttonOK.TabIndex = 14;
			this.buttonOK.Text = "&Gem";
			this.buttonOK.UseVisualStyleBackColor = false;
			this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonCancel.CausesValidation = false;
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.buttonCancel.Location = new System.Drawing.Point(334, 208);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(96, 20);
			this.buttonCancel.TabIndex = 15;
			this.buttonCancel.Text = "&Annuller";
			this.buttonCancel.UseVisualStyleBackColor = false;
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
			// 
			// textBoxWeight
			// 
			this.textBoxWeight.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxWeight.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxWeight.Location = new System.Drawing.Point(153, 57);
			this.textBoxWeight.MaxLength = 9;
			this.textBoxWeight.Name = "textBoxWeight";
			this.textBoxWeight.Size = new System.Drawing.Size(73, 19);
			this.textBoxWeight.TabIndex = 5;
			this.textBoxWeight.Validating += new System.ComponentModel.CancelEventHandler(this.textBox_Validating);
			// 
			// textBoxHeight
			// 
			this.textBoxHeight.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxHeight.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxHeight.Location = new System.Drawing.Point(153, 81);
			this.textBoxHeight.MaxLength = 9;
			this.textBoxHeight.Name = "textBoxHeight";
			this.textBoxHeight.Size = new System.Drawing.Size(73, 19);
			this.textBoxHeight.TabIndex = 7;
			this.textBoxHeight.Validating += new System.ComponentModel.CancelEventHandler(this.textBox_Validating);
			// 
			// textBoxNote
			// 
			this.textBoxNote.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxNote.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxNote.Location = new System.Drawing.Point(153, 129);
			this.textBoxNote.Name = "textBoxNote";
			this.textBoxNote.Size = new System.Drawing.Size(277, 19);
			this.textBoxNote.TabIndex = 11;
			// 
			// dateTimePickerMeasuredDate
			// 
			this.dateTimePickerMeasuredDate.CalendarForeColor = System.Drawing.Color.LightGreen;
			this.dateTimePickerMeasuredDate.CalendarMonthBackground = System.Drawing.Color.White;
			this.dateTimePickerMeasuredDate.CalendarTitleBackColor = System.Drawing.Color.Green;
			this.dateTimePickerMeasuredDate.CalendarTitleForeColor = System.Drawing.Color.Black;
			this.dateTimePickerMeasuredDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
			this.dateTimePickerMeasuredDate.Location = new System.Drawing.Point(153, 32);
			this.dateTimePickerMeasuredDate.Name = "dateTimePickerMeasuredDate";
			this.dateTimePickerMeasuredDate.Size = new System.Drawing.Size(85, 20);
			this.dateTimePickerMeasuredDate.Style = PrireRel.Controls.DateTimePicker.FlatControlStyle.Standard;
			this.dateTimePickerMeasuredDate.TabIndex = 3;
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 7F);
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(8, 60);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(128, 16);
			this.label1.TabIndex = 4;
			this.label1.Text = "Vægt (kg)";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label2.Location = new System.Drawing.Point(8, 84);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(128, 16);
			this.label2.TabIndex = 6;
			this.label2.Text = "Højde (cm)";
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.Font = new System.Drawing.Font("Verdana", 7F);
			this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label3.Location = new System.Drawing.Point(8, 131);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(128, 16);
			this.label3.TabIndex = 10;
			this.label3.Text = "Notat";
			// 
			// label5
			// 
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.Font = new System.Drawing.Font("Verdana", 7F);
			this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label5.Location = new System.Drawing.Point(8, 35);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(128, 16);
			this.label5.TabIndex = 2;
			this.label5.Text = "Vækstdato";
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.Font = new System.Drawing.Font("Verdana", 7F);
			this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label6.Location = new System.Drawing.Point(8, 107);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(128, 16);
			this.label6.TabIndex = 8;
			this.label6.Text = "Hovedomfang (cm)";
			// 
			// textBoxHeadCircumference
			// 
			this.textBoxHeadCircumference.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxHeadCircumference.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxHeadCircumference.Location = new System.Drawing.Point(153, 104);
			this.textBoxHeadCircumference.MaxLength = 9;
			this.textBoxHeadCircumference.Name = "textBoxHeadCircumference";
			this.textBoxHeadCircumference.Size = new System.Drawing.Size(73, 19);
			this.textBoxHeadCircumference.TabIndex = 9;
			this.textBoxHeadCircumference.Validating += new System.ComponentModel.CancelEventHandler(this.textBox_Validating);
			// 
			// checkBoxReferral
			// 
			this.checkBoxReferral.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxReferral.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxReferral.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxReferral.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxReferral.Location = new System.Drawing.Point(8, 154);
			this.checkBoxReferral.Name = "checkBoxReferral";
			this.checkBoxReferral.Size = new System.Drawing.Size(156, 16);
			this.checkBoxReferral.TabIndex = 12;
			this.checkBoxReferral.Text = "Registrering af henvisning";
			this.checkBoxReferral.UseVisualStyleBackColor = false;
			this.checkBoxReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// checkBoxSaveRegInCont
			// 
			this.checkBoxSaveRegInCont.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxSaveRegInCont.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.checkBoxSaveRegInCont.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxSaveRegInCont.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxSaveRegInCont.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxSaveRegInCont.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.checkBoxSaveRegInCont.Location = new System.Drawing.Point(8, 178);
			this.checkBoxSaveRegInCont.Name = "checkBoxSaveRegInCont";
			this.checkBoxSaveRegInCont.Size = new System.Drawing.Size(156, 16);
			this.checkBoxSaveRegInCont.TabIndex = 13;
			this.checkBoxSaveRegInCont.Text = "Gem reg. i kontinuation";
			this.checkBoxSaveRegInCont.UseVisualStyleBackColor = false;
			this.checkBoxSaveRegInCont.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// labelPerson
			// 
			this.labelPerson.BackColor = System.Drawing.Color.Transparent;
			this.labelPerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelPerson.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelPerson.Location = new System.Drawing.Point(8, 9);
			this.labelPerson.Name = "labelPerson";
			this.labelPerson.Size = new System.Drawing.Size(128, 16);
			this.labelPerson.TabIndex = 16;
			this.labelPerson.Text = "Person";
			// 
			// comboBoxPerson
			// 
			this.comboBoxPerson.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.comboBoxPerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxPerson.FormattingEnabled = true;
			this.comboBoxPerson.Location = new System.Drawing.Point(153, 7);
			this.comboBoxPerson.MaxDropDownItems = 25;
			this.comboBoxPerson.Name = "comboBoxPerson";
			this.comboBoxPerson.Size = new System.Drawing.Size(277, 19);
			this.comboBoxPerson.TabIndex = 0;
			this.comboBoxPerson.SelectedIndexChanged += new System.EventHandler(this.comboBoxPerson_SelectedIndexChanged);
			// 
			// FormGrowthRecordDetails
			// 
			this.AcceptButton = this.buttonOK;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(442, 240);
			this.Controls.Add(this.comboBoxPerson);
			this.Controls.Add(this.labelPerson);
			this.Controls.Add(this.checkBoxSaveRegInCont);
			this.Controls.Add(this.checkBoxReferral);
			this.Controls.Add(this.textBoxHeadCircumference);
			this.Controls.Add(this.textBoxNote);
			this.Controls.Add(this.textBoxHeight);
			this.Controls.Add(this.textBoxWeight);
			this.Controls.Add(this.label6);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.dateTimePickerMeasuredDate);
			this.Controls.Add(this.buttonOK);
			this.Controls.Add(this.buttonCancel);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label5);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "FormGrowthRecordDetails";
			this.Text = "Vækst detaljer";
            this.Validating += new System.ComponentModel.CancelEventHandler(this.frmGrowthRecDetails_Validating);
			this.ResumeLayout(false);
			this.PerformLayout();

		}

	
		#endregion

        /// <summary>
        /// Closes with OK only when validateForm passes; otherwise the dialog stays open with the
        /// user's input.
        /// </summary>
        private void buttonOK_Click(object sender, System.EventArgs e)
		{
			if (this.validateForm())
			{
				this.DialogResult = DialogResult.OK;
				this.Close();
			}
		}

        /// <summary>
        /// buttonCancel has CausesValidation off, so this still runs while a number box holds text
        /// that failed to parse.
        /// </summary>
        private void buttonCancel_Click(object sender, System.EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		/// <summary>
		/// Returns false at once for a future date. The other checks all run, and each failing
		/// field shows its own message before false is returned.
		/// </summary>
		private bool validateForm()
		{
			bool retVal = true;
            // Holds the name of the field being parsed, so the catch block can name the box whose
            // text threw.
            string field = "";
            if (retVal)
			{
				try
				{
                    DateTime meassurementDate = this.dateTimePickerMeasuredDate.Value.Date;

                    // Only the date part is compared; a picker value later today still passes.
                    if (meassurementDate > DateTime.Today)
                    {
                        System.Windows.Forms.MessageBox.Show("Datoen for vækstregistreringen kan ikke sættes til en dato i fremtiden (seneste gyldige dato er: " + DateTime.Today.ToString("dd-MM-yyyy") + ")",
                            field,
                            MessageBoxButtons.OK, MessageBoxIcon.Information);
                        return false;

                    }

					double temp;
					
					// Weight is required, and values outside 0 to 120 kg need confirmation. For
					// example, 150 prompts, and answering No fails validation.
					if (this.textBoxWeight.Text!="")
					{
						// get the right value
                        field = "'Vægt'";
                        temp = double.Parse(this.textBoxWeight.Text);
                        if (!(temp <= 120 && temp >= 0))
                            if (System.Windows.Forms.MessageBox.Show("Er du sikker på at vægten er: " + temp + " kg?", "Vægt",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) != DialogResult.Yes)
                                retVal = false;
					}
					else
					{
                        System.Windows.Forms.MessageBox.Show("Du skal udfylde vægten.");
						retVal = false;
					}

					// Height is required; values outside 40 to 200 cm need confirmation.
					if (this.textBoxHeight.Text!="")
					{
						// get the right value
                        field = "'Højde'";
                        temp = double.Parse(this.textBoxHeight.Text);
                        if (!(temp <= 200 && temp >= 40))
                            if (System.Windows.Forms.MessageBox.Show("Er du sikker på at højden er: " + temp + " cm?", "Højde?",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) != DialogResult.Yes)
                                retVal = false;
					}
					else
					{
                        System.Windows.Forms.MessageBox.Show("Du skal udfylde højden.");
						retVal = false;
					}

                    // Head circumference is optional and is checked only while its box is enabled.
                    // Values outside 20 to 65 cm need confirmation.
                    if (this.textBoxHeadCircumference.Enabled && (this.textBoxHeadCircumference.Text != ""))
                    {
						// get the right value
                        field = "'Hovedomfang'";
                        temp = double.Parse(this.textBoxHeadCircumference.Text);
                        if (!(temp <= 65 && temp >= 20))
                            if (System.Windows.Forms.MessageBox.Show("Er du sikker på at hovedomfanget er: " + temp + " cm?", "Hovedomfang",
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) != DialogResult.Yes)
                                retVal = false;
					}
				}
				catch
				{
                    // Reached when double.Parse throws on non-numeric text. Checks after the
                    // failing field are not run.
                    System.Windows.Forms.MessageBox.Show(field + " feltet må ikke indeholde bogstaver eller andre tegn!",
						field, 
						MessageBoxButtons.OK,
						MessageBoxIcon.Warning);
					retVal = false;
				}
			}
			return retVal;
		}

		/// <summary>
		/// Shared handler for the number boxes. Unparseable text cancels the focus change and
		/// selects the text for retyping. Empty text passes here; validateForm then reports a
		/// missing weight or height.
		/// </summary>
		private void textBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			System.Windows.Forms.TextBox tb = (System.Windows.Forms.TextBox)sender;

			if (tb.Text!="")
			{
				// get the right value

				string input = tb.Text;
				
				try
				{
                    log.Debug("Parsing string '" + input + "'");
					double parsedDouble;
					if(!double.TryParse(input, out parsedDouble))
					{
						e.Cancel=true;
						tb.SelectAll();
						tb.Focus();
						return;
					}
				}
				catch (Exception ex)
				{
                    log.Warn("tb validate error", ex);
					e.Cancel=true;
					tb.SelectAll();
					tb.Focus();
				}

			}


		}

        /// <summary>
        /// Form-level validation only logs; the real checks are in validateForm.
        /// </summary>
        private void frmGrowthRecDetails_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            log.Debug("Validating the form.");
        }


        #region Frontend
        /// <summary>
        /// Only acts while the combo is enabled. Just the first entry enables the head
        /// circumference and both check boxes; any later entry disables and clears them.
        /// </summary>
        private void comboBoxPerson_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            if (this.comboBoxPerson.Enabled)
            {
                this.textBoxHeadCircumference.Enabled = (comboBoxPerson.SelectedIndex == 0);
                this.checkBoxReferral.Enabled = (comboBoxPerson.SelectedIndex == 0);
                this.checkBoxSaveRegInCont.Enabled = (comboBoxPerson.SelectedIndex == 0);
                if (comboBoxPerson.SelectedIndex > 0)
                {
                    this.checkBoxReferral.Checked = false;
                    this.checkBoxSaveRegInCont.Checked = false;
                    this.textBoxHeadCircumference.Text = "";
                }
            }
        }


        /// <summary>
        /// Parses without checks, so call it only after validateForm has passed, or double.Parse
        /// may throw.
        /// </summary>
        internal void FillGrowthObject(JournalSchemaGrowthChartDataObject objGrowth)
		{
			// The full picker value is stored, time included, although validateForm compares only
			// the date part.
			objGrowth.MeassurementDate = this.dateTimePickerMeasuredDate.Value;

			objGrowth.WeightInKg = double.Parse(this.textBoxWeight.Text);
			objGrowth.HeightInCm = double.Parse(this.textBoxHeight.Text);

            // Left unchanged when the box is disabled or empty, so a blank field never overwrites
            // a stored value.
            if (this.textBoxHeadCircumference.Enabled && this.textBoxHeadCircumference.Text != "")
			    objGrowth.HeadCircumference = double.Parse(this.textBoxHeadCircumference.Text);
			objGrowth.Note = this.textBoxNote.Text;

            // The referral flag is written only while its check box is enabled.
            if (this.checkBoxReferral.Enabled)
                objGrowth.Referral = this.checkBoxReferral.Checked;
		}

        #endregion Frontend

        /// <summary>
        /// An OK or Yes close is blocked once UIHelper.AllowJournalEdit refuses the stored time.
        /// The close is cancelled, OK is disabled so the user cannot retry, and the result is set
        /// to Cancel so the record is not treated as saved.
        /// </summary>
        protected override void OnClosing(CancelEventArgs e)
        {
            if (this.DialogResult == DialogResult.Yes || this.DialogResult == DialogResult.OK)
            {
                if (originalSave.HasValue && !UIHelper.AllowJournalEdit(originalSave.Value))
                {
                    e.Cancel = true;
                    this.buttonOK.Enabled = false;
                    System.Windows.Forms.MessageBox.Show("De 24 timer er overskredet.");
                    this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
                }
                else
                {
                    base.OnClosing(e);
                }
            }
            else
            {
                base.OnClosing(e);
            }

        }

    }
}
