/*
 * A tab control for the main window that sets its tab page type and turns on tab closing and
 * reordering. Each time its context menu opens, it adjusts the menu: an Undock item is present
 * only while SupportDock is true, and the close items are disabled when no tab is selected or the
 * selected tab is the "velkommen" tab. Tab removal and undocking are handed to the owner through
 * events.
 */
using System;
using System.Windows.Forms;
using log4net;
using PrireRel.Framework;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Controls
{
	/// <summary>
	/// Summary description for MainTabControl.
	/// </summary>
	public class MainTabControl : PrireRel.Controls.TabControl
	{
		private System.ComponentModel.Container components = null;
		private System.Windows.Forms.MenuItem MenuItemUndock;
	
		public event System.EventHandler RequestRemoveTabs;
		public event System.EventHandler RequestPromoteTabToForm;

		/// <summary>
		/// Read on every menu popup, so a change takes effect the next time the menu opens.
		/// </summary>
		private bool _supportDock = false;
		public bool SupportDock
		{
			get {return _supportDock;}
			set {_supportDock = value;}
		}
			
		public MainTabControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			MenuItemUndock = new MenuItem("&Undock");
			MenuItemUndock.Click+=new EventHandler(MenuItemUndock_Click);
			ContextMenuMain.Popup+=new EventHandler(ContextMenuMain_Popup);

			TabPageType = typeof(ObdeRaTabPage);

			//Allow closing and reordering of tabs
			this.AllowCloseTabs = true;
			this.AllowTabReordering = true;
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing )
		{
			if(disposing)
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			// 
			// MainTabControl
			// 

		}
		#endregion


		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);


		private void ContextMenuMain_Popup(object sender, System.EventArgs e)
		{
			if (SupportDock)
			{
				// The Contains checks keep the Undock item from being added twice or removed when
				// it is absent.
				if (!this.ContextMenu.MenuItems.Contains(MenuItemUndock))
				{
					this.ContextMenu.MenuItems.Add(MenuItemUndock);
				}
			}
			else
			{
				if (this.ContextMenu.MenuItems.Contains(MenuItemUndock))
				{
					this.ContextMenu.MenuItems.Remove(MenuItemUndock);
				}
			}
			
			// The text is lower-cased before the comparison, so "Velkommen" or "VELKOMMEN" matches
			// as well.
			if (SelectedTab == null || SelectedTab.Text.ToLower() == "velkommen")
			{
				MenuItemClose.Enabled = false;
				MenuItemCloseAll.Enabled = false;
				MenuItemCloseAllButThis.Enabled = false;
				MenuItemUndock.Enabled = false;
			}
			else
			{
				MenuItemClose.Enabled = true;
				MenuItemCloseAll.Enabled = true;
				MenuItemCloseAllButThis.Enabled = true;
				MenuItemUndock.Enabled = true;
			}
		}

		/// <summary>
		/// With a RequestRemoveTabs subscriber, the base removal is skipped entirely and the
		/// subscriber receives the ArrayList of pages as the sender, with null args. Without a
		/// subscriber, the base class removes the tabs.
		/// </summary>
		public override void RemoveTabs(System.Collections.ArrayList TabPages)
		{
			if (RequestRemoveTabs != null)
				RequestRemoveTabs(TabPages, null);
			else
				base.RemoveTabs (TabPages);
		}

		/// <summary>
		/// Passes the selected tab as the sender.
		/// </summary>
		private void MenuItemUndock_Click(object sender, EventArgs e)
		{
			if (this.SupportDock)
				this.RequestPromoteTabToForm(this.SelectedTab,e);
		}

		protected override void OnDragLeave(EventArgs e)
		{
			base.OnDragLeave (e);
		}
	}
}
