/*
 * Edits one activity notification template inside a generic admin editor. The host assigns
 * DataObject to load a template (null starts a new one), and reading DataObject validates the
 * inputs and writes them back into that same held object. The selected template type decides which
 * inputs are enabled. It also feeds the tag lists shown in the field combo and the message box's
 * context menu. Each edit of the message text renders a preview by swapping the dollar-delimited
 * tags for sample values. Setting HasChanges to true raises ChangesHasBeenMade so the host can
 * react to edits.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing; 
using System.Windows.Forms;

using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.ActivityNotificationTemplate.DL;
using PrireRel.ObdeRa.Administration.UI.Generic;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Controls;


using log4net;
using System.Collections.Generic;
using System.Reflection;
using System.Linq;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.BookingNotificationTemplate.DL;
using PrireRel.Data;
using static PrireRel.Configuration.Statics;
using PrireRel.Data.Filters;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.UI
{
	/// <summary>
	/// Admin control for activity notification templates.
	/// </summary>
	public class ActivityNotificationTemplateAdminControl : System.Windows.Forms.UserControl, IGenericEditable, IGenericEditableWithCustomDefaultSortColumn
	{
        /// <summary>
        /// Local area whose details fill the localarea tags in the preview; it stays null when the
        /// constructor's lookup fails, and CalcPreview then uses fixed placeholder values.
        /// </summary>
        private LocalAreaObject localArea;
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private static LocalAreaDataManager ladm = (LocalAreaDataManager) DataManagerFactory.localAreaDataManager;
        private bool hasChanges;
        /// <summary>
        /// Template being edited: a new object when DataObject is set to null, otherwise the object
        /// passed in. The DataObject getter writes into this instance and returns it, so the setter
        /// must have run first.
        /// </summary>
        private ActivityNotificationTemplateObject bnot;
        private PrireRel.ObdeRa.Controls.Label labelType;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		private PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox1;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSchema;
        internal PrireRel.ObdeRa.Controls.Label labelSchema;
        internal PrireRel.ObdeRa.Controls.Label Label6;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxType;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxReminderOffset;
        internal PrireRel.ObdeRa.Controls.Label Label5;
        internal PrireRel.ObdeRa.Controls.Label label7;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxStatus;
        internal PrireRel.ObdeRa.Controls.RadioButton RadioButtonSMS;
        internal PrireRel.ObdeRa.Controls.RadioButton RadioButtonEmail;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox2;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxMessage;
        internal PrireRel.ObdeRa.Controls.Label label8;
        internal PrireRel.ObdeRa.Controls.Button ButtonAdd;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxTemplateFields;
        internal PrireRel.ObdeRa.Controls.Label labelMessageLength;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox3;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxReminder;
        internal PrireRel.ObdeRa.Controls.Label labelReminderLength;
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Right-click menu on the message box; its items are built on the first
        /// RefreshTemplateFields call and then only shown or hidden.
        /// </summary>
        internal System.Windows.Forms.ContextMenu contextMenuMain;
        /// <summary>
        /// Stands for MediaId 2 in DataObject; the type handler disables it for the two healthcare
        /// person types.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.RadioButton radioButtonDigitalPost;

        /// <summary>
        /// Order matters: the combos are filled first, then the type handler is hooked and run
        /// once, then the local area is looked up, and only then is the message TextChanged handler
        /// hooked.
        /// </summary>
        public ActivityNotificationTemplateAdminControl()
		{
			//
			// Required for Windows Form Designer support
			//
            this.InitializeComponent();

            // Status values come from the keyword list; the DataObject getter parses the selected
            // value as an int, and the setter selects by the status number as a string.
            DataManagerFactory.keywordManager.Populate("bookingStatus", ComboBoxStatus);

            // The schema row stays hidden, although its combo is still filled and set to its first
            // entry below.
            this.comboBoxSchema.Visible = false;
            this.labelSchema.Visible = false;

            // Later code casts comboBoxType.SelectedValue to ActivityNotificationTemplateTypes, so
            // this combo must hold values of that enum.
            Populator.Populate<ActivityNotificationTemplateTypes>( this.comboBoxType, true );
            Populator.Populate<RequestSchemas>(this.comboBoxSchema, true);
            this.comboBoxSchema.SelectedIndex = 0;

            this.TextBoxMessage.ContextMenu = this.contextMenuMain;

            //trigger draw
            this.comboBoxType.SelectedIndex = 0;

            // The handler is hooked after the initial index is set, so it is called once by hand
            // to apply the enable rules for the starting type; it ignores both arguments, so nulls
            // are fine.
            this.comboBoxType.SelectedIndexChanged += new EventHandler(this.comboBoxType_SelectedIndexChanged);
            comboBoxType_SelectedIndexChanged(null, null);
            //hack to get localarea from config
            try {
            // Takes the first local area whose clinicId matches the configured default clinic; any
            // exception is swallowed and leaves localArea null.
            DataList dl = DataManagerFactory.localAreaDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("clinicId", TMCGeneralConfig.DefaultClinicId));
            localArea = (LocalAreaObject)dl.First;
            } catch (Exception){}

            // Hooked late, so the preview and both length labels are first filled by a later text
            // change, such as the DataObject setter assigning the message text.
            this.TextBoxMessage.TextChanged += new System.EventHandler(TextBoxMessage_TextChanged);
            // Read-only because its text is produced only by TextBoxMessage_TextChanged.
            this.TextBoxReminder.ReadOnly = true;
            RefreshTemplateFields();
        }

        /// <summary>
        /// Shows the raw template length and the length after tag substitution. For example,
        /// "$duration$ min" is 14 characters and its preview "45 min" is 6.
        /// </summary>
        private void TextBoxMessage_TextChanged(object sender, EventArgs e)
        {
            labelMessageLength.Text = TextBoxMessage.Text.Length + " tegn";
            //update preview
            string preview = CalcPreview(TextBoxMessage.Text, localArea);
            TextBoxReminder.Text = preview;
            labelReminderLength.Text = preview.Length + " tegn";
        }

        /// <summary>
        /// Applies the per-type rules on each type change. A blank offset becomes "0". Status is
        /// disabled for ConsentRequest. For the two healthcare person types, digital post is
        /// disabled and a checked digital post is moved to SMS, so no disabled medium stays
        /// selected.
        /// </summary>
        private void comboBoxType_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.TextBoxReminderOffset.Enabled = ((ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.Reminder);
            if(this.TextBoxReminderOffset.Text == "")
            {
                this.TextBoxReminderOffset.Text = "0";
            }
            this.ComboBoxStatus.Enabled = !((ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.ConsentRequest);
            if ((ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.MessageHealthcarePerson ||
                (ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.ReminderHealthcarePerson)
            {
                this.radioButtonDigitalPost.Enabled = false;
                if (this.radioButtonDigitalPost.Checked)
                {
                    this.RadioButtonSMS.Checked = true;
                }
            } else
            {
                this.radioButtonDigitalPost.Enabled = true;
            }
            // This final assignment decides the offset box state: it is enabled for Reminder and
            // ReminderHealthcarePerson only.
            this.TextBoxReminderOffset.Enabled = ((ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.Reminder || (ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.ReminderHealthcarePerson);
            RefreshTemplateFields();
        }

        /// <summary>
        /// Refills the field combo from GenerateTemplateFields on every call, replacing the
        /// designer's items. The context menu is built only while it is empty; after that, each
        /// item's visibility follows whether its text is in the current tag list.
        /// </summary>
        private void RefreshTemplateFields()
        {
            String[] formTemplateFields = GenerateTemplateFields();
            ComboBoxTemplateFields.Items.Clear();
            this.ComboBoxTemplateFields.Items.AddRange(formTemplateFields);
            // Index 0 is valid because GenerateTemplateFields returns 15 tags.
            ComboBoxTemplateFields.SelectedIndex = 0;

            if (contextMenuMain.MenuItems.Count == 0)
            {
                
                foreach (String item in GenerateTemplateFields())
                {
                    MenuItem mi = new MenuItem(item);
                    mi.Click += new EventHandler(Mi_Click);
                    contextMenuMain.MenuItems.Add(mi);
                }
            }

            
            foreach (MenuItem mi in contextMenuMain.MenuItems)
            {
                mi.Visible = formTemplateFields.Contains(mi.Text);
            }
        }

        /// <summary>
        /// Inserts the clicked menu item's tag text at the message box's caret.
        /// </summary>
        private void Mi_Click(object sender, EventArgs e)
        {
            this.insertField(((MenuItem)sender).Text);
        }

        private string[] GenerateTemplateFieldsForSchema()
        {
            return new String[] { "$citizen_firstname$", "$citizen_firstfirstname$", "$citizen_lastname$" };
        }

        /// <summary>
        /// Tags offered in both the combo and the context menu. A tag shows a value in the preview
        /// only if CalcPreview has a key with the same text; other text stays literal.
        /// </summary>
        private String[] GenerateTemplateFields()
        {
            return new String[] {   /* Personal details tags*/
                                    "$citizen_firstname$",
                                    "$citizen_firstfirstname$",
                                    "$citizen_lastname$",

                                    /* Aktivitet details tags*/
                                    "$start_date$",
                                    "$start_time$",
                                    "$duration$",

                                    /* Provider details tags*/
                                    "$healthcareperson_name$",

                                    /* Local Area details tags*/
                                    "$localarea_name$",
                                    "$localarea_addr$",
                                    "$localarea_zip$",
                                    "$localarea_phone$",
                                    "$localarea_email$",

                                    /* Misc details tags*/
                                    "$activitytype_name$",
                                    "$activitytype_friendly_name$",
                                    "$activitytext$"} ;
        }

        /// <summary>
        /// Builds one sample value per tag and replaces every occurrence in a copy of the template.
        /// For example, "$start_time$ ($duration$ min)" becomes "15:30 (45 min)". The local area
        /// tags use the given object's fields when it is not null, and fixed placeholders
        /// otherwise.
        /// </summary>
        private string CalcPreview(string template, LocalAreaObject localAreaObject)
        {
            //create dictionary of replaceable constructs with values
            Dictionary<string, string> tempDictionary = new Dictionary<string, string>();

            //Setting values for citizen as default
            tempDictionary.Add("$citizen_firstname$", "Anne Marie");
            tempDictionary.Add("$citizen_firstfirstname$", "Anne");
            tempDictionary.Add("$citizen_lastname$", "Sørensen");

            //aktivitet details
            tempDictionary.Add("$start_date$", "13/05-2006");
            tempDictionary.Add("$start_time$", "15:30");
            tempDictionary.Add("$duration$", "45");

            // The provider tag previews as the current user's name rather than a fixed sample.
            tempDictionary.Add("$healthcareperson_name$", TMCUser.UserName);

            //localarea detail values
            if (localAreaObject != null)
            {
                tempDictionary.Add("$localarea_name$", localAreaObject.Name);
                tempDictionary.Add("$localarea_addr$", localAreaObject.StreetAddress);
                // Zip and city are joined into one value with a space.
                tempDictionary.Add("$localarea_zip$", localAreaObject.Zip + " " + localAreaObject.City);
                tempDictionary.Add("$localarea_phone$", localAreaObject.PhoneNumber);
                tempDictionary.Add("$localarea_email$", localAreaObject.Email);
            }
            else
            {
                tempDictionary.Add("$localarea_name$", "Ukendt lokalområde");
                tempDictionary.Add("$localarea_addr$", "Lokalområdevej 2");
                tempDictionary.Add("$localarea_zip$", "9999 Ukendt by");
                tempDictionary.Add("$localarea_phone$", "99 99 99 99");
                tempDictionary.Add("$localarea_email$", "ukendt@someemailaddress.dk");
            }
            //misc values
            tempDictionary.Add("$activitytype_name$", "Almindeligt besøg");
            tempDictionary.Add("$activitytype_friendly_name$", "regelmæssigt besøg");
            tempDictionary.Add("$activitytext$", "Informer forældre.");

            //create preview text
            string text = template;

            //replace all constructs
            foreach (string key in tempDictionary.Keys)
            {
                // Replace already swaps every occurrence, and the loop only repeats while the key
                // can still be found in the text.
                while (text.IndexOf(key) >= 0)
                {
                    text = text.Replace(key, tempDictionary[key]);
                }
            }

            return text;
        }

        /// <summary>
        /// Replaces the current selection with the tag, or inserts it at the caret when nothing is
        /// selected. For example, with "abcdef", selection start 2 and length 2, inserting "$x$"
        /// gives "ab$x$ef" with the caret at 5.
        /// </summary>
        private void insertField(string newText)
        {
            int cursorPosition = this.TextBoxMessage.SelectionStart;
            int selLength = TextBoxMessage.SelectionLength;

            string text = this.TextBoxMessage.Text;

            text = text.Remove(cursorPosition, selLength);
            text = text.Insert(cursorPosition, newText);

            this.TextBoxMessage.Text = text;
            // The selection length is cleared before the start is moved, so the caret ends up
            // collapsed just after the inserted tag.
            this.TextBoxMessage.SelectionLength = 0;
            this.TextBoxMessage.SelectionStart = cursorPosition + newText.Length;
            // Gives focus back to the message box, which the button or menu took.
            this.TextBoxMessage.Focus();

        }


        /// <summary>
        /// An empty combo text inserts nothing.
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
        /// Marks the control dirty on a watched content change, which raises ChangesHasBeenMade
        /// through HasChanges.
        /// </summary>
        private void GuiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            this.HasChanges = true;
        }

        public event EventHandler ChangesHasBeenMade;

		/// <summary>
		/// Only setting true raises ChangesHasBeenMade; resetting to false after a load raises no
		/// event.
		/// </summary>
		protected bool HasChanges 
		{
			get { return hasChanges; }
			set 
			{ 
				hasChanges = value; 

				// Notify everybody that may be interested
				if(value)
					OnChangesHasBeenMade(EventArgs.Empty);
			}
		}

		private void OnChangesHasBeenMade(EventArgs e)
		{
			// The event is null when nothing has subscribed.
			if (ChangesHasBeenMade != null)
			{
				ChangesHasBeenMade(this, e);
			}
		}


		#region IGenericEditable Members

		/// <summary>
		/// Column headers for the host's list; a new list is built on every read.
		/// </summary>
		public System.Collections.ArrayList ColumnNames
		{
			get 
			{
				ArrayList list = new ArrayList();
                list.Add("ID");
                list.Add("Aktivitetsstatus");
				list.Add("Type");
                list.Add("Media");
				
				return list;
			}
		}
        public int DefaultSortColumnIndex
        {
            get
            {
                // Index 1 points at the status column in ColumnNames.
                return 1;
            }
        }

		public PrireRel.Controls.ListViewFormat ViewFormat
		{ get { return new ActivityNotificationTemplateAdminViewFormat(); }
		}


		/// <summary>
		/// Reads or sets the content of the generic edit control
		/// </summary>
		public UserControl editControl
		{
			// The host embeds this control itself as the edit surface.
			get { return this; }
		}

		/// <summary>
		/// Returns null after the first failed check: validator errors, then no medium chosen, then
		/// a blank reminder offset. Otherwise it copies the inputs into bnot and returns that same
		/// object.
		/// </summary>
		public PrireRel.Data.DataObject DataObject
		{
			get 
			{
				if (!this.guiValidator1.IsValid(true))
				{
					return null;	
				} 

                if (!this.RadioButtonSMS.Checked && !this.RadioButtonEmail.Checked && !this.radioButtonDigitalPost.Checked)
                {
                    MessageBox.Show("Medie type skal vælges");
                    return null;
                }

                if ((ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.Reminder ||
                    (ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue == ActivityNotificationTemplateTypes.ReminderHealthcarePerson)
                {
                    if (this.TextBoxReminderOffset.Text.Trim() == "")
                    {
                        MessageBox.Show("Påmindelser kræver et antal timer større end 0.");
                        return null;
                    }



                    // Reminder offsets are stored as zero or negative, whatever sign is typed: an
                    // entry of 3 and an entry of -3 both store -3.
                    if (int.Parse(TextBoxReminderOffset.Text) < 0)
                    {
                        this.bnot.ReminderOffset = int.Parse(TextBoxReminderOffset.Text);
                    } else
                    {
                        this.bnot.ReminderOffset = - int.Parse(TextBoxReminderOffset.Text);

                    }
                }
                else
                {
                    //dummy val. is not used when not of type "Reminder".
                    this.bnot.ReminderOffset = 0;
                }
				this.bnot.NotificationText = this.TextBoxMessage.Text;
				this.bnot.ActivityNotificationTemplateType = (ActivityNotificationTemplateTypes)this.comboBoxType.SelectedValue;
                // Status is stored as the int parsed from the selected value's text.
                this.bnot.BookingStatus = int.Parse(this.ComboBoxStatus.SelectedValue.ToString());

                if (this.RadioButtonSMS.Checked)
                {
                    // SMS is stored as media 3 and digital post as media 2, matching the switch in
                    // the setter.
                    this.bnot.MediaId = 3;
                }
                else if (this.radioButtonDigitalPost.Checked)
                {
                    this.bnot.MediaId = 2;
                } 

                return this.bnot;
			}
			// Clears validator errors first so errors from the previous template don't linger. A
			// null value starts a new template with default inputs and marks it changed, so it
			// counts as unsaved.
			set 
			{ 
                guiValidator1.ClearErrors();
				if (value == null)
				{
					bnot = new ActivityNotificationTemplateObject();
					this.ComboBoxStatus.SelectedIndex = 0;
					this.comboBoxType.SelectedIndex = 0;
                    this.RadioButtonSMS.Checked = true;
                    this.TextBoxMessage.Text = "";
                    this.TextBoxReminderOffset.Text = "0";
                    this.TextBoxReminderOffset.Enabled = false;

					this.HasChanges = true;
				} 
				else 
				{
                    this.bnot = (ActivityNotificationTemplateObject) value;
					// Changing the type selection can run the type handler, which resets the
					// enable rules; the offset box state set further down then decides the final
					// state.
					this.comboBoxType.SelectedValue = bnot.ActivityNotificationTemplateType;
					this.ComboBoxStatus.SelectedValue = bnot.BookingStatus.ToString();

                    int mediatypeint = bnot.MediaId;
                    // Media values other than 2 or 3 leave the radio buttons as they were.
                    switch (mediatypeint)
                    {
                        case 2:
                            radioButtonDigitalPost.Checked = true;
                            break;
                        case 3:
                            RadioButtonSMS.Checked = true;
                            break;
                    }

					this.TextBoxMessage.Text = bnot.NotificationText;
                    if (bnot.IsReminderType)
                    {
                        this.TextBoxReminderOffset.Enabled = true;
                        // Stored offsets are shown without their sign: -24 is shown as 24, and the
                        // getter negates it again on save.
                        if (bnot.ReminderOffset < 0)
                        {
                            this.TextBoxReminderOffset.Text = (-bnot.ReminderOffset).ToString();
                        } else
                        {
                            this.TextBoxReminderOffset.Text = bnot.ReminderOffset.ToString();
                        }
                    }
                    else
                    {
                        this.TextBoxReminderOffset.Enabled = false;
                        this.TextBoxReminderOffset.Text = "0";
                    }

					// Reset last so that filling the fields counts as loading, not as an edit.
					this.HasChanges = false;
				}
			}
		}

		public PrireRel.Data.DataManager DataManager
		{
			// Data manager the host uses to read and store these templates.
			get { return DataManagerFactory.ActivityNotificationTemplateDataManager; }
		}

		public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
		{
			get { return guiWatcher1; }
		}

		#endregion

		private void menuItemShowInactive_Click(object sender, System.EventArgs e)
		{
		}

		private void menuItemShowAll_Click(object sender, System.EventArgs e)
		{
		}

		private void menuItemShowActive_Click(object sender, System.EventArgs e)
		{
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// The validator and watcher were created with this container, so disposing it disposes
			// them too.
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
            this.components = new System.ComponentModel.Container();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.TextBoxMessage = new PrireRel.ObdeRa.Controls.TextBox();
            this.TextBoxReminderOffset = new PrireRel.ObdeRa.Controls.TextBox();
            this.contextMenuMain = new System.Windows.Forms.ContextMenu();
            this.groupBox3 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.TextBoxReminder = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelReminderLength = new PrireRel.ObdeRa.Controls.Label();
            this.groupBox2 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.ButtonAdd = new PrireRel.ObdeRa.Controls.Button();
            this.ComboBoxTemplateFields = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelMessageLength = new PrireRel.ObdeRa.Controls.Label();
            this.groupBox1 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.radioButtonDigitalPost = new PrireRel.ObdeRa.Controls.RadioButton();
            this.comboBoxSchema = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelSchema = new PrireRel.ObdeRa.Controls.Label();
            this.Label6 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.Label5 = new PrireRel.ObdeRa.Controls.Label();
            this.labelType = new PrireRel.ObdeRa.Controls.Label();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.ComboBoxStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.RadioButtonSMS = new PrireRel.ObdeRa.Controls.RadioButton();
            this.RadioButtonEmail = new PrireRel.ObdeRa.Controls.RadioButton();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // TextBoxMessage
            // 
            this.TextBoxMessage.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxMessage.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxMessage.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.guiValidator1.SetIsBlankAllowed(this.TextBoxMessage, false);
            this.TextBoxMessage.Location = new System.Drawing.Point(10, 25);
            this.TextBoxMessage.MaxLength = 4000;
            this.TextBoxMessage.Multiline = true;
            this.TextBoxMessage.Name = "TextBoxMessage";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxMessage, true);
            this.TextBoxMessage.Size = new System.Drawing.Size(763, 100);
            this.TextBoxMessage.TabIndex = 10;
            // 
            // TextBoxReminderOffset
            // 
            this.TextBoxReminderOffset.Font = new System.Drawing.Font("Verdana", 8F);
            this.TextBoxReminderOffset.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsNumber(this.TextBoxReminderOffset, true);
            this.TextBoxReminderOffset.Location = new System.Drawing.Point(125, 136);
            this.TextBoxReminderOffset.Name = "TextBoxReminderOffset";
            this.guiWatcher1.SetNotifyOnChange(this.TextBoxReminderOffset, true);
            this.TextBoxReminderOffset.Size = new System.Drawing.Size(48, 20);
            this.TextBoxReminderOffset.TabIndex = 50;
            this.TextBoxReminderOffset.Text = "3";
            // 
            // groupBox3
            // 
            this.groupBox3.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox3.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox3.Controls.Add(this.TextBoxReminder);
            this.groupBox3.Controls.Add(this.labelReminderLength);
            this.groupBox3.Location = new System.Drawing.Point(0, 326);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(784, 79);
            this.groupBox3.TabIndex = 71;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "Preview";
            // 
            // TextBoxReminder
            // 
            this.TextBoxReminder.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.TextBoxReminder.Font = new System.Drawing.Font("Verdana", 7F);
            this.TextBoxReminder.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.TextBoxReminder.Location = new System.Drawing.Point(10, 25);
            this.TextBoxReminder.MaxLength = 4000;
            this.TextBoxReminder.Multiline = true;
            this.TextBoxReminder.Name = "TextBoxReminder";
            this.TextBoxReminder.Size = new System.Drawing.Size(763, 45);
            this.TextBoxReminder.TabIndex = 10;
            // 
            // labelReminderLength
            // 
            this.labelReminderLength.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelReminderLength.BackColor = System.Drawing.Color.Transparent;
            this.labelReminderLength.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelReminderLength.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelReminderLength.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelReminderLength.Location = new System.Drawing.Point(676, 128);
            this.labelReminderLength.Name = "labelReminderLength";
            this.labelReminderLength.Size = new System.Drawing.Size(95, 16);
            this.labelReminderLength.TabIndex = 45;
            this.labelReminderLength.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // groupBox2
            // 
            this.groupBox2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox2.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox2.Controls.Add(this.TextBoxMessage);
            this.groupBox2.Controls.Add(this.label8);
            this.groupBox2.Controls.Add(this.ButtonAdd);
            this.groupBox2.Controls.Add(this.ComboBoxTemplateFields);
            this.groupBox2.Controls.Add(this.labelMessageLength);
            this.groupBox2.Location = new System.Drawing.Point(0, 162);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(784, 182);
            this.groupBox2.TabIndex = 61;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Besked";
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(7, 132);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(104, 24);
            this.label8.TabIndex = 40;
            this.label8.Text = "Skabelonfelter";
            // 
            // ButtonAdd
            // 
            this.ButtonAdd.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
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
            // ComboBoxTemplateFields
            // 
            this.ComboBoxTemplateFields.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxTemplateFields.Font = new System.Drawing.Font("Verdana", 7F);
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
            this.ComboBoxTemplateFields.Size = new System.Drawing.Size(197, 19);
            this.ComboBoxTemplateFields.TabIndex = 20;
            // 
            // labelMessageLength
            // 
            this.labelMessageLength.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelMessageLength.BackColor = System.Drawing.Color.Transparent;
            this.labelMessageLength.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMessageLength.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelMessageLength.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMessageLength.Location = new System.Drawing.Point(673, 132);
            this.labelMessageLength.Name = "labelMessageLength";
            this.labelMessageLength.Size = new System.Drawing.Size(98, 16);
            this.labelMessageLength.TabIndex = 43;
            this.labelMessageLength.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox1.Controls.Add(this.radioButtonDigitalPost);
            this.groupBox1.Controls.Add(this.comboBoxSchema);
            this.groupBox1.Controls.Add(this.labelSchema);
            this.groupBox1.Controls.Add(this.Label6);
            this.groupBox1.Controls.Add(this.comboBoxType);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.TextBoxReminderOffset);
            this.groupBox1.Controls.Add(this.Label5);
            this.groupBox1.Controls.Add(this.labelType);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.ComboBoxStatus);
            this.groupBox1.Controls.Add(this.RadioButtonSMS);
            this.groupBox1.Controls.Add(this.RadioButtonEmail);
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(784, 180);
            this.groupBox1.TabIndex = 24;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Detaljer";
            // 
            // radioButtonDigitalPost
            // 
            this.radioButtonDigitalPost.BackColor = System.Drawing.Color.Transparent;
            this.radioButtonDigitalPost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.radioButtonDigitalPost.Font = new System.Drawing.Font("Verdana", 8F);
            this.radioButtonDigitalPost.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.radioButtonDigitalPost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.radioButtonDigitalPost.Location = new System.Drawing.Point(191, 105);
            this.radioButtonDigitalPost.Name = "radioButtonDigitalPost";
            this.guiWatcher1.SetNotifyOnChange(this.radioButtonDigitalPost, true);
            this.radioButtonDigitalPost.Size = new System.Drawing.Size(115, 24);
            this.radioButtonDigitalPost.TabIndex = 41;
            this.radioButtonDigitalPost.Text = "Digital Post";
            this.radioButtonDigitalPost.UseVisualStyleBackColor = false;
            // 
            // comboBoxSchema
            // 
            this.comboBoxSchema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSchema.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxSchema.Location = new System.Drawing.Point(127, 81);
            this.comboBoxSchema.MaxDropDownItems = 25;
            this.comboBoxSchema.Name = "comboBoxSchema";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxSchema, true);
            this.comboBoxSchema.Size = new System.Drawing.Size(246, 19);
            this.comboBoxSchema.TabIndex = 25;
            // 
            // labelSchema
            // 
            this.labelSchema.BackColor = System.Drawing.Color.Transparent;
            this.labelSchema.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSchema.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.labelSchema.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSchema.Location = new System.Drawing.Point(7, 85);
            this.labelSchema.Name = "labelSchema";
            this.labelSchema.Size = new System.Drawing.Size(104, 24);
            this.labelSchema.TabIndex = 51;
            this.labelSchema.Text = "Skema";
            // 
            // Label6
            // 
            this.Label6.BackColor = System.Drawing.Color.Transparent;
            this.Label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.Label6.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label6.Location = new System.Drawing.Point(179, 138);
            this.Label6.Name = "Label6";
            this.Label6.Size = new System.Drawing.Size(218, 16);
            this.Label6.TabIndex = 37;
            this.Label6.Text = "timer før aktivitetens starttid. ";
            // 
            // comboBoxType
            // 
            this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxType.Items.AddRange(new object[] {
            "Besked",
            "Påmindelse",
            "Helbredsskema"});
            this.comboBoxType.Location = new System.Drawing.Point(127, 21);
            this.comboBoxType.MaxDropDownItems = 25;
            this.comboBoxType.Name = "comboBoxType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxType, true);
            this.comboBoxType.Size = new System.Drawing.Size(246, 19);
            this.comboBoxType.TabIndex = 10;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(7, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(104, 24);
            this.label3.TabIndex = 26;
            this.label3.Text = "Aktivitetsstatus";
            // 
            // Label5
            // 
            this.Label5.BackColor = System.Drawing.Color.Transparent;
            this.Label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.Label5.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Label5.Location = new System.Drawing.Point(7, 138);
            this.Label5.Name = "Label5";
            this.Label5.Size = new System.Drawing.Size(132, 32);
            this.Label5.TabIndex = 35;
            this.Label5.Text = "Udsend påmindelse";
            // 
            // labelType
            // 
            this.labelType.BackColor = System.Drawing.Color.Transparent;
            this.labelType.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelType.Location = new System.Drawing.Point(7, 25);
            this.labelType.Name = "labelType";
            this.labelType.Size = new System.Drawing.Size(80, 16);
            this.labelType.TabIndex = 4;
            this.labelType.Text = "Type";
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.Font = new System.Drawing.Font("Verdana", 7F);
            this.label7.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label7.Location = new System.Drawing.Point(7, 109);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(104, 24);
            this.label7.TabIndex = 27;
            this.label7.Text = "Media";
            // 
            // ComboBoxStatus
            // 
            this.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxStatus.Location = new System.Drawing.Point(127, 51);
            this.ComboBoxStatus.MaxDropDownItems = 25;
            this.ComboBoxStatus.Name = "ComboBoxStatus";
            this.guiWatcher1.SetNotifyOnChange(this.ComboBoxStatus, true);
            this.ComboBoxStatus.Size = new System.Drawing.Size(246, 19);
            this.ComboBoxStatus.TabIndex = 20;
            // 
            // RadioButtonSMS
            // 
            this.RadioButtonSMS.BackColor = System.Drawing.Color.Transparent;
            this.RadioButtonSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.RadioButtonSMS.Font = new System.Drawing.Font("Verdana", 8F);
            this.RadioButtonSMS.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.RadioButtonSMS.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.RadioButtonSMS.Location = new System.Drawing.Point(127, 105);
            this.RadioButtonSMS.Name = "RadioButtonSMS";
            this.guiWatcher1.SetNotifyOnChange(this.RadioButtonSMS, true);
            this.RadioButtonSMS.Size = new System.Drawing.Size(56, 24);
            this.RadioButtonSMS.TabIndex = 30;
            this.RadioButtonSMS.Text = "SMS";
            this.RadioButtonSMS.UseVisualStyleBackColor = false;
            // 
            // RadioButtonEmail
            // 
            this.RadioButtonEmail.BackColor = System.Drawing.Color.Transparent;
            this.RadioButtonEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.RadioButtonEmail.Font = new System.Drawing.Font("Verdana", 8F);
            this.RadioButtonEmail.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.RadioButtonEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.RadioButtonEmail.Location = new System.Drawing.Point(191, 105);
            this.RadioButtonEmail.Name = "RadioButtonEmail";
            this.guiWatcher1.SetNotifyOnChange(this.RadioButtonEmail, true);
            this.RadioButtonEmail.Size = new System.Drawing.Size(56, 24);
            this.RadioButtonEmail.TabIndex = 40;
            this.RadioButtonEmail.Text = "EMail";
            this.RadioButtonEmail.UseVisualStyleBackColor = false;
            this.RadioButtonEmail.Visible = false;
            // 
            // ActivityNotificationTemplateAdminControl
            // 
            this.Controls.Add(this.groupBox3);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Name = "ActivityNotificationTemplateAdminControl";
            this.Size = new System.Drawing.Size(784, 446);
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
        }
		#endregion

    }
}
