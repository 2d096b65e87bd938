/*
 * Settings page that shows the activity configuration in checkboxes and dropdowns and writes the
 * edited values back. The constructor reads the shared ActivityConfig from ConfigFactory, fills
 * both dropdowns, copies the stored values into the controls and then subscribes to the
 * GUIWatcher. From then on, each watched change re-syncs which dropdowns are enabled.
 * populateMemory fetches the same config object by ConfigID and overwrites its fields from the
 * current control state.
 */
using System;

using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Config;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Activity;
using ZedGraph;

namespace PrireRel.ObdeRa.Activity.UI
{
	public class ctrlActivityConfig : UserControl, IConfigControl
	{
		internal System.Windows.Forms.ColorDialog ColorDialog1;
		private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxUseDefaultActivityType;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxDefaultActivityType;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxUseDefaultActivityStatus;
		private PrireRel.ObdeRa.Controls.ComboBox comboBoxDefaultActivityStatus;
		private PrireRel.ObdeRa.Controls.CheckBox checkBoxShowWarningOnSave;
	

		public ctrlActivityConfig()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			ActivityConfig ac = (ActivityConfig)ConfigFactory.configuration(ActivityConfig.ConfigID);

			// Both lists must be filled before SelectedValue is assigned below; otherwise no item
			// could match the stored value.
			comboBoxDefaultActivityType.Bind(DataManagerFactory.activityTypeDataManager.GetDataList(), "Description");
			DataManagerFactory.keywordManager.Populate("bookingStatus", comboBoxDefaultActivityStatus);

			checkBoxUseDefaultActivityStatus.Checked = ac.UseDefaultBookingStatus;
			checkBoxUseDefaultActivityType.Checked = ac.UseDefaultBookingType;
			// Selection failures are swallowed, so a stored default that cannot be selected leaves
			// the dropdown at whatever the binding chose.
			try
			{
				comboBoxDefaultActivityType.SelectedValue = ac.DefaultBookingType.ToString();
			}
			catch
			{
			}
			try
			{
				comboBoxDefaultActivityStatus.SelectedValue = ac.DefaultBookingStatus.ToString();
			}
			catch
			{
			}

            checkBoxShowWarningOnSave.Checked = ac.ShowWarningOnSave;

			// Runs once by hand so each dropdown's Enabled state matches the loaded checkbox
			// before any change event arrives.
			guiWatcher1_ContentChanged(null, null);
			guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// A new delegate for the same target and method compares equal, so this removes the
			// handler added in the constructor.
			guiWatcher1.ContentChanged -= new EventHandler(guiWatcher1_ContentChanged);
			if( disposing && components != null )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}


		private System.ComponentModel.IContainer components;

		#region Designer attributes

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ColorDialog1 = new System.Windows.Forms.ColorDialog();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.checkBoxUseDefaultActivityType = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxDefaultActivityType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxUseDefaultActivityStatus = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxDefaultActivityStatus = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxShowWarningOnSave = new PrireRel.ObdeRa.Controls.CheckBox();
            this.SuspendLayout();
            // 
            // checkBoxUseDefaultActivityType
            // 
            this.checkBoxUseDefaultActivityType.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxUseDefaultActivityType.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxUseDefaultActivityType.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxUseDefaultActivityType.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxUseDefaultActivityType.Location = new System.Drawing.Point(8, 8);
            this.checkBoxUseDefaultActivityType.Name = "checkBoxUseDefaultActivityType";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxUseDefaultActivityType, true);
            this.checkBoxUseDefaultActivityType.Size = new System.Drawing.Size(368, 32);
            this.checkBoxUseDefaultActivityType.TabIndex = 0;
            this.checkBoxUseDefaultActivityType.Text = "Brug følgende aktivitetstype som standard ved nyoprettelse af aktivitet";
            this.checkBoxUseDefaultActivityType.UseVisualStyleBackColor = false;
            this.checkBoxUseDefaultActivityType.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // comboBoxDefaultActivityType
            // 
            this.comboBoxDefaultActivityType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDefaultActivityType.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDefaultActivityType.Location = new System.Drawing.Point(384, 16);
            this.comboBoxDefaultActivityType.MaxDropDownItems = 25;
            this.comboBoxDefaultActivityType.Name = "comboBoxDefaultActivityType";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDefaultActivityType, true);
            this.comboBoxDefaultActivityType.Size = new System.Drawing.Size(184, 19);
            this.comboBoxDefaultActivityType.TabIndex = 1;
            // 
            // checkBoxUseDefaultActivityStatus
            // 
            this.checkBoxUseDefaultActivityStatus.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxUseDefaultActivityStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxUseDefaultActivityStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxUseDefaultActivityStatus.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxUseDefaultActivityStatus.Location = new System.Drawing.Point(8, 56);
            this.checkBoxUseDefaultActivityStatus.Name = "checkBoxUseDefaultActivityStatus";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxUseDefaultActivityStatus, true);
            this.checkBoxUseDefaultActivityStatus.Size = new System.Drawing.Size(376, 32);
            this.checkBoxUseDefaultActivityStatus.TabIndex = 2;
            this.checkBoxUseDefaultActivityStatus.Text = "Brug følgende aktivitetsstatus som standard ved nyoprettelse af aktivitet";
            this.checkBoxUseDefaultActivityStatus.UseVisualStyleBackColor = false;
            this.checkBoxUseDefaultActivityStatus.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // comboBoxDefaultActivityStatus
            // 
            this.comboBoxDefaultActivityStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDefaultActivityStatus.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDefaultActivityStatus.Location = new System.Drawing.Point(384, 64);
            this.comboBoxDefaultActivityStatus.MaxDropDownItems = 25;
            this.comboBoxDefaultActivityStatus.Name = "comboBoxDefaultActivityStatus";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDefaultActivityStatus, true);
            this.comboBoxDefaultActivityStatus.Size = new System.Drawing.Size(184, 19);
            this.comboBoxDefaultActivityStatus.TabIndex = 3;
            // 
            // checkBoxShowWarningOnSave
            // 
            this.checkBoxShowWarningOnSave.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxShowWarningOnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxShowWarningOnSave.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxShowWarningOnSave.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxShowWarningOnSave.Location = new System.Drawing.Point(8, 116);
            this.checkBoxShowWarningOnSave.Name = "checkBoxShowWarningOnSave";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxShowWarningOnSave, true);
            this.checkBoxShowWarningOnSave.Size = new System.Drawing.Size(376, 32);
            this.checkBoxShowWarningOnSave.TabIndex = 4;
            this.checkBoxShowWarningOnSave.Text = "Vis advarselsdialog ved gem af aftale";
            this.checkBoxShowWarningOnSave.UseVisualStyleBackColor = false;
            this.checkBoxShowWarningOnSave.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // ctrlActivityConfig
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.checkBoxShowWarningOnSave);
            this.Controls.Add(this.comboBoxDefaultActivityStatus);
            this.Controls.Add(this.checkBoxUseDefaultActivityStatus);
            this.Controls.Add(this.comboBoxDefaultActivityType);
            this.Controls.Add(this.checkBoxUseDefaultActivityType);
            this.Name = "ctrlActivityConfig";
            this.Size = new System.Drawing.Size(584, 328);
            this.ResumeLayout(false);

        }

		#endregion


		#region Implementation of IConfigControl

		public void populateMemory()
		{
			ActivityConfig ac = (ActivityConfig)ConfigFactory.configuration(ActivityConfig.ConfigID);

			ac.UseDefaultBookingStatus = checkBoxUseDefaultActivityStatus.Checked;
			ac.UseDefaultBookingType = checkBoxUseDefaultActivityType.Checked;

			// With no selection, SelectedValue is null and ToString throws; a non-numeric value
			// fails the parse. Either failure is swallowed and the previous default is kept.
			try
			{
				ac.DefaultBookingStatus = int.Parse(comboBoxDefaultActivityStatus.SelectedValue.ToString());
			}
			catch
			{
			}
			try
			{
				ac.DefaultBookingType = int.Parse(comboBoxDefaultActivityType.SelectedValue.ToString());
			}
			catch
			{
			}
            ac.ShowWarningOnSave = checkBoxShowWarningOnSave.Checked;
		}

		public PrireRel.ObdeRa.Controls.GUIWatcher GUIWatcher
		{
			get { return guiWatcher1;	}
		}

		public string title { get { return "Aftaler"; } }

		public int position { get { return 2; } }

		#endregion

		/// <summary>
		/// Keeps each dropdown usable only while its checkbox is ticked; unticking the status box
		/// disables the status dropdown.
		/// </summary>
		private void guiWatcher1_ContentChanged(object sender, EventArgs e)
		{
			comboBoxDefaultActivityStatus.Enabled = checkBoxUseDefaultActivityStatus.Checked;
			comboBoxDefaultActivityType.Enabled = checkBoxUseDefaultActivityType.Checked;
		}
	}
}
