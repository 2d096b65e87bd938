/*
 * User control showing the history list inside a group box, with a right-click menu holding one
 * print item. The constructor keeps the designer layout or, when a property filter is given, moves
 * the list out of the group box onto the control itself, hides the group box and drops the label
 * column. The hosting UIP fills the list and handles the print click; this control only enables
 * the item when rows are selected and shows the menu on right mouse up.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.History.UI
{
	public class ctrlHistory : System.Windows.Forms.UserControl
	{
		/// <summary>
		/// These members are internal so that HistoryUIP can bind data, set the configuration name
		/// and attach the print handler.
		/// </summary>
		internal PrireRel.Controls.GroupBox groupBoxHistory;
		internal PrireRel.Controls.ListView clvHistory;
		internal System.Windows.Forms.ContextMenu contextMenuHistory;
		internal System.Windows.Forms.MenuItem menuItemPrint;
		private System.Windows.Forms.ColumnHeader columnHeaderDate;
		private System.Windows.Forms.ColumnHeader columnHeaderUserId;
		private System.Windows.Forms.ColumnHeader columnHeaderValue;
		private System.Windows.Forms.ColumnHeader columnHeaderLabel;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public ctrlHistory(string filterHistoryPropertyId)
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// The menu is also shown by hand in clvHistory_MouseUp on right-button release.
			this.clvHistory.ContextMenu = this.contextMenuHistory;

			//If the filter parameter is not null then the history list should be part of the user control 
			// and the column "label" which displayed the property id for the history entry
			// should not be displayed.
			if (filterHistoryPropertyId != null)
			{
				// The list is removed from the group box before being added to the control,
				// because a control can have only one parent.
				this.groupBoxHistory.Controls.Remove(this.clvHistory);
				this.groupBoxHistory.Visible = false;
				this.Controls.Add(this.clvHistory);
				// Disposing a WinForms ColumnHeader takes it out of its ListView, so filtered
				// views show no "Felt" column.
				this.columnHeaderLabel.Dispose();
			}
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlHistory));
            this.groupBoxHistory = new PrireRel.Controls.GroupBox();
            this.clvHistory = new PrireRel.Controls.ListView();
            this.contextMenuHistory = new System.Windows.Forms.ContextMenu();
            this.menuItemPrint = new System.Windows.Forms.MenuItem();
            this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLabel = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUserId = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderValue = new System.Windows.Forms.ColumnHeader();
            this.groupBoxHistory.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBoxHistory
            // 
            this.groupBoxHistory.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxHistory.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxHistory.Controls.Add(this.clvHistory);
            this.groupBoxHistory.Location = new System.Drawing.Point(0, 8);
            this.groupBoxHistory.Name = "groupBoxHistory";
            this.groupBoxHistory.Size = new System.Drawing.Size(544, 344);
            this.groupBoxHistory.TabIndex = 0;
            this.groupBoxHistory.TabStop = false;
            this.groupBoxHistory.Text = "&Hændelser";
            // 
            // clvHistory
            // 
            this.clvHistory.AllowColumnReorder = true;
            this.clvHistory.AllowColumnToggling = false;
            this.clvHistory.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.clvHistory.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.clvHistory.CheckChangeOnDoubleClick = true;
            this.clvHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("clvHistory.CheckedDataObjects")));
            this.clvHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderDate,
            this.columnHeaderLabel,
            this.columnHeaderUserId,
            this.columnHeaderValue});
            this.clvHistory.ConfigName = "";
            this.clvHistory.DataList = null;
            this.clvHistory.DefaultSortedColumnIndex = 0;
            this.clvHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.clvHistory.EnableSearch = false;
            this.clvHistory.Font = new System.Drawing.Font("Verdana", 8F);
            this.clvHistory.FullRowSelect = true;
            this.clvHistory.GridLines = true;
            this.clvHistory.ListViewFormat = null;
            this.clvHistory.Location = new System.Drawing.Point(4, 19);
            this.clvHistory.Name = "clvHistory";
            this.clvHistory.SelectedDataObject = null;
            this.clvHistory.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("clvHistory.SelectedDataObjects")));
            this.clvHistory.Size = new System.Drawing.Size(536, 319);
            this.clvHistory.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.clvHistory.StatusMessageHandler = null;
            this.clvHistory.TabIndex = 0;
            this.clvHistory.UseColoredList = false;
            this.clvHistory.UseCompatibleStateImageBehavior = false;
            this.clvHistory.View = System.Windows.Forms.View.Details;
            this.clvHistory.MouseUp += new System.Windows.Forms.MouseEventHandler(this.clvHistory_MouseUp);
            // 
            // contextMenuHistory
            // 
            this.contextMenuHistory.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemPrint});
            this.contextMenuHistory.Popup += new System.EventHandler(this.contextMenuHistory_Popup);
            // 
            // menuItemPrint
            // 
            this.menuItemPrint.Index = 0;
            this.menuItemPrint.Text = "Udskriv";
            // 
            // columnHeaderDate
            // 
            this.columnHeaderDate.Text = "Rettet d.";
            this.columnHeaderDate.Width = 130;
            // 
            // columnHeaderLabel
            // 
            this.columnHeaderLabel.Text = "Felt";
            this.columnHeaderLabel.Width = 150;
            // 
            // columnHeaderUserId
            // 
            this.columnHeaderUserId.Text = "Rettet af";
            this.columnHeaderUserId.Width = 130;
            // 
            // columnHeaderValue
            // 
            this.columnHeaderValue.Text = "Ny Værdi";
            this.columnHeaderValue.Width = 200;
            // 
            // ctrlHistory
            // 
            this.BackColor = System.Drawing.SystemColors.Window;
            this.Controls.Add(this.groupBoxHistory);
            this.Name = "ctrlHistory";
            this.Size = new System.Drawing.Size(544, 352);
            this.groupBoxHistory.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Only the components container is disposed here; child controls are disposed by the base
		/// UserControl.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Event handlers
		private void contextMenuHistory_Popup(object sender, System.EventArgs e)
		{
			// Print is enabled only while at least one row is selected.
			if (this.clvHistory.SelectedItems.Count > 0)
			{
				this.menuItemPrint.Enabled = true;
			}
			else
			{
				this.menuItemPrint.Enabled = false;
			}
		}

		private void clvHistory_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// Other mouse buttons are ignored; the point is relative to clvHistory, the control
			// passed to Show.
			if(e.Button == MouseButtons.Right)
			{
				this.contextMenuHistory.Show(this.clvHistory, new Point(e.X, e.Y));
			}
		}
		#endregion
	}
}
