/*
 * A WinForms edit control for a booking notification template. It loads the template into its
 * inputs, lets the user compose the message from placeholder fields, and shows a live preview with
 * sample values. It then writes the inputs back into the same object. SetDataObject fills the
 * controls and clears HasChanges, and GetDataObject validates them and returns the object, or null
 * when a check fails. The type combo decides which inputs are enabled and which placeholders the
 * field combo and the message box's context menu offer. Any edit in a watched control sets
 * HasChanges.
 */
#region

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.CybeTor.BookingNotificationTemplate.DL;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Data;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

#endregion


namespace PrireRel.CybeTor.Admin.UI.BookingNotificationTemplate
{
    public class BookingNotificationTemplateAdminEditControl : EditableDataObjectControl
    {
        /// <summary>
        /// Template being edited. SetDataObject replaces it, and GetDataObject writes the inputs
        /// into it and returns it.
        /// </summary>
        private BookingNotificationTemplateObject bnot;
        /// <summary>
        /// Clinic whose details fill the preview. It is loaded once in the constructor and stays
        /// null if that lookup throws, in which case CalcPreview uses fixed fallback values.
        /// </summary>
        private ClinicObject clinic;
        private IContainer components;
        internal PrireRel.Controls.Button ButtonAdd;
        internal PrireRel.Controls.Label labelReminderLength;
        internal PrireRel.Controls.Label labelMessageLength;
        internal PrireRel.Controls.ComboBox ComboBoxTemplateFields;
        internal PrireRel.Controls.Label Label6;
        internal PrireRel.Controls.TextBox TextBoxReminderOffset;
        internal PrireRel.Controls.Label Label5;
        internal PrireRel.Controls.TextBox TextBoxReminder;
        internal PrireRel.Controls.TextBox TextBoxMessage;
        internal PrireRel.Controls.RadioButton RadioButtonEmail;
        internal PrireRel.Controls.RadioButton RadioButtonSMS;
        internal PrireRel.Controls.ComboBox ComboBoxStatus;
        internal PrireRel.Controls.Label Label3;
        internal PrireRel.Controls.Label Label1;
        internal PrireRel.Controls.Label Label7;
        private PrireRel.Controls.GroupBox groupBox3;
        private PrireRel.Controls.GroupBox groupBox2;
        private PrireRel.Controls.GroupBox groupBox1;
        internal System.Windows.Forms.ContextMenu contextMenuMain;
        internal System.Windows.Forms.MenuItem menuItemReset;
        internal PrireRel.Controls.ComboBox comboBoxType;
        internal PrireRel.Controls.Label label2;
        internal PrireRel.CybeTor.Controls.GUIWatcher GuiWatcher1;
        private PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.Controls.GroupBoxPanel groupBoxPanel1;
        internal PrireRel.Controls.ComboBox comboBoxSchema;
        internal PrireRel.Controls.Label label4;

        public BookingNotificationTemplateAdminEditControl()
        {
            InitializeComponent();
            // Returns early in the designer, so the data managers and configuration are only
            // touched at run time.
            if (LicenseManager.UsageMode == LicenseUsageMode.Designtime) return;

            DataManagerFactory.KeywordDataManager.Populate("bookingStatus", ComboBoxStatus);
            Populator.Populate<BookingNotificationTemplateTypes>(comboBoxType, false);
            Populator.Populate<RequestSchemas>(comboBoxSchema, true);
            comboBoxSchema.SelectedIndex = 0;
            TextBoxMessage.ContextMenu = contextMenuMain;
            // The index is set before the handler is attached, and the handler is then called by
            // hand. This applies the enabled states and placeholder lists for the first type
            // exactly once.
            comboBoxType.SelectedIndex = 0;
            comboBoxType.SelectedIndexChanged += ComboBoxType_SelectedIndexChanged;
            ComboBoxType_SelectedIndexChanged(null, null);

            // Any failure in the lookup is swallowed and leaves clinic null, so the control still
            // opens and the preview shows fallback values.
            try
            {
                var dl = DataManagerFactory.ClinicDataManager.GetDataList(
                    new SingleFieldFilter("clinicId",
                        PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId));
                clinic = (ClinicObject) dl.First;
            }
            catch (Exception) { }

            // Attached only after setup, so the preview and length labels start updating from the
            // first real edit.
            TextBoxMessage.TextChanged += TextBoxMessage_TextChanged;
            TextBoxReminder.ReadOnly = true;
            RefreshTemplateFields();
        }

        /// <summary>
        /// Offers only three patient-name placeholders for the manual schema type and the full list
        /// of sixteen for every other type. The context menu is built once from the full list;
        /// later calls only hide the items not in the current list. For example, the manual schema
        /// type leaves three items visible and hides thirteen.
        /// </summary>
        private void RefreshTemplateFields()
        {
            string[] newItem;
            if ((BookingNotificationTemplateTypes)comboBoxType.SelectedValue == BookingNotificationTemplateTypes.SchemaRequestManual)
                newItem = GenerateTemplateFieldsForSchema();
            else
                newItem = GenerateTemplateFields();

            ComboBoxTemplateFields.Items.Clear();
            ComboBoxTemplateFields.Items.AddRange(newItem);
            // Both lists are non-empty, so index 0 always exists.
            ComboBoxTemplateFields.SelectedIndex = 0;

            // Building the menu only when it is empty keeps each item and its Click handler from
            // being added again on every type change.
            if (contextMenuMain.MenuItems.Count == 0)
            {
                foreach (var s in GenerateTemplateFields())
                {
                    var mi = new MenuItem(s);
                    mi.Click += Mi_Click;
                    contextMenuMain.MenuItems.Add(mi);
                }
            }

            foreach (MenuItem mi in contextMenuMain.MenuItems)
            {
                mi.Visible = newItem.Contains(mi.Text);
            }
        }

        /// <summary>
        /// Inserts the clicked placeholder at the cursor, in the same way ButtonAdd_Click does.
        /// </summary>
        private void Mi_Click(object sender, EventArgs e)
        {
            insertField(((MenuItem) sender).Text);
        }

        /// <summary>
        /// Shows two character counts: the raw template and the preview. They differ because each
        /// placeholder is expanded, so "$duration$" (10 characters) counts as "45" (2) in the
        /// preview.
        /// </summary>
        private void TextBoxMessage_TextChanged(object sender, EventArgs e)
        {
            labelMessageLength.Text = TextBoxMessage.Text.Length + " tegn";
            var bp = CalcPreview(TextBoxMessage.Text, clinic);
            TextBoxReminder.Text = bp;
            labelReminderLength.Text = bp.Length + " tegn";
        }

        /// <summary>
        /// Enables the offset box only for reminders, the schema combo only for the two schema
        /// types, and the status combo for every type except the manual schema. An empty offset is
        /// set to "0" so later parsing has a number.
        /// </summary>
        private void ComboBoxType_SelectedIndexChanged(object sender, EventArgs e)
        {
            TextBoxReminderOffset.Enabled =
                (BookingNotificationTemplateTypes)comboBoxType.SelectedValue == BookingNotificationTemplateTypes.Reminder;
            if (TextBoxReminderOffset.Text == "")
                TextBoxReminderOffset.Text = "0";
            comboBoxSchema.Enabled = (BookingNotificationTemplateTypes) comboBoxType.SelectedValue == BookingNotificationTemplateTypes.SchemaRequestManual ||
                                     (BookingNotificationTemplateTypes) comboBoxType.SelectedValue == BookingNotificationTemplateTypes.SchemaRequest;
            ComboBoxStatus.Enabled = !((BookingNotificationTemplateTypes) comboBoxType.SelectedValue ==
                                       BookingNotificationTemplateTypes.SchemaRequestManual);
            RefreshTemplateFields();
        }

        /// <summary>
        /// A null argument starts a new template with default inputs and marks it as changed, so it
        /// counts as unsaved. Otherwise the inputs are filled from the given object.
        /// </summary>
        public override void SetDataObject(ref PrireRel.Data.DataObject DataObject)
        {
            guiValidator1.ClearErrors();
            if (DataObject == null)
            {
                bnot = new BookingNotificationTemplateObject();

                ComboBoxStatus.SelectedIndex = 0;
                comboBoxType.SelectedIndex = 0;
                RadioButtonSMS.Checked = true;
                TextBoxMessage.Text = "";
                TextBoxReminderOffset.Text = "0";
                TextBoxReminderOffset.Enabled = false;
                HasChanges = true;
                return;
            }
            bnot = (BookingNotificationTemplateObject) DataObject;

            comboBoxType.SelectedValue = bnot.BookingNotificationTemplateType;
            ComboBoxStatus.SelectedValue = bnot.BookingStatus.ToString();


            // Media id 2 selects email and 3 selects SMS. Any other id leaves both radio buttons
            // as they were.
            switch (bnot.MediaId)
            {
                case 2:
                    RadioButtonEmail.Checked = true;
                    break;
                case 3:
                    RadioButtonSMS.Checked = true;
                    break;
            }
            TextBoxMessage.Text = bnot.NotificationText;


            // Reminder offsets are stored as negative hours but shown as positive. A stored -3
            // appears as "3".
            if (bnot.IsReminderType)
            {
                TextBoxReminderOffset.Enabled = true;
                if (bnot.ReminderOffset < 0)
                    TextBoxReminderOffset.Text = (-bnot.ReminderOffset).ToString();
                else
                    TextBoxReminderOffset.Text = bnot.ReminderOffset.ToString();
            }
            else
            {
                TextBoxReminderOffset.Enabled = false;
                TextBoxReminderOffset.Text = "0";
            }

            // Cleared last, after every control has been filled, so a freshly loaded template
            // starts unchanged.
            HasChanges = false;
        }

        /// <summary>
        /// Get the data from the GUI to the business object.
        /// </summary>
        public override PrireRel.Data.DataObject GetDataObject()
        {
            // Returns null on any failed check, leaving bnot untouched. Callers must treat null as
            // "not saved".
            if (!guiValidator1.IsValid(true)) return null;

            if (!RadioButtonSMS.Checked && !RadioButtonEmail.Checked)
            {
                MessageBox.Show("Medie type skal vælges");
                return null;
            }

            if ((BookingNotificationTemplateTypes)comboBoxType.SelectedValue == BookingNotificationTemplateTypes.Reminder)
            {
                // An empty box or a zero offset is rejected here, as the message asks for more
                // than zero.
                if (TextBoxReminderOffset.Text.Trim() == "" || Int32.Parse(TextBoxReminderOffset.Text) == 0)
                {
                    MessageBox.Show("Påmindelser kræver et antal timer større end 0.");
                    return null;
                }

                // Both branches store a negative value: "3" becomes -3, and "-3" stays -3. This
                // matches the sign that SetDataObject strips for display.
                if (Int32.Parse(TextBoxReminderOffset.Text) < 0)
                {
                    bnot.ReminderOffset = Int32.Parse(TextBoxReminderOffset.Text);
                }
                else
                {
                    bnot.ReminderOffset = -Int32.Parse(TextBoxReminderOffset.Text);
                }
            }
            else
            {
                // Non-reminder types always store a zero offset, whatever the box shows.
                bnot.ReminderOffset = 0;
            }


            bnot.NotificationText = TextBoxMessage.Text;
            bnot.BookingNotificationTemplateType = (BookingNotificationTemplateTypes)comboBoxType.SelectedValue;
            // The status combo's selected value is parsed as an integer, the inverse of the
            // ToString used in SetDataObject.
            bnot.BookingStatus = Int32.Parse(ComboBoxStatus.SelectedValue.ToString());
            

            // Uses the same media ids as SetDataObject: 3 for SMS and 2 for email.
            if (RadioButtonSMS.Checked)
                bnot.MediaId = 3;
            else if (RadioButtonEmail.Checked)
                bnot.MediaId = 2;


            return bnot;
        }

        /// <summary>
        /// Only the patient-name placeholders are offered for the manual schema type.
        /// </summary>
        private string[] GenerateTemplateFieldsForSchema()
        {
            return new[] { "$patient_firstname$", "$patient_firstfirstname$", "$patient_lastname$" };
        }

        /// <summary>
        /// The full placeholder list, in the same order as the designer's initial items. It also
        /// sets which context-menu items exist.
        /// </summary>
        private string[] GenerateTemplateFields()
        {
            return new[]
            {
                "$patient_firstname$", "$patient_firstfirstname$", "$patient_lastname$", "$start_date$", "$start_time$",
                "$meet_time$", "$duration$",
                "$dentist_name$", "$clinic_name$", "$clinic_addr$", "$clinic_zip$",
                "$clinic_phone$", "$clinic_email$", "$bookingtype_name$", "$bookingtype_friendly_name$",
                "$bookingtext$"
            };
        }


        /// <summary>
        /// Builds sample values for every placeholder and substitutes them into the template. For
        /// example, "Hej $patient_firstfirstname$ kl. $start_time$" becomes "Hej Anne kl. 15:30".
        /// The null check reads the clinic field while the values come from co; the only caller
        /// passes that same field.
        /// </summary>
        private string CalcPreview(string template, ClinicObject co)
        {
            Dictionary<string, string> TemplateFields = new Dictionary<string, string>();

            TemplateFields.Add("$patient_firstname$", "Anne Marie");
            TemplateFields.Add("$patient_firstfirstname$", "Anne");
            TemplateFields.Add("$patient_lastname$", "Lorentsen-Mikkelsen");
            TemplateFields.Add("$start_date$", "13/05-2006");
            TemplateFields.Add("$start_time$", "15:30");
            TemplateFields.Add("$meet_time$", "15:25");
            TemplateFields.Add("$duration$", "45");
            // The dentist placeholder previews as the current user's name.
            TemplateFields.Add("$dentist_name$", PrireRel.Framework.Statics.TMCUser.UserName);

            if (clinic != null)
            {
                TemplateFields.Add("$clinic_name$", co.Name);
                TemplateFields.Add("$clinic_addr$", co.StreetAddress);
                TemplateFields.Add("$clinic_zip$", co.Zip + " " + co.City);
                TemplateFields.Add("$clinic_phone$", co.PhoneNumber);
                TemplateFields.Add("$clinic_email$", co.Email);
            }
            else
            {
                TemplateFields.Add("$clinic_name$", "Ukendt klinik");
                TemplateFields.Add("$clinic_addr$", "Klinikvej 2");
                TemplateFields.Add("$clinic_zip$", "9999 Ukendt by");
                TemplateFields.Add("$clinic_phone$", "99 99 99 99");
                TemplateFields.Add("$clinic_email$", "ukendt@klinik.example");
            }

            TemplateFields.Add("$bookingtype_name$", "Almindelig undersøgelse");
            TemplateFields.Add("$bookingtype_friendly_name$", "regelmæssigt tandeftersyn");
            TemplateFields.Add("$bookingtext$", "Informer forældre om resultat.");

            string ret;
            ret = template;
            foreach (string s in TemplateFields.Keys)
            {
                // Replace swaps every occurrence at once; the loop re-checks until the key no
                // longer appears in the result.
                while (ret.IndexOf(s) >= 0)
                {
                    ret = ret.Replace(s, TemplateFields[s]);
                }
            }

            return ret;
        }

        /// <summary>
        /// Replaces the current selection in the message box with the given text, or inserts it at
        /// the cursor when nothing is selected. For example, with "Hej " and the cursor at 4,
        /// inserting "$start_time$" (12 characters) leaves the cursor at 16. Setting Text raises
        /// TextChanged, so the preview and counts update too.
        /// </summary>
        private void insertField(string newText)
        {
            // Remember some variables
            int pos = TextBoxMessage.SelectionStart;
            int len = TextBoxMessage.SelectionLength;
            string msg = TextBoxMessage.Text;

            // Remove the text that is about to be replaced
            msg = msg.Remove(pos, len);
            // Insert the new text
            msg = msg.Insert(pos, newText);
            // Update the message
            TextBoxMessage.Text = msg;

            // Place the cursor after the inserted text
            TextBoxMessage.SelectionLength = 0;
            // The cursor is set after Text, because assigning Text moves it.
            TextBoxMessage.SelectionStart = pos + newText.Length;
            TextBoxMessage.Focus();
        }

        /// <summary>
        /// Adds the placeholder chosen in the field combo. An empty selection does nothing.
        /// </summary>
        private void ButtonAdd_Click(object sender, EventArgs e)
        {
            if (ComboBoxTemplateFields.Text == "")
            {
                return;
            }
            insertField(ComboBoxTemplateFields.Text);
        }

        /// <summary>
        /// Raised for the controls registered with SetNotifyOnChange in InitializeComponent,
        /// including the type combo, status combo, media buttons, offset and message.
        /// </summary>
        private void GuiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            HasChanges = true;
        }

        /// <summary>
        /// Disposes components, which owns the GUIWatcher and GUIValidator created in
        /// InitializeComponent.
        /// </summary>
        protected override void Dispose(Boolean disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer-generated layout. It registers the validator rules (offset must be a number,
        /// message must not be blank) and the watched controls. RefreshTemplateFields clears and
        /// refills the field combo's initial items at run time.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ButtonAdd = new PrireRel.Controls.Button();
            this.labelReminderLength = new PrireRel.Controls.Label();
            this.labelMessageLength = new PrireRel.Controls.Label();
            this.ComboBoxTemplateFields = new PrireRel.Controls.ComboBox();
            this.Label6 = new PrireRel.Controls.Label();
            this.TextBoxReminderOffset = new PrireRel.Controls.TextBox();
            this.Label5 = new PrireRel.Controls.Label();
            this.TextBoxReminder = new PrireRel.Controls.TextBox();
            this.TextBoxMessage = new PrireRel.Controls.TextBox();
            this.RadioButtonEmail = new PrireRel.Controls.RadioButton();
            this.RadioButtonSMS = new PrireRel.Controls.RadioButton();
            this.ComboBoxStatus = new PrireRel.Controls.ComboBox();
            this.Label3 = new PrireRel.Controls.Label();
            this.Label1 = new PrireRel.Controls.Label();
            this.Label7 = new PrireRel.Controls.Label();
            this.groupBox3 = new PrireRel.Controls.GroupBox();
            this.groupBox2 = new PrireRel.Controls.GroupBox();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.comboBoxType = new PrireRel.Controls.ComboBox();
            this.label2 = new PrireRel.Controls.Label();
            this.contextMenuMain = new System.Windows.Forms.ContextMenu();
            this.menuItemReset = new System.Windows.Forms.MenuItem();
            this.GuiWatcher1 = new PrireRel.CybeTor.Controls.GUIWatcher(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.groupBoxPanel1 = new PrireRel.Controls.GroupBoxPanel();
            this.label4 = new PrireRel.Controls.Label();
            this.comboBoxSchema = new PrireRel.Controls.ComboBox();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBoxPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // ButtonAdd
            // 
            this.ButtonAdd.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonAdd.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonAdd.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.ButtonAdd.Location = new System.Drawing.Point(320, 130);
            this.ButtonAdd.Name = "ButtonAdd";
            this.ButtonAdd.Size = new System.Drawing.Size(69, 20);
            this.ButtonAdd.TabIndex = 30;
            this.ButtonAdd.Text = "&Tilføj";
            this.ButtonAdd.UseVisualStyleBackColor = false;
            this.ButtonAdd.Click += new System.EventHandler(this.ButtonAdd_Click);
            // 
            // labelReminderLength
            // 
            this.labelReminderLength.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelReminderLength.BackColor = System.Drawing.Color.Transparent;
            this.labelReminderLength.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelReminderLength.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelReminderLength.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelReminderLength.Location = new System.Drawing.Point(594, 128);
            this.labelReminderLength.Name = "labelReminderLength";
            this.labelReminderLength.Size = new System.Drawing.Size(95, 16);
            this.labelReminderLength.TabIndex = 45;
            this.labelReminderLength.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelMessageLength
            // 
            this.labelMessageLength.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelMessageLength.BackColor = System.Drawing.Color.Transparent;
            this.labelMessageLength.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelMessageLength.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelMessageLength.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMessageLength.Location = new System.Drawing.Point(591, 132);
            this.labelMessageLength.Name = "labelMessageLength";
            this.labelMessageLength.Size = new System.Drawing.Size(98, 16);
            this.labelMessageLength.TabIndex = 43;
            this.labelMessageLength.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // ComboBoxTemplateFields
            // 
            this.ComboBoxTemplateFields.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxTemplateFields.Font = new System.Drawing.Font("Verdana", 8F);
            this.ComboBoxTemplateFields.Items.AddRange(new object[] {
            "$patient_firstname$",
            "$patient_firstfirstname$",
            "$patient_lastname$",
            "$start_date$",
            "$start_time$",
            "$meet_time$",
            "$duration$",
            "$dentist_name$",
            "$clinic_name$",
            "$clinic_addr$",
            "$clinic_zip$",
            "$clinic_phone$",
            "$clinic_email$",
            "$bookingtype_name$",
            "$bookingtype_friendly_name$",
            "$bookingtext$"});
            this.ComboBoxTemplateFields.Location = new System.Drawing.Point(117, 129);
            this.ComboBoxTemplateFields.MaxDropDownItems = 25;
            this.ComboBoxTemplateFields.Name = "ComboBoxTemplateFields";
            this.ComboBoxTemplateFields.Size = new System.Drawing.Size(197, 21);
            this.ComboBoxTemplateFields.TabIndex = 20;
            // 
            // Label6
            // 
            this.Label6.BackColor = System.Drawing.Color.Transparent;
            this.Label6.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label6.Location = new System.Drawing.Point(179, 138);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(218, 16);
            this.Label6.TabIndex = 37;
            this.Label6.Text = "timer før aftalens mødetidspunkt. ";
            // 
            // TextBoxReminderOffset
            // 
            this.TextBoxReminderOffset.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxReminderOffset.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetIsNumber(this.TextBoxReminderOffset, true);
            this.TextBoxReminderOffset.Location = new System.Drawing.Point(125, 136);
            this.TextBoxReminderOffset.Name = "TextBoxReminderOffset";
            this.GuiWatcher1.SetNotifyOnChange(this.TextBoxReminderOffset, true);
            this.TextBoxReminderOffset.Size = new System.Drawing.Size(48, 20);
            this.TextBoxReminderOffset.TabIndex = 50;
            this.TextBoxReminderOffset.Text = "3";
            // 
            // Label5
            // 
            this.Label5.BackColor = System.Drawing.Color.Transparent;
            this.Label5.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label5.Location = new System.Drawing.Point(7, 138);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(132, 32);
            this.Label5.TabIndex = 35;
            this.Label5.Text = "Udsend påmindelse";
            // 
            // TextBoxReminder
            // 
            this.TextBoxReminder.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxReminder.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxReminder.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.TextBoxReminder.Location = new System.Drawing.Point(10, 25);
            this.TextBoxReminder.MaxLength = 4000;
            this.TextBoxReminder.Multiline = true;
            this.TextBoxReminder.Name = "TextBoxReminder";
            this.TextBoxReminder.Size = new System.Drawing.Size(681, 100);
            this.TextBoxReminder.TabIndex = 10;
            // 
            // TextBoxMessage
            // 
            this.TextBoxMessage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxMessage.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxMessage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetIsBlankAllowed(this.TextBoxMessage, false);
            this.TextBoxMessage.Location = new System.Drawing.Point(10, 25);
            this.TextBoxMessage.MaxLength = 4000;
            this.TextBoxMessage.Multiline = true;
            this.TextBoxMessage.Name = "TextBoxMessage";
            this.GuiWatcher1.SetNotifyOnChange(this.TextBoxMessage, true);
            this.TextBoxMessage.Size = new System.Drawing.Size(681, 100);
            this.TextBoxMessage.TabIndex = 10;
            // 
            // RadioButtonEmail
            // 
            this.RadioButtonEmail.BackColor = System.Drawing.Color.Transparent;
            this.RadioButtonEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.RadioButtonEmail.Font = new System.Drawing.Font("Verdana", 8F);
            this.RadioButtonEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.RadioButtonEmail.Location = new System.Drawing.Point(191, 105);
            this.RadioButtonEmail.Name = "RadioButtonEmail";
            this.GuiWatcher1.SetNotifyOnChange(this.RadioButtonEmail, true);
            this.RadioButtonEmail.Size = new System.Drawing.Size(56, 24);
            this.RadioButtonEmail.TabIndex = 40;
            this.RadioButtonEmail.Text = "EMail";
            this.RadioButtonEmail.UseVisualStyleBackColor = false;
            // 
            // RadioButtonSMS
            // 
            this.RadioButtonSMS.BackColor = System.Drawing.Color.Transparent;
            this.RadioButtonSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.RadioButtonSMS.Font = new System.Drawing.Font("Verdana", 8F);
            this.RadioButtonSMS.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.RadioButtonSMS.Location = new System.Drawing.Point(127, 105);
            this.RadioButtonSMS.Name = "RadioButtonSMS";
            this.GuiWatcher1.SetNotifyOnChange(this.RadioButtonSMS, true);
            this.RadioButtonSMS.Size = new System.Drawing.Size(56, 24);
            this.RadioButtonSMS.TabIndex = 30;
            this.RadioButtonSMS.Text = "SMS";
            this.RadioButtonSMS.UseVisualStyleBackColor = false;
            // 
            // ComboBoxStatus
            // 
            this.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxStatus.Font = new System.Drawing.Font("Verdana", 8F);
            this.ComboBoxStatus.Location = new System.Drawing.Point(127, 51);
            this.ComboBoxStatus.MaxDropDownItems = 25;
            this.ComboBoxStatus.Name = "ComboBoxStatus";
            this.GuiWatcher1.SetNotifyOnChange(this.ComboBoxStatus, true);
            this.ComboBoxStatus.Size = new System.Drawing.Size(246, 21);
            this.ComboBoxStatus.TabIndex = 20;
            // 
            // Label3
            // 
            this.Label3.BackColor = System.Drawing.Color.Transparent;
            this.Label3.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label3.Location = new System.Drawing.Point(7, 109);
            this.Label3.Name = "Label3";
            this.Label3.Size = new System.Drawing.Size(104, 24);
            this.Label3.TabIndex = 27;
            this.Label3.Text = "Media";
            // 
            // Label1
            // 
            this.Label1.BackColor = System.Drawing.Color.Transparent;
            this.Label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label1.Location = new System.Drawing.Point(7, 55);
            this.Label1.Name = "Label1";
            this.Label1.Size = new System.Drawing.Size(104, 24);
            this.Label1.TabIndex = 26;
            this.Label1.Text = "Aftalestatus";
            // 
            // Label7
            // 
            this.Label7.BackColor = System.Drawing.Color.Transparent;
            this.Label7.Font = new System.Drawing.Font("Verdana", 8F);
            this.Label7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label7.Location = new System.Drawing.Point(7, 132);
            this.Label7.Name = "Label7";
            this.Label7.Size = new System.Drawing.Size(104, 24);
            this.Label7.TabIndex = 40;
            this.Label7.Text = "Skabelonfelter";
            // 
            // groupBox3
            // 
            this.groupBox3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox3.Controls.Add(this.TextBoxReminder);
            this.groupBox3.Controls.Add(this.labelReminderLength);
            this.groupBox3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox3.Location = new System.Drawing.Point(1, 332);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(702, 211);
            this.groupBox3.TabIndex = 70;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Preview";
            // 
            // groupBox2
            // 
            this.groupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox2.Controls.Add(this.TextBoxMessage);
            this.groupBox2.Controls.Add(this.Label7);
            this.groupBox2.Controls.Add(this.ButtonAdd);
            this.groupBox2.Controls.Add(this.ComboBoxTemplateFields);
            this.groupBox2.Controls.Add(this.labelMessageLength);
            this.groupBox2.Location = new System.Drawing.Point(1, 170);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(702, 182);
            this.groupBox2.TabIndex = 60;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Besked";
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.comboBoxSchema);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.Label6);
            this.groupBox1.Controls.Add(this.comboBoxType);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.Label1);
            this.groupBox1.Controls.Add(this.TextBoxReminderOffset);
            this.groupBox1.Controls.Add(this.Label5);
            this.groupBox1.Controls.Add(this.Label3);
            this.groupBox1.Controls.Add(this.ComboBoxStatus);
            this.groupBox1.Controls.Add(this.RadioButtonSMS);
            this.groupBox1.Controls.Add(this.RadioButtonEmail);
            this.groupBox1.Location = new System.Drawing.Point(1, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(702, 190);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Detaljer";
            // 
            // comboBoxType
            // 
            this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxType.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxType.Items.AddRange(new object[] {
            "Besked",
            "Påmindelse",
            "Helbredsskema"});
            this.comboBoxType.Location = new System.Drawing.Point(127, 21);
            this.comboBoxType.MaxDropDownItems = 25;
            this.comboBoxType.Name = "comboBoxType";
            this.GuiWatcher1.SetNotifyOnChange(this.comboBoxType, true);
            this.comboBoxType.Size = new System.Drawing.Size(246, 21);
            this.comboBoxType.TabIndex = 10;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(7, 25);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(104, 24);
            this.label2.TabIndex = 42;
            this.label2.Text = "Type";
            // 
            // menuItemReset
            // 
            this.menuItemReset.Index = -1;
            this.menuItemReset.Text = "";
            // 
            // GuiWatcher1
            // 
            this.GuiWatcher1.ContentChanged += new System.EventHandler(this.GuiWatcher1_ContentChanged);
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // groupBoxPanel1
            // 
            this.groupBoxPanel1.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanel1.Controls.Add(this.groupBox3);
            this.groupBoxPanel1.Controls.Add(this.groupBox2);
            this.groupBoxPanel1.Controls.Add(this.groupBox1);
            this.groupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanel1.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanel1.Location = new System.Drawing.Point(0, 0);
            this.groupBoxPanel1.Name = "groupBoxPanel1";
            this.groupBoxPanel1.Size = new System.Drawing.Size(704, 543);
            this.groupBoxPanel1.TabIndex = 63;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 8F);
            this.label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(7, 85);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(104, 24);
            this.label4.TabIndex = 51;
            this.label4.Text = "Skema";
            // 
            // comboBoxSchema
            // 
            this.comboBoxSchema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSchema.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxSchema.Location = new System.Drawing.Point(127, 81);
            this.comboBoxSchema.MaxDropDownItems = 25;
            this.comboBoxSchema.Name = "comboBoxSchema";
            this.GuiWatcher1.SetNotifyOnChange(this.comboBoxSchema, true);
            this.comboBoxSchema.Size = new System.Drawing.Size(246, 21);
            this.comboBoxSchema.TabIndex = 25;
            // 
            // BookingNotificationTemplateAdminEditControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Controls.Add(this.groupBoxPanel1);
            this.Name = "BookingNotificationTemplateAdminEditControl";
            this.Size = new System.Drawing.Size(704, 543);
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBoxPanel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
    }
}
