/*
 * Edits a country record (ID, name, abbreviation) as a WinForms user control used through
 * IGenericEditable. Setting DataObject fills the three text boxes from a CountryObject, or clears
 * them on null. Reading DataObject writes the name and abbreviation back into the held object,
 * first creating a new CountryObject if none was set. ColumnNames and the nested dvf format give
 * list views one column showing the country name, while DataManager hands out the shared country
 * data manager.
 */
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.General;
using PrireRel.Controls;
using PrireRel.ObdeRa.Administration.UI.Generic;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Country.UI {
	public class ctrlCountryAdmin : System.Windows.Forms.UserControl, IGenericEditable {
		private System.ComponentModel.IContainer components;
		private PrireRel.ObdeRa.Controls.Label labelId;
		private PrireRel.ObdeRa.Controls.TextBox textBoxId;
		private PrireRel.ObdeRa.Controls.Label label1;
		private PrireRel.ObdeRa.Controls.TextBox textBoxName;
		private PrireRel.ObdeRa.Controls.Label labelAbbr;
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		private PrireRel.ObdeRa.Controls.TextBox textBoxAbbr;

		#region Constructors on destructors. Initializing components
		public ctrlCountryAdmin()
		{
			this.InitializeComponent();
		}

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.labelId = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxName = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAbbr = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAbbr = new PrireRel.ObdeRa.Controls.TextBox();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.SuspendLayout();
            // 
            // labelId
            // 
            this.labelId.BackColor = System.Drawing.Color.Transparent;
            this.labelId.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelId.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelId.Location = new System.Drawing.Point(16, 11);
            this.labelId.Name = "labelId";
            this.labelId.Size = new System.Drawing.Size(80, 16);
            this.labelId.TabIndex = 6;
            this.labelId.Text = "ID";
            // 
            // textBoxId
            // 
            this.textBoxId.Enabled = false;
            this.textBoxId.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxId.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxId.Location = new System.Drawing.Point(112, 8);
            this.textBoxId.Name = "textBoxId";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxId, true);
            this.textBoxId.Size = new System.Drawing.Size(56, 19);
            this.textBoxId.TabIndex = 5;
            this.textBoxId.Text = "";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(16, 52);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(80, 16);
            this.label1.TabIndex = 8;
            this.label1.Text = "Navn";
            // 
            // textBoxName
            // 
            this.textBoxName.Enabled = false;
            this.textBoxName.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxName.Location = new System.Drawing.Point(112, 48);
            this.textBoxName.Name = "textBoxName";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxName, true);
            this.textBoxName.Size = new System.Drawing.Size(280, 19);
            this.textBoxName.TabIndex = 7;
            this.textBoxName.Text = "";
            // 
            // labelAbbr
            // 
            this.labelAbbr.BackColor = System.Drawing.Color.Transparent;
            this.labelAbbr.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAbbr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAbbr.Location = new System.Drawing.Point(16, 91);
            this.labelAbbr.Name = "labelAbbr";
            this.labelAbbr.Size = new System.Drawing.Size(80, 16);
            this.labelAbbr.TabIndex = 10;
            this.labelAbbr.Text = "Forkortelse";
            // 
            // textBoxAbbr
            // 
            this.textBoxAbbr.Enabled = false;
            this.textBoxAbbr.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAbbr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAbbr.Location = new System.Drawing.Point(112, 88);
            this.textBoxAbbr.Name = "textBoxAbbr";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAbbr, true);
            this.textBoxAbbr.Size = new System.Drawing.Size(56, 19);
            this.textBoxAbbr.TabIndex = 9;
            this.textBoxAbbr.Text = "";
            // 
            // ctrlCountryAdmin
            // 
            this.Controls.Add(this.labelAbbr);
            this.Controls.Add(this.textBoxAbbr);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.textBoxName);
            this.Controls.Add(this.labelId);
            this.Controls.Add(this.textBoxId);
            this.Name = "ctrlCountryAdmin";
            this.Size = new System.Drawing.Size(400, 128);
            this.ResumeLayout(false);
        }
        #endregion

        #region IGenericEditable Members
        public ArrayList ColumnNames
		{
			get
			{
				ArrayList aList = new ArrayList();
				aList.Add("Navn");
				
				return aList;
			}
		}

		public ListViewFormat ViewFormat
		{
			get
			{
				return new dvf();
			}
		}

		public System.Windows.Forms.UserControl editControl
		{
			get
			{
				return this;
			}
		}

		private PrireRel.Data.DataObject _dataObj;
		public PrireRel.Data.DataObject DataObject
		{
			get
			{
				if((_dataObj == null))
				{
					_dataObj = new PrireRel.General.CountryObject();
				}
				// The cast throws InvalidCastException if the setter was given a DataObject that
				// is not a CountryObject.
				PrireRel.General.CountryObject conOb = (PrireRel.General.CountryObject)_dataObj;

				// Only name and abbreviation are copied back; the ID box is never read, so the
				// object keeps whatever CountryId it already had.
				conOb.CountryName = textBoxName.Text;
				conOb.CountryAbbr = textBoxAbbr.Text;

				return conOb;
			}
			set
			{
				_dataObj = value;
				if((value != null))
				{
                    PrireRel.General.CountryObject conOb = (PrireRel.General.CountryObject)value;
					textBoxId.Text = conOb.CountryId.ToString();
					// ToString is called on the values directly, so a null CountryName or
					// CountryAbbr throws here.
					textBoxName.Text = conOb.CountryName.ToString();
					textBoxAbbr.Text = conOb.CountryAbbr.ToString();
				}
				else
				{
					textBoxId.Text = "";
					textBoxName.Text = "";
					textBoxAbbr.Text = "";
				}
			}
		}

        private class dvf : PrireRel.Controls.ListViewFormat {
            public override void Populate(CleverListViewItem CLVI) {
                // Tag must hold a CountryObject, or the cast throws.
                PrireRel.General.CountryObject conO = (PrireRel.General.CountryObject)CLVI.Tag;
                CLVI.Text = conO.CountryName.ToString();
            }
        }

        public DataManager DataManager
        {
            get
            {
                return DataManagerFactory.countryDataManager;
            }
        }

        public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher {
            get {
                // Returns null rather than the designer-created guiWatcher1.
                return null;
            }
        }

        #endregion

    }
}
