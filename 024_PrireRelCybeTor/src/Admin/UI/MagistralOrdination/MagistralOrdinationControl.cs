/*
 * Shows the drug list filling the space above a 120-high edit panel docked at the bottom, which
 * holds Id, name and description boxes. The list's context menu offers Opret and Slet, but no
 * handlers are attached here. The panel is added after the list, so it docks first and the list
 * takes the rest.
 */
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Admin.UI.MagistralOrdination
{
	/// <summary>
	/// List of the magistral drugs with a create/delete context menu, and the boxes that edit the
	/// selected drug.
	/// </summary>
	public class MagistralOrdinationControl : UserControl
	{
		#region Fields
		internal PrireRel.Controls.ListView magistralDrugsCLV;
		private System.Windows.Forms.ColumnHeader columnHeaderId;
		private System.Windows.Forms.ColumnHeader columnHeaderName;
		private System.Windows.Forms.ColumnHeader columnHeaderDetails;
		private System.Windows.Forms.ContextMenu contextMenu;
		internal System.Windows.Forms.MenuItem menuItemCreate;
		internal System.Windows.Forms.MenuItem menuItemDelete;
		private PrireRel.Controls.Panel panelEdit;
		private PrireRel.Controls.Label labelId;
		internal PrireRel.Controls.TextBox textBoxId;
		private PrireRel.Controls.Label labelName;
		internal PrireRel.Controls.TextBox textBoxName;
		private PrireRel.Controls.Label labelDetails;
		internal PrireRel.Controls.TextBox textBoxDetails;
		/// <summary>
		/// Built on components and set to notify only for the name and description boxes, not the
		/// Id box.
		/// </summary>
		internal PrireRel.CybeTor.Controls.GUIWatcher guiWatcher;
		private System.ComponentModel.IContainer components;
		#endregion

		#region Constructors
		public MagistralOrdinationControl()
		{
			InitializeComponent();
		}
		#endregion

		#region Dispose
		/// <summary>
		/// Disposing components also disposes guiWatcher.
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
		#endregion

		#region InitializeComponent
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			magistralDrugsCLV = new PrireRel.Controls.ListView();
			columnHeaderId = new System.Windows.Forms.ColumnHeader();
			columnHeaderName = new System.Windows.Forms.ColumnHeader();
			columnHeaderDetails = new System.Windows.Forms.ColumnHeader();
			contextMenu = new System.Windows.Forms.ContextMenu();
			menuItemCreate = new System.Windows.Forms.MenuItem();
			menuItemDelete = new System.Windows.Forms.MenuItem();
			panelEdit = new PrireRel.Controls.Panel();
			labelId = new PrireRel.Controls.Label();
			textBoxId = new PrireRel.Controls.TextBox();
			labelName = new PrireRel.Controls.Label();
			textBoxName = new PrireRel.Controls.TextBox();
			labelDetails = new PrireRel.Controls.Label();
			textBoxDetails = new PrireRel.Controls.TextBox();
			guiWatcher = new PrireRel.CybeTor.Controls.GUIWatcher(components);
			this.panelEdit.SuspendLayout();
			this.SuspendLayout();
			// 
			// contextMenu
			// 
			this.contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						this.menuItemCreate,
																						this.menuItemDelete});
			// 
			// menuItemCreate
			// 
			this.menuItemCreate.Index = 0;
			this.menuItemCreate.Text = "Opret";
			// 
			// menuItemDelete
			// 
			this.menuItemDelete.Index = 1;
			this.menuItemDelete.Text = "Slet";
			// 
			// magistralDrugsCLV
			// 
			this.magistralDrugsCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																								this.columnHeaderId,
																								this.columnHeaderName,
																								this.columnHeaderDetails});
			this.magistralDrugsCLV.ContextMenu = this.contextMenu;
			this.magistralDrugsCLV.Dock = System.Windows.Forms.DockStyle.Fill;
			this.magistralDrugsCLV.Font = new System.Drawing.Font("Verdana", 8f);
			this.magistralDrugsCLV.FullRowSelect = true;
			this.magistralDrugsCLV.GridLines = true;
			this.magistralDrugsCLV.Location = new System.Drawing.Point(0, 0);
			this.magistralDrugsCLV.Name = "magistralDrugsCLV";
			this.magistralDrugsCLV.Size = new System.Drawing.Size(704, 360);
			this.magistralDrugsCLV.TabIndex = 0;
			this.magistralDrugsCLV.View = System.Windows.Forms.View.Details;
			// 
			// columnHeaderId
			// 
			this.columnHeaderId.Text = "Id";
			this.columnHeaderId.Width = 60;
			// 
			// columnHeaderName
			// 
			this.columnHeaderName.Text = "Navn";
			this.columnHeaderName.Width = 200;
			// 
			// columnHeaderDetails
			// 
			this.columnHeaderDetails.Text = "Beskrivelse";
			this.columnHeaderDetails.Width = 400;
			// 
			// panelEdit
			// 
			this.panelEdit.Controls.Add(this.labelId);
			this.panelEdit.Controls.Add(this.textBoxId);
			this.panelEdit.Controls.Add(this.labelName);
			this.panelEdit.Controls.Add(this.textBoxName);
			this.panelEdit.Controls.Add(this.labelDetails);
			this.panelEdit.Controls.Add(this.textBoxDetails);
			this.panelEdit.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelEdit.Location = new System.Drawing.Point(0, 360);
			this.panelEdit.Name = "panelEdit";
			this.panelEdit.Size = new System.Drawing.Size(704, 120);
			this.panelEdit.TabIndex = 1;
			// 
			// labelId
			// 
			this.labelId.Location = new System.Drawing.Point(8, 10);
			this.labelId.Name = "labelId";
			this.labelId.Size = new System.Drawing.Size(96, 16);
			this.labelId.Text = "Id";
			// 
			// textBoxId
			// 
			this.textBoxId.Font = new System.Drawing.Font("Verdana", 8f);
			this.textBoxId.Location = new System.Drawing.Point(112, 8);
			this.textBoxId.Name = "textBoxId";
			this.textBoxId.Size = new System.Drawing.Size(96, 20);
			this.textBoxId.TabIndex = 2;
			// 
			// labelName
			// 
			this.labelName.Location = new System.Drawing.Point(8, 36);
			this.labelName.Name = "labelName";
			this.labelName.Size = new System.Drawing.Size(96, 16);
			this.labelName.Text = "Navn";
			// 
			// textBoxName
			// 
			this.textBoxName.Font = new System.Drawing.Font("Verdana", 8f);
			this.textBoxName.Location = new System.Drawing.Point(112, 34);
			this.textBoxName.Name = "textBoxName";
			this.guiWatcher.SetNotifyOnChange(this.textBoxName, true);
			this.textBoxName.Size = new System.Drawing.Size(300, 20);
			this.textBoxName.TabIndex = 3;
			// 
			// labelDetails
			// 
			this.labelDetails.Location = new System.Drawing.Point(8, 62);
			this.labelDetails.Name = "labelDetails";
			this.labelDetails.Size = new System.Drawing.Size(96, 16);
			this.labelDetails.Text = "Beskrivelse";
			// 
			// textBoxDetails
			// 
			this.textBoxDetails.Font = new System.Drawing.Font("Verdana", 8f);
			this.textBoxDetails.Location = new System.Drawing.Point(112, 60);
			this.textBoxDetails.Multiline = true;
			this.textBoxDetails.Name = "textBoxDetails";
			this.guiWatcher.SetNotifyOnChange(this.textBoxDetails, true);
			this.textBoxDetails.Size = new System.Drawing.Size(580, 52);
			this.textBoxDetails.TabIndex = 4;
			// 
			// MagistralOrdinationControl
			// 
			this.BackColor = Color.FromArgb(242, 248, 253);
			this.Controls.Add(this.magistralDrugsCLV);
			this.Controls.Add(this.panelEdit);
			this.Name = "MagistralOrdinationControl";
			this.Size = new System.Drawing.Size(704, 480);
			this.panelEdit.ResumeLayout(false);
			this.panelEdit.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
	}
}
