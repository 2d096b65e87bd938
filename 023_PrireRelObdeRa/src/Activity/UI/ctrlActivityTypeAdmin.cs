/*
 * A Windows Forms user control that edits one activity-type record and tells a generic list how to
 * show activity types. A caller reads ColumnNames and ViewFormat to build list rows. It assigns a
 * record through the DataObject setter to fill the inputs, and reads the getter to copy the inputs
 * back into that same object. The district and person combo boxes are filled with active records
 * and switched on and off by their "use default" check boxes. Context-menu items added through the
 * interface switch the list held in dl between archived, non-archived and all records by replacing
 * its filters and refreshing it.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Diagnostics;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;

using PrireRel.ObdeRa.Framework;

using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Activity.UI
{
	/// <summary>
	/// Summary description for ctrlActivityTypeAdmin.
	/// </summary>
	public class ctrlActivityTypeAdmin : System.Windows.Forms.UserControl, PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditable, PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditableWithFilters, PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditableWithContextMenu
	{
		/// <summary>
		/// In InitializeComponent every input control is registered with this watcher through
		/// SetNotifyOnChange, and the GUIWatcher property exposes it to callers.
		/// </summary>
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		
		private PrireRel.ObdeRa.Controls.TextBox textBoxName;
		private PrireRel.ObdeRa.Controls.Label labelName;
		private PrireRel.ObdeRa.Controls.Label label1;
		private PrireRel.ObdeRa.Controls.Label label2;
		private PrireRel.ObdeRa.Controls.Label label3;
		private PrireRel.ObdeRa.Controls.Label label4;
		private PrireRel.ObdeRa.Controls.Label label5;
		private PrireRel.ObdeRa.Controls.Label label6;
		private PrireRel.ObdeRa.Controls.Label label7;
		private PrireRel.Controls.ColorPickerPanel colorPickerPanelActivityTypeColor;
		private PrireRel.ObdeRa.Controls.TextBox textBoxOffset;
		private PrireRel.ObdeRa.Controls.TextBox textBoxDuration;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxUseDefaultDistrict;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxDistricts;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxUseDefaultPerson;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxPersons;
		private PrireRel.ObdeRa.Controls.TextBox textBoxPrinterFriendly;
		private PrireRel.ObdeRa.Controls.TextBox textBoxPrinterExplanation;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxIsArchived;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private PrireRel.ObdeRa.Controls.Label label8;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxBookingCategory;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxAllowNotification;

		/// <summary>
		/// Fills both combos with active records shown by Name, wires the check boxes that enable
		/// those combos, and fills the booking-category combo from the BookingCategories enum. The
		/// DataObject setter fills the district and person combos again each time a record is
		/// assigned.
		/// </summary>
		public ctrlActivityTypeAdmin()
		{
			// Windows Forms Designer support.
			//
			InitializeComponent();
			//
			// Populate
			//
			((DistrictDataManager)(PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager)).GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxDistricts, "Name");
			((PersonDataManager)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager).GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxPersons, "Name");
			//
			// Some special extra events
			//
			checkBoxUseDefaultDistrict.CheckedChanged += new System.EventHandler(this.CheckBoxUseDefaultDistrict_CheckedChanged);
			checkBoxUseDefaultPerson.CheckedChanged += new System.EventHandler(this.CheckBoxUseDefaultPerson_CheckedChanged);
			//
			// ContextMenu
			//
			this.menuItemShowActive.Enabled = false;
			this.menuItemShowActive.Checked = true;
			this.menuItemShowActive.Click += new System.EventHandler(this.MenuItemShowActive_Click);
			this.menuItemShowAll.Click += new System.EventHandler(this.MenuItemShowAll_Click);
			this.menuItemShowInactive.Click += new System.EventHandler(this.MenuItemShowInactive_Click);
			//
			// BookingCategory
			//
			PrireRel.Framework.Populator.Populate<ActivityTypeObject.BookingCategories>(comboBoxBookingCategory, false);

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

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.colorPickerPanelActivityTypeColor = new PrireRel.Controls.ColorPickerPanel();
			this.comboBoxBookingCategory = new PrireRel.ObdeRa.Controls.ComboBox();
			this.label8 = new PrireRel.ObdeRa.Controls.Label();
			this.checkBoxIsArchived = new PrireRel.ObdeRa.Controls.CheckBox();
			this.textBoxPrinterExplanation = new PrireRel.ObdeRa.Controls.TextBox();
			this.label7 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxPrinterFriendly = new PrireRel.ObdeRa.Controls.TextBox();
			this.label6 = new PrireRel.ObdeRa.Controls.Label();
			this.comboBoxPersons = new PrireRel.ObdeRa.Controls.ComboBox();
			this.checkBoxUseDefaultPerson = new PrireRel.ObdeRa.Controls.CheckBox();
			this.comboBoxDistricts = new PrireRel.ObdeRa.Controls.ComboBox();
			this.checkBoxUseDefaultDistrict = new PrireRel.ObdeRa.Controls.CheckBox();
			this.label5 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxDuration = new PrireRel.ObdeRa.Controls.TextBox();
			this.label4 = new PrireRel.ObdeRa.Controls.Label();
			this.label3 = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxOffset = new PrireRel.ObdeRa.Controls.TextBox();
			this.label2 = new PrireRel.ObdeRa.Controls.Label();
			this.label1 = new PrireRel.ObdeRa.Controls.Label();
			this.labelName = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxName = new PrireRel.ObdeRa.Controls.TextBox();
			this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
			this.checkBoxAllowNotification = new PrireRel.ObdeRa.Controls.CheckBox();
			this.SuspendLayout();
			// 
			// colorPickerPanelActivityTypeColor
			// 
			this.colorPickerPanelActivityTypeColor.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.colorPickerPanelActivityTypeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.colorPickerPanelActivityTypeColor.Color = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.colorPickerPanelActivityTypeColor.ColorAsHexString = "ffffff";
			this.colorPickerPanelActivityTypeColor.Location = new System.Drawing.Point(432, 8);
			this.colorPickerPanelActivityTypeColor.Name = "colorPickerPanelActivityTypeColor";
			this.guiWatcher1.SetNotifyOnChange(this.colorPickerPanelActivityTypeColor, true);
			this.colorPickerPanelActivityTypeColor.Size = new System.Drawing.Size(16, 16);
			this.colorPickerPanelActivityTypeColor.TabIndex = 2;
			// 
			// comboBoxBookingCategory
			// 
			this.comboBoxBookingCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxBookingCategory.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxBookingCategory.Location = new System.Drawing.Point(72, 196);
			this.comboBoxBookingCategory.MaxDropDownItems = 25;
			this.comboBoxBookingCategory.Name = "comboBoxBookingCategory";
			this.guiWatcher1.SetNotifyOnChange(this.comboBoxBookingCategory, true);
			this.comboBoxBookingCategory.Size = new System.Drawing.Size(82, 20);
			this.comboBoxBookingCategory.TabIndex = 15;
			// 
			// label8
			// 
			this.label8.BackColor = System.Drawing.Color.Transparent;
			this.label8.Font = new System.Drawing.Font("Verdana", 7F);
			this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label8.Location = new System.Drawing.Point(6, 199);
			this.label8.Name = "label8";
			this.label8.Size = new System.Drawing.Size(92, 16);
			this.label8.TabIndex = 31;
			this.label8.Text = "Bruges til";
			// 
			// checkBoxIsArchived
			// 
			this.checkBoxIsArchived.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxIsArchived.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxIsArchived.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxIsArchived.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxIsArchived.Location = new System.Drawing.Point(7, 381);
			this.checkBoxIsArchived.Name = "checkBoxIsArchived";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxIsArchived, true);
			this.checkBoxIsArchived.Size = new System.Drawing.Size(256, 16);
			this.checkBoxIsArchived.TabIndex = 40;
			this.checkBoxIsArchived.Text = "Arkiveret - Bruges ikke til nye aktiviteter";
			this.checkBoxIsArchived.UseVisualStyleBackColor = false;
			this.checkBoxIsArchived.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// textBoxPrinterExplanation
			// 
			this.textBoxPrinterExplanation.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxPrinterExplanation.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxPrinterExplanation.Location = new System.Drawing.Point(7, 309);
			this.textBoxPrinterExplanation.Multiline = true;
			this.textBoxPrinterExplanation.Name = "textBoxPrinterExplanation";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxPrinterExplanation, true);
			this.textBoxPrinterExplanation.Size = new System.Drawing.Size(440, 64);
			this.textBoxPrinterExplanation.TabIndex = 30;
			// 
			// label7
			// 
			this.label7.BackColor = System.Drawing.Color.Transparent;
			this.label7.Font = new System.Drawing.Font("Verdana", 7F);
			this.label7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label7.Location = new System.Drawing.Point(7, 285);
			this.label7.Name = "label7";
			this.label7.Size = new System.Drawing.Size(312, 16);
			this.label7.TabIndex = 29;
			this.label7.Text = "Hvis udskriften giver mulighed for en kort forklaring:";
			// 
			// textBoxPrinterFriendly
			// 
			this.textBoxPrinterFriendly.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxPrinterFriendly.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxPrinterFriendly.Location = new System.Drawing.Point(7, 253);
			this.textBoxPrinterFriendly.Name = "textBoxPrinterFriendly";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxPrinterFriendly, true);
			this.textBoxPrinterFriendly.Size = new System.Drawing.Size(440, 19);
			this.textBoxPrinterFriendly.TabIndex = 20;
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.Font = new System.Drawing.Font("Verdana", 7F);
			this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label6.Location = new System.Drawing.Point(7, 229);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(328, 16);
			this.label6.TabIndex = 27;
			this.label6.Text = "Når denne aktivitetstype bruges i udskrifter, skal den betegnes:";
			// 
			// comboBoxPersons
			// 
			this.comboBoxPersons.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxPersons.Enabled = false;
			this.comboBoxPersons.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxPersons.Location = new System.Drawing.Point(280, 136);
			this.comboBoxPersons.MaxDropDownItems = 25;
			this.comboBoxPersons.Name = "comboBoxPersons";
			this.guiWatcher1.SetNotifyOnChange(this.comboBoxPersons, true);
			this.comboBoxPersons.Size = new System.Drawing.Size(168, 19);
			this.comboBoxPersons.TabIndex = 8;
			// 
			// checkBoxUseDefaultPerson
			// 
			this.checkBoxUseDefaultPerson.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxUseDefaultPerson.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxUseDefaultPerson.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxUseDefaultPerson.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxUseDefaultPerson.Location = new System.Drawing.Point(8, 136);
			this.checkBoxUseDefaultPerson.Name = "checkBoxUseDefaultPerson";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxUseDefaultPerson, true);
			this.checkBoxUseDefaultPerson.Size = new System.Drawing.Size(256, 16);
			this.checkBoxUseDefaultPerson.TabIndex = 7;
			this.checkBoxUseDefaultPerson.Text = "Denne aktivitetstype udføres typisk af:";
			this.checkBoxUseDefaultPerson.UseVisualStyleBackColor = false;
			this.checkBoxUseDefaultPerson.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// comboBoxDistricts
			// 
			this.comboBoxDistricts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxDistricts.Enabled = false;
			this.comboBoxDistricts.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxDistricts.Location = new System.Drawing.Point(280, 104);
			this.comboBoxDistricts.MaxDropDownItems = 25;
			this.comboBoxDistricts.Name = "comboBoxDistricts";
			this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistricts, true);
			this.comboBoxDistricts.Size = new System.Drawing.Size(168, 19);
			this.comboBoxDistricts.TabIndex = 6;
			// 
			// checkBoxUseDefaultDistrict
			// 
			this.checkBoxUseDefaultDistrict.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxUseDefaultDistrict.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxUseDefaultDistrict.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxUseDefaultDistrict.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxUseDefaultDistrict.Location = new System.Drawing.Point(8, 104);
			this.checkBoxUseDefaultDistrict.Name = "checkBoxUseDefaultDistrict";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxUseDefaultDistrict, true);
			this.checkBoxUseDefaultDistrict.Size = new System.Drawing.Size(272, 16);
			this.checkBoxUseDefaultDistrict.TabIndex = 5;
			this.checkBoxUseDefaultDistrict.Text = "Til denne aktivitetstype skal typisk bruge distrikt:";
			this.checkBoxUseDefaultDistrict.UseVisualStyleBackColor = false;
			this.checkBoxUseDefaultDistrict.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// label5
			// 
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.Font = new System.Drawing.Font("Verdana", 7F);
			this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label5.Location = new System.Drawing.Point(225, 72);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(60, 16);
			this.label5.TabIndex = 22;
			this.label5.Text = "minutter";
			// 
			// textBoxDuration
			// 
			this.textBoxDuration.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxDuration.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxDuration.Location = new System.Drawing.Point(198, 70);
			this.textBoxDuration.Name = "textBoxDuration";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxDuration, true);
			this.textBoxDuration.Size = new System.Drawing.Size(20, 19);
			this.textBoxDuration.TabIndex = 4;
			// 
			// label4
			// 
			this.label4.BackColor = System.Drawing.Color.Transparent;
			this.label4.Font = new System.Drawing.Font("Verdana", 7F);
			this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label4.Location = new System.Drawing.Point(8, 72);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(192, 16);
			this.label4.TabIndex = 20;
			this.label4.Text = "Aktiviteter af denne type tager typisk";
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.Font = new System.Drawing.Font("Verdana", 7F);
			this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label3.Location = new System.Drawing.Point(268, 40);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(108, 16);
			this.label3.TabIndex = 19;
			this.label3.Text = "dage ude i fremtiden";
			// 
			// textBoxOffset
			// 
			this.textBoxOffset.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxOffset.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxOffset.Location = new System.Drawing.Point(238, 37);
			this.textBoxOffset.Name = "textBoxOffset";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxOffset, true);
			this.textBoxOffset.Size = new System.Drawing.Size(20, 19);
			this.textBoxOffset.TabIndex = 3;
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 7F);
			this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label2.Location = new System.Drawing.Point(8, 40);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(232, 16);
			this.label2.TabIndex = 17;
			this.label2.Text = "Aktiviteter af denne type, skal default foreslås ";
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 7F);
			this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label1.Location = new System.Drawing.Point(392, 8);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(32, 16);
			this.label1.TabIndex = 16;
			this.label1.Text = "Farve";
			this.label1.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// labelName
			// 
			this.labelName.BackColor = System.Drawing.Color.Transparent;
			this.labelName.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelName.Location = new System.Drawing.Point(8, 8);
			this.labelName.Name = "labelName";
			this.labelName.Size = new System.Drawing.Size(40, 16);
			this.labelName.TabIndex = 4;
			this.labelName.Text = "Navn";
			// 
			// textBoxName
			// 
			this.textBoxName.Font = new System.Drawing.Font("Verdana", 7F);
			this.textBoxName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxName.Location = new System.Drawing.Point(56, 4);
			this.textBoxName.Name = "textBoxName";
			this.guiWatcher1.SetNotifyOnChange(this.textBoxName, true);
			this.textBoxName.Size = new System.Drawing.Size(256, 19);
			this.textBoxName.TabIndex = 1;
			// 
			// checkBoxAllowNotification
			// 
			this.checkBoxAllowNotification.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAllowNotification.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAllowNotification.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxAllowNotification.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.checkBoxAllowNotification.Location = new System.Drawing.Point(8, 166);
			this.checkBoxAllowNotification.Name = "checkBoxAllowNotification";
			this.guiWatcher1.SetNotifyOnChange(this.checkBoxAllowNotification, true);
			this.checkBoxAllowNotification.Size = new System.Drawing.Size(105, 16);
			this.checkBoxAllowNotification.TabIndex = 10;
			this.checkBoxAllowNotification.Text = "Aftale SMS";
			this.checkBoxAllowNotification.UseVisualStyleBackColor = false;
			this.checkBoxAllowNotification.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
			// 
			// ctrlActivityTypeAdmin
			// 
			this.Controls.Add(this.checkBoxAllowNotification);
			this.Controls.Add(this.comboBoxBookingCategory);
			this.Controls.Add(this.label8);
			this.Controls.Add(this.checkBoxIsArchived);
			this.Controls.Add(this.textBoxPrinterExplanation);
			this.Controls.Add(this.label7);
			this.Controls.Add(this.textBoxPrinterFriendly);
			this.Controls.Add(this.label6);
			this.Controls.Add(this.comboBoxPersons);
			this.Controls.Add(this.checkBoxUseDefaultPerson);
			this.Controls.Add(this.comboBoxDistricts);
			this.Controls.Add(this.checkBoxUseDefaultDistrict);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.textBoxDuration);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.textBoxOffset);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.colorPickerPanelActivityTypeColor);
			this.Controls.Add(this.labelName);
			this.Controls.Add(this.textBoxName);
			this.Name = "ctrlActivityTypeAdmin";
			this.Size = new System.Drawing.Size(456, 407);
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion
		/// <summary>
		/// There are four headings, in the same order as the cells that dvf.Populate adds and its
		/// SortValues. The first heading is blank because that cell shows only the type's colour.
		/// </summary>
		public ArrayList ColumnNames
		{
			get
			{
				return new ArrayList {" ", "Navn", "Arkiveret", "ID"};
			}
		}

		private class dvf : PrireRel.Controls.ListViewFormat
		{
			/// <summary>
			/// Holds one converter per format instance, reused for every row it fills.
			/// </summary>
			private ColorConverter cc = new ColorConverter();

			/// <summary>
			/// Copies the item's current colours and font onto every cell and turns off
			/// UseItemStyleForSubItems. Setting CLVI.BackColor afterwards therefore recolours only
			/// the first, blank cell with the activity colour, while the other cells keep the plain
			/// look.
			/// </summary>
			public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
			{
				PrireRel.ObdeRa.Activity.DL.ActivityTypeObject ATO = (PrireRel.ObdeRa.Activity.DL.ActivityTypeObject) CLVI.Tag;
				CLVI.Text = " ";
				CLVI.SubItems.Add(ATO.Description.ToString());
				CLVI.SubItems.Add(ATO.IsArchived ? "Ja" : "Nej");
				CLVI.SubItems.Add(ATO.Id.ToString());

				CLVI.SortValues = new object[]{"", ATO.Description, ATO.IsArchived, ATO.Id};

				CLVI.UseItemStyleForSubItems = false;
				foreach (ListViewItem.ListViewSubItem LVIS in CLVI.SubItems)
				{
					LVIS.BackColor = CLVI.BackColor;
					LVIS.ForeColor = CLVI.ForeColor;
					LVIS.Font = CLVI.Font;
				}
				// The stored hex string, e.g. "ffffff", becomes "&Hffffff", which the converter
				// reads as a hexadecimal number.
				CLVI.BackColor = (Color)cc.ConvertFromString("&H"+ATO.Color);
			}
		}

		/// <summary>
		/// Builds a new dvf on each read.
		/// </summary>
		public ListViewFormat ViewFormat
		{
			get
			{
				return new dvf();
			}
		}

		#region IGenericEditable Members

		public UserControl editControl
		{
			get
			{
				return (this);
			}
		}

		/// <summary>
		/// Holds the record being edited. The getter writes the inputs into this same instance. It
		/// creates a new ActivityTypeObject only when none has been assigned, which includes after
		/// the setter was given null.
		/// </summary>
		PrireRel.Data.DataObject _dataObj;
		
		public PrireRel.Data.DataObject DataObject
		{
			get
			{
				if (_dataObj == null)
				{
					_dataObj = new ActivityTypeObject();
				}
				ActivityTypeObject ATO = (ActivityTypeObject)_dataObj;
				
				ATO.Description = textBoxName.Text;
				ATO.Color = colorPickerPanelActivityTypeColor.ColorAsHexString;

				// An empty box maps to 0, so "" gives 0 and "14" gives 14. The duration below uses
				// the same rule.
				ATO.DefaultBookingOffset = (textBoxOffset.Text == "") ? 0 : int.Parse(textBoxOffset.Text);
				ATO.DefaultDuration = (textBoxDuration.Text == "") ? 0 : int.Parse(textBoxDuration.Text);
				ATO.PrinterFriendlyText = textBoxPrinterFriendly.Text;
				ATO.PrinterExplanation = textBoxPrinterExplanation.Text;

				ATO.IsArchived = checkBoxIsArchived.Checked;

				// A default district is stored only when its box is ticked and an item is
				// selected, with SelectedValue parsed through its string form. In every other case
				// the default is cleared to null. Persons follow the same rule below.
				if (checkBoxUseDefaultDistrict.Checked && comboBoxDistricts.SelectedValue != null) { ATO.DefaultChairId = int.Parse(comboBoxDistricts.SelectedValue.ToString()); }
				else { ATO.DefaultChairId = null; }

				if (checkBoxUseDefaultPerson.Checked && comboBoxPersons.SelectedValue != null) { ATO.DefaultDentistId = int.Parse(comboBoxPersons.SelectedValue.ToString()); }
				else { ATO.DefaultDentistId = null; }

				// The category is stored as the combo position, and the setter writes it back as
				// SelectedIndex. Both depend on the order the constructor filled the combo from
				// BookingCategories.
				ATO.BookingCategory = comboBoxBookingCategory.SelectedIndex;

				ATO.AllowNotification = checkBoxAllowNotification.Checked;

				return (ATO);
			}
			set
			{
				// The record is kept before the inputs are filled so that a later read of the
				// getter updates this instance.
				_dataObj = value;
				if (value != null)
				{
					ActivityTypeObject ATO = (ActivityTypeObject) value;
					textBoxName.Text = ATO.Description.ToString();
					colorPickerPanelActivityTypeColor.ColorAsHexString = ATO.Color.ToString();

					// A null duration or offset is shown as "0", so reading the getter back stores
					// 0 rather than null.
					textBoxDuration.Text = ATO.DefaultDuration == null ? "0" : ATO.DefaultDuration.ToString();
					textBoxOffset.Text = ATO.DefaultBookingOffset != null ? ATO.DefaultBookingOffset.ToString() : "0";
					textBoxPrinterExplanation.Text = ATO.PrinterExplanation.ToString();
					textBoxPrinterFriendly.Text = ATO.PrinterFriendlyText.ToString();

					checkBoxIsArchived.Checked = ATO.IsArchived;

					// The box is cleared first and ticked again only if the saved district turns
					// up among the refilled combo items. PopulateEnsurePresence receives the saved
					// id. The object is then fetched through ddm by that id, and the containment
					// check decides whether it is selected and the combo enabled.
					checkBoxUseDefaultDistrict.Checked = false;
					if (ATO.DefaultChairId != null)
					{
						PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).PopulateEnsurePresence(comboBoxDistricts, ATO.DefaultChairId.Value, "Name");
						DistrictObject DO = (DistrictObject) ddm.GetObjectByID(ATO.DefaultChairId.Value.ToString());
						if (comboBoxDistricts.Items.Contains(DO))
						{
							comboBoxDistricts.SelectedItem = DO;
							checkBoxUseDefaultDistrict.Checked = true;
							comboBoxDistricts.Enabled = true;
						}
					}
					else
					{
						PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxDistricts, "Name");
					}

					// Persons follow the same steps as districts: clear the box, refill with the
					// saved id, fetch through pdm and select only if the object is among the
					// items.
					checkBoxUseDefaultPerson.Checked = false;
					if (ATO.DefaultDentistId != null)
					{
						PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).PopulateEnsurePresence(comboBoxPersons, ATO.DefaultDentistId.Value, "Name");
						PersonObject PO = (PersonObject) pdm.GetObjectByID(ATO.DefaultDentistId.ToString());
						if (comboBoxPersons.Items.Contains(PO))
						{
							comboBoxPersons.SelectedItem = PO;
							checkBoxUseDefaultPerson.Checked = true;
							comboBoxPersons.Enabled = true;
						}
					}
					else
					{
						PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxPersons, "Name");
					}

					comboBoxBookingCategory.SelectedIndex = ATO.BookingCategory;

					checkBoxAllowNotification.Checked = ATO.AllowNotification;
				}
				else
				{
					// Defaults for a new record are the name "Ny aktivitetstype", the colour
					// white, offset 0, duration 10 minutes, the first booking category and no
					// defaults. Both combos are disabled but preselect their first item when they
					// have any.
					PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxDistricts, "Name");
					PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(comboBoxPersons, "Name");

					textBoxName.Text = "Ny aktivitetstype";

					comboBoxDistricts.Enabled = false;
					comboBoxPersons.Enabled = false;

					if (comboBoxDistricts.Items.Count > 0) { comboBoxDistricts.SelectedIndex = 0; }
					if (comboBoxPersons.Items.Count > 0) { comboBoxPersons.SelectedIndex = 0; }

					checkBoxIsArchived.Checked = false;

					checkBoxUseDefaultDistrict.Checked = false;
					checkBoxUseDefaultPerson.Checked = false;

					colorPickerPanelActivityTypeColor.Color = Color.White;

					textBoxOffset.Text = "0";
					textBoxDuration.Text = "10";
					textBoxPrinterExplanation.Text = "";
					textBoxPrinterFriendly.Text = "";

					checkBoxUseDefaultDistrict.Checked = false;
					checkBoxUseDefaultPerson.Checked = false;

					comboBoxBookingCategory.SelectedIndex = 0;

					checkBoxAllowNotification.Checked = false;
				}
			}
		}

		/// <summary>
		/// Returns the activity-type data manager from DataManagerFactory as the manager for the
		/// records edited here.
		/// </summary>
		public PrireRel.Data.DataManager DataManager
		{
			get
			{
				return PrireRel.ObdeRa.Data.DataManagerFactory.activityTypeDataManager;
			}
		}

		public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
		{
			get { return (guiWatcher1); }
		}

		#endregion

		/// <summary>
		/// These casts run when the control is constructed. The DataObject setter uses ddm and pdm
		/// to look up the saved district and person by id.
		/// </summary>
		DistrictDataManager ddm = (DistrictDataManager)PrireRel.ObdeRa.Data.DataManagerFactory.districtDataManager;
		PersonDataManager pdm = (PersonDataManager)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager;
		/// <summary>
		/// Keeps the district combo's Enabled equal to the box's Checked state. Ticking the box in
		/// the setter fires this handler too.
		/// </summary>
		private void CheckBoxUseDefaultDistrict_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxUseDefaultDistrict.Checked) {comboBoxDistricts.Enabled = true;}
			else {comboBoxDistricts.Enabled = false;}
		}

		private void CheckBoxUseDefaultPerson_CheckedChanged(object sender, System.EventArgs e)
		{
			if (checkBoxUseDefaultPerson.Checked) {comboBoxPersons.Enabled = true;}
			else {comboBoxPersons.Enabled = false;}
		}

		/// <summary>
		/// Set by the caller through the DataList property. The three menu handlers replace its
		/// filters and refresh it.
		/// </summary>
		private PrireRel.Data.DataList dl;
		#region IGenericEditableWithFilters Members

		public PrireRel.Data.DataList DataList
		{
			set
			{
				dl = value;
			}
		}

		/// <summary>
		/// Returns a new list on each read holding one isArchived = false filter, which matches the
		/// entry the constructor marks as checked.
		/// </summary>
		public PrireRel.Data.DataFilterList DataFilterList
		{
			get
			{
				PrireRel.Data.DataFilterList filters = new DataFilterList();
				filters.Add(new SingleFieldFilter("isArchived", false));
				return (filters);
			}
		}

		#endregion

		#region IGenericEditableWithContextMenu Members

		internal MenuItem menuItemShow = new MenuItem("&Vis");
		internal MenuItem menuItemShowAll = new MenuItem("&Alle");
		internal MenuItem menuItemShowActive = new MenuItem("&Ikke Arkiverede");
		internal MenuItem menuItemShowInactive = new MenuItem("A&rkiverede");

		ContextMenu cm;
		/// <summary>
		/// Implemented explicitly, so it is reachable only through the interface. Each assignment
		/// appends a separator and the "Vis" submenu with its three choices to the given menu.
		/// </summary>
		ContextMenu PrireRel.ObdeRa.Administration.UI.Generic.IGenericEditableWithContextMenu.ContextMenu
		{
			set
			{
				cm = value;
				cm.MenuItems.Add("-");
				cm.MenuItems.Add(menuItemShow);
				menuItemShow.MenuItems.Add(menuItemShowAll);
				menuItemShow.MenuItems.Add(menuItemShowActive);
				menuItemShow.MenuItems.Add(menuItemShowInactive);
			}
		}

		/// <summary>
		/// All three view handlers follow one pattern. They re-enable and uncheck every entry,
		/// disable and check the chosen one, then clear dl's filters, add the matching one and
		/// refresh. This one shows archived records.
		/// </summary>
		private void MenuItemShowInactive_Click(object sender, System.EventArgs e)
		{
			foreach (MenuItem MI in this.menuItemShow.MenuItems)
			{
				MI.Enabled = true;
				MI.Checked = false;
			}
			menuItemShowInactive.Enabled = false;
			menuItemShowInactive.Checked = true;
			dl.Filters.Clear();
			dl.Filters.Add(new PrireRel.Data.Filters.SingleFieldFilter("isArchived", true));
			dl.Refresh();
		}

		/// <summary>
		/// Clears the filters and adds none, so the refreshed list holds archived and non-archived
		/// records alike.
		/// </summary>
		private void MenuItemShowAll_Click(object sender, System.EventArgs e)
		{
			foreach (MenuItem MI in this.menuItemShow.MenuItems)
			{
				MI.Enabled = true;
				MI.Checked = false;
			}
			menuItemShowAll.Enabled = false;
			menuItemShowAll.Checked = true;
			dl.Filters.Clear();
			dl.Refresh();
		}

		/// <summary>
		/// Shows non-archived records again, restoring the same isArchived = false filter that
		/// DataFilterList supplies at start.
		/// </summary>
		private void MenuItemShowActive_Click(object sender, System.EventArgs e)
		{
			foreach (MenuItem MI in this.menuItemShow.MenuItems)
			{
				MI.Enabled = true;
				MI.Checked = false;
			}
			menuItemShowActive.Enabled = false;
			menuItemShowActive.Checked = true;
			dl.Filters.Clear();
			dl.Filters.Add(new PrireRel.Data.Filters.SingleFieldFilter("isArchived", false));
			dl.Refresh();
		}
		#endregion
	}
}
