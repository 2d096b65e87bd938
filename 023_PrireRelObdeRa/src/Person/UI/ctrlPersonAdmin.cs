/*
 * Edits one person record and that person's links to local areas (clinics). Setting DataObject
 * copies a PersonObject into the fields and into a two-list selector, or clears them for a new
 * entry. Reading DataObject validates the fields, copies them back and writes relation changes
 * through the person data manager. The list of all local areas is loaded once in the constructor
 * and is used both to fill the selector and to compare assignments on save. The host supplies
 * DataList and ContextMenu, and the "Vis" submenu then replaces the isActive filter on that list
 * and refreshes it.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Linq;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Administration.UI.Generic;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Person.UI
{
	public class ctrlPersonAdmin : UserControl, IGenericEditable, IGenericEditableWithFilters,IGenericEditableWithContextMenu
	{
        // Editor controls
        private PrireRel.ObdeRa.Controls.Label labelName;
		private PrireRel.ObdeRa.Controls.Label labelId;
        private PrireRel.ObdeRa.Controls.Label labelInitials;
        private PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxInitials;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxLoginID;
        private PrireRel.ObdeRa.Controls.Label labelType;
        private PrireRel.ObdeRa.Controls.ComboBox comboBoxType;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Context menu handed in by the host through the explicit interface setter; the "Vis"
        /// submenu is appended to it.
        /// </summary>
        private ContextMenu cm;
		/// <summary>
		/// The column constants must equal the header texts, because dvf.Populate matches each
		/// header's Text against them and ColumnNames returns them.
		/// </summary>
		private const string CONST_COLUMN_ID="Id";
		private PrireRel.ObdeRa.Controls.TextBox textBoxID;
		private PrireRel.ObdeRa.Controls.TextBox textBoxName;
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private const string CONST_COLUMN_NAME="Navn";
		private PrireRel.ObdeRa.Controls.GenericListSelector GenericListSelector1;
        private PrireRel.ObdeRa.Controls.TextBox textBoxPhone;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAllowNotifications;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAllowReminders;
        private const string CONST_COLUMN_ACTIVE = "Aktiv";
        private const string CONST_COLUMN_LOGIN_ID = "Login Id";
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxActive;
        /// <summary>
        /// Static, so every instance shares it. Each read of DataObject clears it, then fills it
        /// with relation holders that gained this person while the person was new, instead of
        /// saving them.
        /// </summary>
        public static List<DentistClinicRelationHolder> PersonClinicRelations = new List<DentistClinicRelationHolder>();
        /// <summary>
        /// Null means no record is bound, so the next DataObject read creates a new PersonObject.
        /// </summary>
        PersonObject _dataObj = null;
        /// <summary>
        /// Set on every DataObject read; it is true only when that read had to create the object.
        /// </summary>
        bool isNewPerson = false;
        /// <summary>
        /// Snapshot of all local areas taken in the constructor and not reloaded afterwards; both
        /// the selector lists and the relation comparison use it.
        /// </summary>
        ArrayList localAreas;
        /// <summary>
        /// Only assigned through the DataList setter; the menu handlers use it without a null
        /// check, so it must be set before any "Vis" item is clicked.
        /// </summary>
        DataList dl;
        internal MenuItem menuItemShow = new MenuItem("&Vis");
        internal MenuItem menuItemShowAll = new MenuItem("&Alle");
        internal MenuItem menuItemShowActive = new MenuItem("Aktiv&e");
        internal MenuItem menuItemShowInactive = new MenuItem("I&naktive");

        private string allLocalAreasTitle = "Alle lokalområder";
        private string assignedLocalAreasTitle = "Tilknyttet til følgende";

        /// <summary>
        /// InitializeComponent must run first, because Populate fills comboBoxType, which it
        /// creates.
        /// </summary>
        public ctrlPersonAdmin()
		{
			InitializeComponent();
            localAreas = DataManagerFactory.localAreaDataManager.GetDataList().ToArrayList();
            DataManagerFactory.keywordManager.Populate("dentistType", comboBoxType, "");
            // The "Active" item starts checked and disabled to match the isActive = true filter
            // that DataFilterList returns.
            menuItemShowActive.Enabled = false;
            menuItemShowActive.Checked = true;
            menuItemShowActive.Click += new EventHandler(menuItemShowActive_Click);
            menuItemShowAll.Click += new EventHandler(menuItemShowAll_Click);
            menuItemShowInactive.Click += new EventHandler(menuItemShowInactive_Click);
        }

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}


        #region Auto Generated Code
		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            this.textBoxName = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelName = new PrireRel.ObdeRa.Controls.Label();
            this.labelId = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxID = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelInitials = new PrireRel.ObdeRa.Controls.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.textBoxInitials = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLoginID = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxPhone = new PrireRel.ObdeRa.Controls.TextBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.labelType = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxActive = new PrireRel.ObdeRa.Controls.CheckBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.GenericListSelector1 = new PrireRel.ObdeRa.Controls.GenericListSelector();
            this.checkBoxAllowNotifications = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAllowReminders = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.SuspendLayout();
            // 
            // textBoxName
            // 
            this.textBoxName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxName.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxName, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBoxName, false);
            this.textBoxName.Location = new System.Drawing.Point(102, 29);
            this.textBoxName.Name = "textBoxName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxName, true);
            this.textBoxName.Size = new System.Drawing.Size(272, 19);
            this.textBoxName.TabIndex = 2;
            // 
            // labelName
            // 
            this.labelName.BackColor = System.Drawing.Color.Transparent;
            this.labelName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelName.Location = new System.Drawing.Point(8, 32);
            this.labelName.Name = "labelName";
            this.labelName.Size = new System.Drawing.Size(80, 16);
            this.labelName.TabIndex = 4;
            this.labelName.Text = "Navn";
            // 
            // labelId
            // 
            this.labelId.BackColor = System.Drawing.Color.Transparent;
            this.labelId.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelId.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelId.Location = new System.Drawing.Point(8, 8);
            this.labelId.Name = "labelId";
            this.labelId.Size = new System.Drawing.Size(80, 16);
            this.labelId.TabIndex = 6;
            this.labelId.Text = "ID";
            // 
            // textBoxID
            // 
            this.textBoxID.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxID.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxID, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBoxID, false);
            this.guiValidator1.SetIsNumber(this.textBoxID, true);
            this.textBoxID.Location = new System.Drawing.Point(102, 5);
            this.textBoxID.Name = "textBoxID";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxID, true);
            this.textBoxID.Size = new System.Drawing.Size(104, 19);
            this.textBoxID.TabIndex = 1;
            // 
            // labelInitials
            // 
            this.labelInitials.BackColor = System.Drawing.Color.Transparent;
            this.labelInitials.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelInitials.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelInitials.Location = new System.Drawing.Point(8, 61);
            this.labelInitials.Name = "labelInitials";
            this.labelInitials.Size = new System.Drawing.Size(80, 16);
            this.labelInitials.TabIndex = 8;
            this.labelInitials.Text = "Initialer";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // textBoxInitials
            // 
            this.textBoxInitials.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxInitials.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxInitials, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBoxInitials, false);
            this.textBoxInitials.Location = new System.Drawing.Point(102, 56);
            this.textBoxInitials.Name = "textBoxInitials";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxInitials, true);
            this.textBoxInitials.Size = new System.Drawing.Size(104, 19);
            this.textBoxInitials.TabIndex = 9;
            // 
            // textBoxLoginID
            // 
            this.textBoxLoginID.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLoginID.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxLoginID, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBoxLoginID, false);
            this.textBoxLoginID.Location = new System.Drawing.Point(102, 88);
            this.textBoxLoginID.Name = "textBoxLoginID";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxLoginID, true);
            this.textBoxLoginID.Size = new System.Drawing.Size(104, 19);
            this.textBoxLoginID.TabIndex = 11;
            // 
            // textBoxPhone
            // 
            this.textBoxPhone.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPhone.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.guiValidator1.SetHandleTextChanged(this.textBoxPhone, true);
            this.guiValidator1.SetIsPhone(this.textBoxPhone, true);
            this.textBoxPhone.Location = new System.Drawing.Point(102, 146);
            this.textBoxPhone.Name = "textBoxPhone";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPhone, true);
            this.textBoxPhone.Size = new System.Drawing.Size(104, 19);
            this.textBoxPhone.TabIndex = 15;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 91);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(80, 16);
            this.label1.TabIndex = 10;
            this.label1.Text = "Login ID";
            // 
            // labelType
            // 
            this.labelType.BackColor = System.Drawing.Color.Transparent;
            this.labelType.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelType.Location = new System.Drawing.Point(8, 121);
            this.labelType.Name = "labelType";
            this.labelType.Size = new System.Drawing.Size(80, 16);
            this.labelType.TabIndex = 12;
            this.labelType.Text = "Type";
            // 
            // comboBoxType
            // 
            this.comboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxType.Enabled = false;
            this.comboBoxType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxType.Location = new System.Drawing.Point(102, 118);
            this.comboBoxType.MaxDropDownItems = 25;
            this.comboBoxType.Name = "comboBoxType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxType, true);
            this.comboBoxType.Size = new System.Drawing.Size(104, 19);
            this.comboBoxType.TabIndex = 13;
            // 
            // checkBoxActive
            // 
            this.checkBoxActive.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxActive.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxActive.Location = new System.Drawing.Point(7, 207);
            this.checkBoxActive.Name = "checkBoxActive";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxActive, true);
            this.checkBoxActive.Size = new System.Drawing.Size(106, 24);
            this.checkBoxActive.TabIndex = 20;
            this.checkBoxActive.Text = "Aktiv";
            this.checkBoxActive.UseVisualStyleBackColor = false;
            this.checkBoxActive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // GenericListSelector1
            // 
            this.GenericListSelector1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.GenericListSelector1.Location = new System.Drawing.Point(8, 234);
            this.GenericListSelector1.Name = "GenericListSelector1";
            this.guiWatcher1.SetNotifyOnChange(this.GenericListSelector1, true);
            this.GenericListSelector1.Size = new System.Drawing.Size(464, 198);
            this.GenericListSelector1.TabIndex = 25;
            // 
            // checkBoxAllowNotifications
            // 
            this.checkBoxAllowNotifications.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAllowNotifications.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxAllowNotifications.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAllowNotifications.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAllowNotifications.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAllowNotifications.Location = new System.Drawing.Point(6, 167);
            this.checkBoxAllowNotifications.Name = "checkBoxAllowNotifications";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAllowNotifications, true);
            this.checkBoxAllowNotifications.Size = new System.Drawing.Size(107, 24);
            this.checkBoxAllowNotifications.TabIndex = 16;
            this.checkBoxAllowNotifications.Text = "Notifikationer";
            this.checkBoxAllowNotifications.UseVisualStyleBackColor = false;
            this.checkBoxAllowNotifications.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxAllowReminders
            // 
            this.checkBoxAllowReminders.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAllowReminders.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxAllowReminders.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAllowReminders.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAllowReminders.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAllowReminders.Location = new System.Drawing.Point(6, 187);
            this.checkBoxAllowReminders.Name = "checkBoxAllowReminders";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAllowReminders, true);
            this.checkBoxAllowReminders.Size = new System.Drawing.Size(107, 24);
            this.checkBoxAllowReminders.TabIndex = 17;
            this.checkBoxAllowReminders.Text = "Påmindelser";
            this.checkBoxAllowReminders.UseVisualStyleBackColor = false;
            this.checkBoxAllowReminders.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 149);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(80, 16);
            this.label2.TabIndex = 20;
            this.label2.Text = "Telefon";
            // 
            // ctrlPersonAdmin
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxAllowReminders);
            this.Controls.Add(this.checkBoxAllowNotifications);
            this.Controls.Add(this.checkBoxActive);
            this.Controls.Add(this.textBoxPhone);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.GenericListSelector1);
            this.Controls.Add(this.comboBoxType);
            this.Controls.Add(this.labelType);
            this.Controls.Add(this.textBoxLoginID);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.textBoxInitials);
            this.Controls.Add(this.labelInitials);
            this.Controls.Add(this.textBoxID);
            this.Controls.Add(this.labelId);
            this.Controls.Add(this.labelName);
            this.Controls.Add(this.textBoxName);
            this.Name = "ctrlPersonAdmin";
            this.Size = new System.Drawing.Size(488, 439);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion 
        #endregion

        #region IGenericEditableWithFilters Members

        public DataList DataList
        {
            // Write-only; the list is kept so the context menu handlers can change its filters and
            // refresh it.
            set { dl = value; }
        }

        public DataFilterList DataFilterList
        {
            // Builds a new filter list on each get, holding a single isActive = true filter, so
            // the list first shows active persons only.
            get
            {
                DataFilterList ret = new DataFilterList();
                ret.Add(new SingleFieldFilter("isActive", true));
                return ret;
            }
        }

        #endregion

        #region IGenericEditable Members

        public ArrayList ColumnNames
        {
            // Returns a fresh list each call, in the order Id, Navn, Aktiv, Login Id.
            get { return new ArrayList(new string[] { CONST_COLUMN_ID, CONST_COLUMN_NAME, CONST_COLUMN_ACTIVE, CONST_COLUMN_LOGIN_ID }); }
        }

        public ListViewFormat ViewFormat
        {

            get
            {
                return new dvf();
            }
        }

        public UserControl editControl
        {
            get
            {
                return this;
            }
        }

        public PrireRel.Data.DataObject DataObject
        {
            // Has side effects: besides building the object, it saves, creates and removes clinic
            // relation records through the data manager.
            get
            {
                // If guiValidator1 rejects a field, the getter returns null before touching
                // _dataObj or any relation.
                if (!guiValidator1.IsValid(false, true))
                {
                    return null;
                }
                isNewPerson = false;
                if (_dataObj == null)
                {
                    _dataObj = new PersonObject();
                    isNewPerson = true;
                }

                _dataObj.Name = this.textBoxName.Text;
                _dataObj.Initials = textBoxInitials.Text;
                _dataObj.LoginId = textBoxLoginID.Text;
                _dataObj.Phone = textBoxPhone.Text;
                try
                {
                    // Non-numeric or out-of-range text such as "12a" shows a message and returns
                    // null. Name and the other fields are already copied, and a newly created
                    // object stays in _dataObj, so a later read reports isNewPerson as false.
                    _dataObj.DentistId = int.Parse(this.textBoxID.Text);
                }
                catch
                {
                    MessageBox.Show("id skal være et nummer.");
                    this.textBoxID.Select();
                    return null;
                }
                _dataObj.IsActive = this.checkBoxActive.Checked;
                _dataObj.AllowReminders = this.checkBoxAllowReminders.Checked;
                _dataObj.AllowNotifications = this.checkBoxAllowNotifications.Checked;
                checkBoxAllowReminders.Checked = _dataObj.AllowReminders;
                checkBoxAllowNotifications.Checked = _dataObj.AllowNotifications;
                // The object's relation list is replaced wholesale by one entry per assigned local
                // area, each with Type 0.
                List<DentistClinicRelationObject> arr = new List<DentistClinicRelationObject>();
                if (_dataObj.DentistClinicRelations != null)
                {
                    _dataObj.DentistClinicRelations.Clear();
                }
                PersonDataManager dm = (PersonDataManager)DataManagerFactory.personDataManager;
                foreach (LocalAreaObject lao in GenericListSelector1.DestinationList)
                {
                    DentistClinicRelationObject currClinic = new DentistClinicRelationObject();
                    currClinic.DentistId = _dataObj.DentistId;
                    currClinic.ClinicId = lao.ClinicId;
                    currClinic.Type = 0;
                    arr.Add(currClinic);
                }
                _dataObj.DentistClinicRelations = arr;

                // Existing relations keyed by ClinicId; each holder lists the dentist items linked
                // to that clinic.
                Hashtable existingRelations = dm.FindDentistClinicRelationsAsHashTable();
                PersonClinicRelations.Clear();

                DentistClinicRelationHolder personClinicRelation;
                // Compares every known local area with the selector's assigned list. Example for
                // person 7: an assigned area whose holder lacks 7 gets an item added. An assigned
                // area with no holder gets a new holder created. An unassigned area whose holder
                // contains 7 has that item removed.
                foreach (LocalAreaObject lao in localAreas)
                {
                    if ((GenericListSelector1.DestinationList.Contains(lao)))
                    {
                        if (existingRelations.ContainsKey(lao.ClinicId))
                        {
                            personClinicRelation = (DentistClinicRelationHolder)existingRelations[lao.ClinicId];
                            bool exists = false;
                            foreach (DentistClinicRelationItem item in personClinicRelation.DentistClinicRelationItems)
                            {
                                if (item.DentistId == _dataObj.DentistId)
                                {
                                    exists = true;
                                    break;
                                }
                            }
                            // An item is added only when none for this DentistId exists, so
                            // reading twice does not duplicate it.
                            if (!exists)
                            {
                                DentistClinicRelationItem dcr = new DentistClinicRelationItem(_dataObj.DentistId, 0);
                                personClinicRelation.DentistClinicRelationItems.Add(dcr);
                                if (isNewPerson)
                                {
                                    // For a new person the changed holder is only collected in
                                    // PersonClinicRelations; for an existing person it is saved at
                                    // once.
                                    PersonClinicRelations.Add(personClinicRelation);
                                }
                                else
                                {
                                    dm.SaveDentistClinicRelations(personClinicRelation);
                                }
                            }
                        }
                        else
                        {
                            // A missing holder is created immediately whether or not the person is
                            // new.
                            DentistClinicRelationHolder newPersonClinicRelation = new DentistClinicRelationHolder();
                            newPersonClinicRelation.ClinicId = lao.ClinicId;
                            DentistClinicRelationItem item = new DentistClinicRelationItem(_dataObj.DentistId, 0);
                            newPersonClinicRelation.DentistClinicRelationItems.Add(item);
                            dm.CreateDentistClinicRelation(newPersonClinicRelation);
                        }
                    }
                    else
                    {
                        if (existingRelations.ContainsKey(lao.ClinicId))
                        {
                            personClinicRelation = (DentistClinicRelationHolder)existingRelations[lao.ClinicId];
                            foreach (DentistClinicRelationItem item in personClinicRelation.DentistClinicRelationItems)
                            {
                                if (item.DentistId == _dataObj.DentistId)
                                {
                                    // The break right after Remove stops the enumeration before it
                                    // continues over the changed collection. An emptied holder is
                                    // removed rather than saved.
                                    personClinicRelation.DentistClinicRelationItems.Remove(item);
                                    if (personClinicRelation.DentistClinicRelationItems.Count == 0)
                                    {
                                        dm.RemoveDentistClinicRelation(personClinicRelation);
                                    }
                                    else
                                    {
                                        dm.SaveDentistClinicRelations(personClinicRelation);
                                    }
                                    break;
                                }
                            }
                           
                        }
                    }
                }
                return _dataObj;
            }
            set
            {
                // Stores the reference itself, so later reads of DataObject modify the same
                // object.
                _dataObj = (PersonObject)value;
                if (value != null)
                {
                    PersonObject data = (PersonObject)value;
                    this.textBoxName.Text = data.Name.ToString();
                    this.textBoxInitials.Text = data.Initials.ToString();
                    this.textBoxLoginID.Text = data.LoginId.ToString();
                    this.textBoxID.Text = data.DentistId.ToString();
                    // The ID can be edited only for a new entry; an existing person's ID is
                    // locked.
                    this.textBoxID.ReadOnly = true;
                    this.checkBoxActive.Checked = data.IsActive;
                    this.checkBoxAllowNotifications.Checked = data.AllowNotifications;
                    this.checkBoxAllowReminders.Checked = data.AllowReminders;
                    if (data.Phone != null)
                    {
                        this.textBoxPhone.Text = data.Phone;
                    }
                    else
                    {
                        this.textBoxPhone.Text = "";
                    }
                    // The stored numeric type selects the combo item by its string value, and a
                    // missing type falls back to the first item. The getter never copies the combo
                    // value back.
                    if (data.Type.HasValue)
                    {
                        comboBoxType.SelectedValue = data.Type.Value.ToString();
                    }
                    else
                    {
                        comboBoxType.SelectedIndex = 0;
                    }

                    // Offers only active areas that are not already assigned; assigned areas go to
                    // the destination list.
                    ArrayList availableLocalAreas = new ArrayList();
                    foreach (LocalAreaObject lao in localAreas)
                    {

                        if (!data.LocalAreas.Contains(lao) && lao.IsActive)
                        {
                            availableLocalAreas.Add(lao);
                        }
                    }
                    // Both lists show "Name" and use "ClinicId" as the value; the assigned list is
                    // a copy of data.LocalAreas.
                    GenericListSelector1.Bind(allLocalAreasTitle, availableLocalAreas, "Name", "ClinicId", assignedLocalAreasTitle, new ArrayList(data.LocalAreas),
                                              "Name", "ClinicId", true);
                }
                else
                {
                    this.textBoxName.Text = "";
                    this.textBoxID.Text = "";
                    this.textBoxInitials.Text = "";
                    this.textBoxLoginID.Text = "";
                    this.textBoxPhone.Text = "";
                    this.checkBoxActive.Checked = true;
                    this.textBoxID.ReadOnly = false;
                    comboBoxType.SelectedIndex = 0;

                    // For a new entry every local area is offered, including inactive ones, with
                    // none assigned.
                    ArrayList availableLocalAreas = new ArrayList(localAreas);
                    GenericListSelector1.Bind(allLocalAreasTitle, availableLocalAreas, "Name", "ClinicId", assignedLocalAreasTitle, new ArrayList(),
                              "Name", "ClinicId", true);
                    // A new person starts active, with notifications and reminders on.
                    checkBoxAllowNotifications.Checked = true;
                    checkBoxAllowReminders.Checked = true;
                }
            }
        }

        public DataManager DataManager
        {
            get
            {
                // Saving and loading go through the shared person data manager.
                return DataManagerFactory.personDataManager;
            }
        }

        public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
        {
            get
            {
                // Exposes the watcher so the host sees changes in the fields marked with
                // SetNotifyOnChange.
                return guiWatcher1;
            }
        }

        #endregion

        /// <summary>
        /// Turns a PersonObject held in an item's Tag into its row cells.
        /// </summary>
        private class dvf : ListViewFormat
        {

            public override void Populate(CleverListViewItem CLVI)
            {

                PersonObject o = (PersonObject)CLVI.Tag;
                List<string> arr = new List<string>();

                List<object> vor = new List<object>();

                // Emits one cell per column header. arr holds the display text and vor holds the
                // raw value; an unknown header gives "?" in both.
                foreach (ColumnHeader ch in this.ColumnHeaders)
                {
                    switch (ch.Text)
                    {
                        case CONST_COLUMN_ID:
                            // The ID column shows o.Id, not DentistId.
                            arr.Add(o.Id.ToString());
                            vor.Add(o.Id);
                            break;
                        case CONST_COLUMN_NAME:
                            arr.Add(o.Name);
                            vor.Add(o.Name);
                            break;
                        case CONST_COLUMN_ACTIVE:
                            // Displays "Ja"/"Nej" while keeping the raw boolean as the value.
                            arr.Add(o.IsActive ? "Ja" : "Nej");
                            vor.Add(o.IsActive);
                            break;
                        case CONST_COLUMN_LOGIN_ID:
                            arr.Add(o.LoginId);
                            vor.Add(o.LoginId);
                            break;
                        default:
                            arr.Add("?");
                            vor.Add("?");
                            break;
                    }
                }
                CLVI.Populate(arr, vor);
            }
        }


        #region IGenericEditableWithContextMenu Members

        ContextMenu IGenericEditableWithContextMenu.ContextMenu
        {    
            // Each set appends a separator and the "Vis" submenu with its three items to the menu
            // it is given.
            set 
            {
                this.cm = value;
                this.cm.MenuItems.Add("-");
                this.cm.MenuItems.Add(this.menuItemShow);
                this.menuItemShow.MenuItems.Add(this.menuItemShowAll);
                this.menuItemShow.MenuItems.Add(this.menuItemShowActive);
                this.menuItemShow.MenuItems.Add(this.menuItemShowInactive);
            }
        }

        /// <summary>
        /// Re-enables and unchecks all three items, then disables and checks the chosen one so it
        /// cannot be picked again. It replaces the filters with isActive = false and reloads the
        /// list.
        /// </summary>
        private void menuItemShowInactive_Click(object sender, EventArgs e)
        {
            foreach (MenuItem mi in menuItemShow.MenuItems)
            {
                mi.Enabled = true;
                mi.Checked = false;
            }
            menuItemShowInactive.Enabled = false;
            menuItemShowInactive.Checked = true;
            dl.Filters.Clear();
            dl.Filters.Add(new SingleFieldFilter("isActive", false));
            dl.Refresh();
        }

        /// <summary>
        /// Clearing the filters without adding one shows active and inactive persons alike.
        /// </summary>
        private void menuItemShowAll_Click(object sender, EventArgs e)
        {
            foreach (MenuItem mi in menuItemShow.MenuItems)
            {
                mi.Enabled = true;
                mi.Checked = false;
            }
            menuItemShowAll.Enabled = false;
            menuItemShowAll.Checked = true;
            dl.Filters.Clear();
            dl.Refresh();
        }

        /// <summary>
        /// Restores the default filter, isActive = true, matching the initial state set in the
        /// constructor.
        /// </summary>
        private void menuItemShowActive_Click(object sender, EventArgs e)
        {
            foreach (MenuItem mi in menuItemShow.MenuItems)
            {
                mi.Enabled = true;
                mi.Checked = false;
            }

            menuItemShowActive.Enabled = false;
            menuItemShowActive.Checked = true;
            dl.Filters.Clear();
            dl.Filters.Add(new SingleFieldFilter("isActive", true));
            dl.Refresh();
        }
        #endregion
    }
}
