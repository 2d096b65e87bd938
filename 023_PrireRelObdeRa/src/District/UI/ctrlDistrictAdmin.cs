/*
 * A WinForms user control that edits one district record and supplies the list settings for a
 * generic administration host. It binds the local-area combo box when constructed. Reading
 * DataObject copies the name, local area and active flag from the form into a DistrictObject, and
 * setting it fills the form. The host also hands in a DataList and a context menu, and the control
 * adds a "Vis" submenu to that menu. Its three items swap the list's filters between active,
 * inactive and all, then refresh the list, so the DataList setter has to run before any of them is
 * clicked.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Administration.UI.Generic;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.LocalArea.DL;
using log4net;
using System.Reflection;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.District.UI
{
	/// <summary>
	/// Administration control for districts.
	/// </summary>
	public class ctrlDistrictAdmin : System.Windows.Forms.UserControl, IGenericEditable, IGenericEditableWithFilters, IGenericEditableWithContextMenu
	{
        #region Private Member Functions
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);
		private PrireRel.ObdeRa.Controls.Label labelName;
		private PrireRel.ObdeRa.Controls.Label labelLocalArea;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
		private PrireRel.ObdeRa.Controls.TextBox textBox1;
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		private System.ComponentModel.IContainer components;

		private PrireRel.Controls.GUIValidator guiValidator1;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxActive;
		private PrireRel.ObdeRa.Controls.Label label2;

		/// <summary>
		/// Static and shared by every instance; dvf uses it to turn a district's LocalAreaId into
		/// the local area's name.
		/// </summary>
		static LocalAreaDataManager ladm = (LocalAreaDataManager)DataManagerFactory.localAreaDataManager;
		class dvf : PrireRel.Controls.ListViewFormat
		{
			/// <summary>
			/// Fills one list row from the DistrictObject held in the item's Tag, in the same
			/// column order as ColumnNames: name, local area name looked up by id, then "Ja" or
			/// "Nej" for the active flag.
			/// </summary>
			public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
			{
				DistrictObject districtObject = ((DistrictObject)CLVI.Tag);
				LocalAreaObject lao = (LocalAreaObject)ladm.GetObjectByID(districtObject.LocalAreaId.ToString());

				CLVI.Text = districtObject.Name.ToString();
				CLVI.SubItems.Add(lao.Name);
				CLVI.SubItems.Add(districtObject.IsActive ? "Ja" : "Nej");
			}
		}
		#endregion

		#region Designer Code
		
		public ctrlDistrictAdmin()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// Bind relations-combo-box
            comboBoxLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(), "Name", "");

            // Active starts checked and disabled to match the default filter from DataFilterList.
            // The disabled item marks the current choice, so it cannot be clicked again.
            menuItemShowActive.Enabled = false;
            menuItemShowActive.Checked = true;

            menuItemShowActive.Click += new EventHandler(menuItemShowActive_Click);         
            menuItemShowAll.Click += new System.EventHandler(menuItemShowAll_Click);
			menuItemShowInactive.Click += new System.EventHandler(menuItemShowInactive_Click);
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
            this.textBox1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelName = new PrireRel.ObdeRa.Controls.Label();
            this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.checkBoxActive = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.SuspendLayout();
            // 
            // textBox1
            // 
            this.textBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBox1, true);
            this.guiValidator1.SetIsBlankAllowed(this.textBox1, false);
            this.textBox1.Location = new System.Drawing.Point(104, 4);
            this.textBox1.Name = "textBox1";
            this.guiWatcher1.SetNotifyOnChange(this.textBox1, true);
            this.textBox1.Size = new System.Drawing.Size(264, 19);
            this.textBox1.TabIndex = 0;
            // 
            // labelName
            // 
            this.labelName.BackColor = System.Drawing.Color.Transparent;
            this.labelName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelName.Location = new System.Drawing.Point(8, 8);
            this.labelName.Name = "labelName";
            this.labelName.Size = new System.Drawing.Size(80, 16);
            this.labelName.TabIndex = 4;
            this.labelName.Text = "Navn";
            // 
            // labelLocalArea
            // 
            this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
            this.labelLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLocalArea.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLocalArea.Location = new System.Drawing.Point(8, 40);
            this.labelLocalArea.Name = "labelLocalArea";
            this.labelLocalArea.Size = new System.Drawing.Size(80, 16);
            this.labelLocalArea.TabIndex = 5;
            this.labelLocalArea.Text = "Lokalområde";
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.Location = new System.Drawing.Point(104, 36);
            this.comboBoxLocalArea.MaxDropDownItems = 25;
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
            this.comboBoxLocalArea.Size = new System.Drawing.Size(264, 19);
            this.comboBoxLocalArea.TabIndex = 6;
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // checkBoxActive
            // 
            this.checkBoxActive.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxActive.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxActive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxActive.Location = new System.Drawing.Point(104, 68);
            this.checkBoxActive.Name = "checkBoxActive";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxActive, true);
            this.checkBoxActive.Size = new System.Drawing.Size(104, 24);
            this.checkBoxActive.TabIndex = 22;
            this.checkBoxActive.UseVisualStyleBackColor = false;
            this.checkBoxActive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(8, 74);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(80, 16);
            this.label2.TabIndex = 23;
            this.label2.Text = "Aktiv";
            // 
            // ctrlDistrictAdmin
            // 
            this.Controls.Add(this.checkBoxActive);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.comboBoxLocalArea);
            this.Controls.Add(this.labelLocalArea);
            this.Controls.Add(this.labelName);
            this.Controls.Add(this.textBox1);
            this.Name = "ctrlDistrictAdmin";
            this.Size = new System.Drawing.Size(488, 424);
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion
		#endregion

		#region IGenericEditableWithFilters
		public DataFilterList DataFilterList
		{
			get
			{
				DataFilterList DFL = new DataFilterList();
				// The default list shows only rows whose isActive field is true, the same filter
				// that menuItemShowActive_Click reapplies.
				DFL.Add(new PrireRel.Data.Filters.SingleFieldFilter("isActive", true));
				return DFL;
			}
		}
		#endregion
		#region IGenericEditable
		public ArrayList ColumnNames
		{
			get
			{
				ArrayList AL=new ArrayList();
				AL.Add("Navn");
				AL.Add("Lokal område");
				AL.Add("Aktiv");
				return AL;
			}
		}

		public PrireRel.Controls.ListViewFormat ViewFormat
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
				return (this);
			}
		}

		PrireRel.Data.DataObject _dataObj=null;
		public PrireRel.Data.DataObject DataObject
		{
			get
			{
				// Reuses the object last passed to the setter, so reading this property writes the
				// form's values into that same instance. A new DistrictObject is created only when
				// none was set.
				if (_dataObj==null) _dataObj=new DistrictObject();
				DistrictObject districtObject = (DistrictObject)_dataObj;

                districtObject.Name = textBox1.Text;
				// The selected value is the local area id as text, so "7" gives LocalAreaId 7.
				districtObject.LocalAreaId =int.Parse(comboBoxLocalArea.SelectedValue.ToString());
				districtObject.IsActive = checkBoxActive.Checked;

				return districtObject;
			}
			set
			{
				// On null the form is reset: the name is blanked and active defaults to true,
				// while the combo box keeps its current selection.
				_dataObj=value;

				if (value!=null)
				{
					DistrictObject districtObject = (DistrictObject)value;

					textBox1.Text = districtObject.Name;
					// If the id cannot be selected, only a warning is logged, and the combo box
					// keeps whatever it showed before.
					try {comboBoxLocalArea.SelectedValue=districtObject.LocalAreaId.ToString();}
					catch (Exception error){log.Warn("Could not select LocalArea", error);}
					checkBoxActive.Checked=districtObject.IsActive;
				}
				else
				{
					textBox1.Text="";
					checkBoxActive.Checked=true;
				}
			}
		}

		public PrireRel.Data.DataManager DataManager
		{
			get
			{
				return DataManagerFactory.districtDataManager;
			}
		}

		public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
		{
			get
			{
				return (guiWatcher1);
			}
		}

		PrireRel.Data.DataList dl;
		public PrireRel.Data.DataList DataList
		{
			set
			{
				dl=value;
			}
		}

		#endregion

		#region IGenericEditableWithContextMenu

		System.Windows.Forms.ContextMenu cm;
		internal MenuItem menuItemShow=new MenuItem("&Vis");
		internal MenuItem menuItemShowAll=new MenuItem("&Alle");
        internal MenuItem menuItemShowActive=new MenuItem("Aktiv&e");
        internal MenuItem menuItemShowInactive=new MenuItem("I&naktive");

		/// <summary>
		/// Appends a separator and the "Vis" submenu to the host's menu, then puts the three filter
		/// choices under that submenu.
		/// </summary>
		System.Windows.Forms.ContextMenu IGenericEditableWithContextMenu.ContextMenu
		{
			set
			{
				cm=value;
				cm.MenuItems.Add("-");
                cm.MenuItems.Add(this.menuItemShow);
				this.menuItemShow.MenuItems.Add(this.menuItemShowAll);
                this.menuItemShow.MenuItems.Add(this.menuItemShowActive);
                this.menuItemShow.MenuItems.Add(this.menuItemShowInactive);
			}
		}

        /// <summary>
        /// Each filter handler first enables and unchecks all three items, then disables and checks
        /// its own item, so exactly one item is marked as the current choice.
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

            // The old filters are cleared before the new one is added, so only the isActive false
            // filter applies to the refreshed list.
            dl.Filters.Clear();
            dl.Filters.Add(new PrireRel.Data.Filters.SingleFieldFilter("isActive", false));

            dl.Refresh();
        }

        private void menuItemShowAll_Click(object sender, EventArgs e)
        {
            foreach (MenuItem mi in menuItemShow.MenuItems)
            {
                mi.Enabled = true;
                mi.Checked = false;
            }
            menuItemShowAll.Enabled = false;
            menuItemShowAll.Checked = true;

            // With no filters left, the refreshed list shows both active and inactive districts.
            dl.Filters.Clear();

            dl.Refresh();
        }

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
            dl.Filters.Add(new PrireRel.Data.Filters.SingleFieldFilter("isActive", true));

            dl.Refresh();
        }
        #endregion
    }
}
