/*
 * Provides a two-list user control whose >> and << buttons move icons between the available list
 * and the selected list. IconPickerUIP fills listViewAvail and reads listViewSelected, which is
 * why both lists are internal. Each move copies clones of the selected items into the other list
 * and then removes the originals, so a move never leaves the same item in both lists.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer
{
	/// <summary>
	/// Summary description for ctrlIconPicker.
	/// </summary>
	public class ctrlIconPicker : System.Windows.Forms.UserControl
	{
		internal System.Windows.Forms.ListView listViewAvail;
		internal PrireRel.Controls.Button buttonRem;
		internal PrireRel.Controls.Button buttonAdd;
		internal System.Windows.Forms.ListView listViewSelected;
		private System.ComponentModel.Container components = null;

		public ctrlIconPicker()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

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
			this.listViewAvail = new System.Windows.Forms.ListView();
			this.buttonRem = new PrireRel.Controls.Button();
			this.buttonAdd = new PrireRel.Controls.Button();
			this.listViewSelected = new System.Windows.Forms.ListView();
			this.SuspendLayout();
			// 
			// listViewAvail
			// 
			this.listViewAvail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.listViewAvail.Dock = System.Windows.Forms.DockStyle.Left;
			this.listViewAvail.Location = new System.Drawing.Point(5, 5);
			this.listViewAvail.Name = "listViewAvail";
			this.listViewAvail.Size = new System.Drawing.Size(170, 290);
			this.listViewAvail.TabIndex = 1;
			this.listViewAvail.View = System.Windows.Forms.View.List;
			// 
			// buttonRem
			// 
			this.buttonRem.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.buttonRem.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonRem.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonRem.Location = new System.Drawing.Point(186, 144);
			this.buttonRem.Name = "buttonRem";
			this.buttonRem.Size = new System.Drawing.Size(28, 20);
			this.buttonRem.TabIndex = 8;
			this.buttonRem.Text = "<<";
			this.buttonRem.Click += new System.EventHandler(this.buttonRem_Click);
			// 
			// buttonAdd
			// 
			this.buttonAdd.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right));
			this.buttonAdd.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonAdd.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonAdd.Location = new System.Drawing.Point(186, 120);
			this.buttonAdd.Name = "buttonAdd";
			this.buttonAdd.Size = new System.Drawing.Size(28, 20);
			this.buttonAdd.TabIndex = 7;
			this.buttonAdd.Text = ">>";
			this.buttonAdd.Click += new System.EventHandler(this.buttonAdd_Click);
			// 
			// listViewSelected
			// 
			this.listViewSelected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.listViewSelected.Dock = System.Windows.Forms.DockStyle.Right;
			this.listViewSelected.Location = new System.Drawing.Point(225, 5);
			this.listViewSelected.Name = "listViewSelected";
			this.listViewSelected.Size = new System.Drawing.Size(170, 290);
			this.listViewSelected.TabIndex = 9;
			this.listViewSelected.View = System.Windows.Forms.View.List;
			// 
			// ctrlIconPicker
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.Controls.Add(this.listViewSelected);
			this.Controls.Add(this.buttonRem);
			this.Controls.Add(this.buttonAdd);
			this.Controls.Add(this.listViewAvail);
			this.DockPadding.All = 5;
			this.Name = "ctrlIconPicker";
			this.Size = new System.Drawing.Size(400, 300);
			this.ResumeLayout(false);

		}
		#endregion

		private void buttonAdd_Click(object sender, System.EventArgs e)
		{
			// Nothing happens when no item is selected.
			if (listViewAvail.SelectedItems.Count > 0)
			{	
				// Clones are added because a ListViewItem can belong to only one ListView at a
				// time, and the original is still in listViewAvail at this point.
				foreach (ListViewItem item in this.listViewAvail.SelectedItems)
				{
					// Add to selected icons list
					this.listViewSelected.Items.Add((ListViewItem)item.Clone());

				}

				// Remove from Available listview
				for (int i=this.listViewAvail.SelectedItems.Count-1; i >=0; i--)
				{
					// Removing an item also takes it out of SelectedItems, which shrinks that
					// collection. Walking from the last index down keeps the remaining indices
					// valid.
					ListViewItem item = this.listViewAvail.SelectedItems[i];
					this.listViewAvail.Items.Remove(item);
				}
			}

		}
		/// <summary>
		/// This mirrors buttonAdd_Click in the other direction, using the same clone-then-remove
		/// order and the same reverse loop.
		/// </summary>
		private void buttonRem_Click(object sender, System.EventArgs e)
		{
			// Remove icons from listViewSelected
			// if no items exist in sel list view exit subroutine
			if (listViewSelected.SelectedItems.Count > 0)
			{	
				foreach (ListViewItem selectedItem in this.listViewSelected.SelectedItems)
				{
					// add the selected item to the available listview
					this.listViewAvail.Items.Add((ListViewItem)selectedItem.Clone());
				}

				// The loop counts down because each Remove shrinks SelectedItems.
				for (int i=this.listViewSelected.SelectedItems.Count-1; i >= 0; i--)
				{
					// remove the selected item from the selected item lw
					ListViewItem item = this.listViewSelected.SelectedItems[i];
					this.listViewSelected.Items.Remove(item);
				}			
			}
		}
	}
}
