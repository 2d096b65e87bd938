/*
 * Lays out the MedCom window as a tab control filling the whole control, with two tabs that each
 * hold one docked panel. The panels stay empty here and are filled from outside once the control
 * exists.
 */
using System.Windows.Forms;

namespace PrireRel.ObdeRa.MedCom.UI
{
	/// <summary>
	/// The MedCom window: one tab hosts the message list (F80010), the other the address book
	/// (F80030); MedComMainUIP launches each into its panel.
	/// </summary>
	public class MedComMainControl : UserControl
	{
		private PrireRel.ObdeRa.Controls.TabControl tabControlMedCom;
		private TabPage tabPageMessages;
		private TabPage tabPageAddressBook;
		/// <summary>
		/// Internal so the launching code in this assembly can add the message list and address
		/// book controls to these panels.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.Panel panelMessages;
		internal PrireRel.ObdeRa.Controls.Panel panelAddressBook;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public MedComMainControl()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		private void InitializeComponent()
		{
			this.tabControlMedCom = new PrireRel.ObdeRa.Controls.TabControl();
			this.tabPageMessages = new TabPage();
			this.tabPageAddressBook = new TabPage();
			this.panelMessages = new PrireRel.ObdeRa.Controls.Panel();
			this.panelAddressBook = new PrireRel.ObdeRa.Controls.Panel();
			this.tabControlMedCom.SuspendLayout();
			this.tabPageMessages.SuspendLayout();
			this.tabPageAddressBook.SuspendLayout();
			this.SuspendLayout();
			// 
			// tabControlMedCom
			// 
			this.tabControlMedCom.Controls.Add(this.tabPageMessages);
			this.tabControlMedCom.Controls.Add(this.tabPageAddressBook);
			this.tabControlMedCom.Dock = DockStyle.Fill;
			this.tabControlMedCom.Location = new System.Drawing.Point(0, 0);
			this.tabControlMedCom.Name = "tabControlMedCom";
			this.tabControlMedCom.SelectedIndex = 0;
			this.tabControlMedCom.Size = new System.Drawing.Size(880, 560);
			this.tabControlMedCom.TabIndex = 0;
			// 
			// tabPageMessages
			// 
			this.tabPageMessages.Controls.Add(this.panelMessages);
			this.tabPageMessages.Location = new System.Drawing.Point(4, 22);
			this.tabPageMessages.Name = "tabPageMessages";
			this.tabPageMessages.Size = new System.Drawing.Size(872, 534);
			this.tabPageMessages.TabIndex = 0;
			this.tabPageMessages.Text = "Beskeder";
			// 
			// panelMessages
			// 
			this.panelMessages.Dock = DockStyle.Fill;
			this.panelMessages.Location = new System.Drawing.Point(0, 0);
			this.panelMessages.Name = "panelMessages";
			this.panelMessages.Size = new System.Drawing.Size(872, 534);
			this.panelMessages.TabIndex = 0;
			// 
			// tabPageAddressBook
			// 
			this.tabPageAddressBook.Controls.Add(this.panelAddressBook);
			this.tabPageAddressBook.Location = new System.Drawing.Point(4, 22);
			this.tabPageAddressBook.Name = "tabPageAddressBook";
			this.tabPageAddressBook.Size = new System.Drawing.Size(872, 534);
			this.tabPageAddressBook.TabIndex = 1;
			this.tabPageAddressBook.Text = "Adressebog";
			// 
			// panelAddressBook
			// 
			this.panelAddressBook.Dock = DockStyle.Fill;
			this.panelAddressBook.Location = new System.Drawing.Point(0, 0);
			this.panelAddressBook.Name = "panelAddressBook";
			this.panelAddressBook.Size = new System.Drawing.Size(872, 534);
			this.panelAddressBook.TabIndex = 0;
			// 
			// MedComMainControl
			// 
			this.Controls.Add(this.tabControlMedCom);
			this.Name = "MedComMainControl";
			this.Size = new System.Drawing.Size(880, 560);
			this.tabControlMedCom.ResumeLayout(false);
			this.tabPageMessages.ResumeLayout(false);
			this.tabPageAddressBook.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
