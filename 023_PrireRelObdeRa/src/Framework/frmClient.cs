/*
 * Sets up the application's main window and hands menu actions on to outside code.
 * InitializeComponent builds the menu bar and the tab area, and init then adds the side menu,
 * logo, status bar and a server-configuration subscription, in an order the later steps rely on.
 * Resizing keeps the logo bar aligned with the tab control. The message-template and phrase menu
 * items raise public events for subscribers to handle. Dispose unregisters the status bar that
 * init registered.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Framework;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Config;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Controls;
using CrystalDecisions.Shared;

namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// This file holds the main client window (main GUI).
	/// 
	/// It is the entry point for the rest of the application.
	/// Most navigation via tabs is done from here.
	/// </summary>
	public class frmClient : System.Windows.Forms.Form
	{
        /// <summary>
        /// Created in init and registered with the shared status message handler; Dispose removes
        /// it again.
        /// </summary>
        private PrireRel.Controls.StatusBarMain statusBar;
        private System.Windows.Forms.MainMenu mainMenu1;
		internal System.Windows.Forms.Panel panelMenuBackground;
		internal PrireRel.ObdeRa.Controls.Panel PanelSpacer;
		internal PrireRel.ObdeRa.Controls.Panel panelMenu;
		internal PrireRel.ObdeRa.Controls.MainTabControl tabControlMain;
		internal MenuItem menuItemCloseCurrentTab;
		internal MenuItem menuItemEditChild;
		internal MenuItem menuItemHidden;
		internal MenuItem menuItemDebug;
		private System.Windows.Forms.Panel panel1;
		internal MenuItem menuItemKeywords;
		internal MenuItem menuItemSettings;
		internal MenuItem menuItemDistricts;
		internal MenuItem menuItemAvailability;
		internal MenuItem menuItemLocalAreaAdmin;
		internal MenuItem menuItemPrint;
		internal MenuItem menuItemLanguages;
		internal MenuItem menuItem9;
		internal MenuItem menuItemAbout;
		internal MenuItem menuItemCreateChild;
		internal MenuItem menuItem10;
		internal MenuItem menuItem12;
		internal MenuItem menuItemExit;
		internal MenuItem menuItem2;
		internal MenuItem menuItem1;
		internal MenuItem menuItemAdmin;
		internal MenuItem menuItemActivityTypesAdmin;
		internal MenuItem menuItemPersons;
		internal MenuItem menuItemSave;
		internal MenuItem menuItemCountry;
		internal MenuItem menuItemLogOut;
		internal MenuItem menuItemCounty;
		internal MenuItem menuItemMenu;
		internal MenuItem menuItemMenuSearch;
		internal MenuItem menuItemMenuActivity;
		internal MenuItem menuItemMenuCalendar;
		internal MenuItem menuItemMenuGroup;
		internal MenuItem menuItemMenuClasses;
		internal MenuItem menuItemMenuInstitution;
		internal MenuItem menuItemMenuSynchronize;
		internal MenuItem menuItemMenuQuit;
		internal MenuItem menuItemMenuEvents;
		internal MenuItem menuItemMenuAvailability;
		private System.ComponentModel.IContainer components;
		private PrintProvider printProvider1;
		internal MenuItem menuItemPrintJournal;
		internal MenuItem menuItemExportJournal;
		internal MenuItem menuItemStatistics;
		internal MenuItem menuItemMedCom;
		internal MenuItem menuItemCreateRelation;
		internal MenuItem menuItemMenuSearchParents;
		internal MenuItem menuItemHelpTextAdmin;
		internal MenuItem menuItemCreateGroup;
		internal MenuItem menuItemCreateClass;
		internal MenuItem menuItemCreateInstitution;
		internal MenuItem menuItemCreateChildLegacyShortcut;
		internal MenuItem menuItemCreateRelationLegacyShortcut;
		internal MenuItem menuItemSearchChild;
		private MenuItem menuItem3;
		private MenuItem menuItemMessageTemplates;
		private MenuItem menuItemPhrases;

		/// <summary>
		/// Server configuration fetched in init; its change event keeps the status bar's online
		/// icon current.
		/// </summary>
		private ServerConfig sc;
		public ctrlMainMenu mainMenu;
		/// <summary>
		/// Stays null until setuplogostuff runs, which is why ResizeLogoControls checks it.
		/// </summary>
		private System.Windows.Forms.Panel PanelLogoBar;


        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public frmClient()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
			
			//
			// Instantiate our additional controls
			//
			init();

		}
        
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				// Pairs with the AddListener call in init so the handler stops holding this form's
				// status bar after disposal.
				Statics.TMCStatusMessageHandler.RemoveListener(statusBar);
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmClient));
			this.mainMenu1 = new System.Windows.Forms.MainMenu(this.components);
			this.menuItem10 = new System.Windows.Forms.MenuItem();
			this.menuItemSearchChild = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.menuItemCreateChild = new System.Windows.Forms.MenuItem();
			this.menuItemCreateChildLegacyShortcut = new System.Windows.Forms.MenuItem();
			this.menuItemCreateRelation = new System.Windows.Forms.MenuItem();
			this.menuItemCreateRelationLegacyShortcut = new System.Windows.Forms.MenuItem();
			this.menuItemCreateGroup = new System.Windows.Forms.MenuItem();
			this.menuItemCreateClass = new System.Windows.Forms.MenuItem();
			this.menuItemCreateInstitution = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.menuItemSave = new System.Windows.Forms.MenuItem();
			this.menuItemPrint = new System.Windows.Forms.MenuItem();
			this.menuItemPrintJournal = new System.Windows.Forms.MenuItem();
			this.menuItemExportJournal = new System.Windows.Forms.MenuItem();
			this.menuItemCloseCurrentTab = new System.Windows.Forms.MenuItem();
			this.menuItem12 = new System.Windows.Forms.MenuItem();
			this.menuItemSettings = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.menuItemLogOut = new System.Windows.Forms.MenuItem();
			this.menuItemExit = new System.Windows.Forms.MenuItem();
			this.menuItemMenu = new System.Windows.Forms.MenuItem();
			this.menuItemMenuSearch = new System.Windows.Forms.MenuItem();
			this.menuItemMenuSearchParents = new System.Windows.Forms.MenuItem();
			this.menuItemMenuActivity = new System.Windows.Forms.MenuItem();
			this.menuItemMenuCalendar = new System.Windows.Forms.MenuItem();
			this.menuItemMenuGroup = new System.Windows.Forms.MenuItem();
			this.menuItemMenuClasses = new System.Windows.Forms.MenuItem();
			this.menuItemMenuInstitution = new System.Windows.Forms.MenuItem();
			this.menuItemMenuEvents = new System.Windows.Forms.MenuItem();
			this.menuItemMenuSynchronize = new System.Windows.Forms.MenuItem();
			this.menuItemMenuAvailability = new System.Windows.Forms.MenuItem();
			this.menuItemStatistics = new System.Windows.Forms.MenuItem();
			this.menuItemMedCom = new System.Windows.Forms.MenuItem();
			this.menuItemMenuQuit = new System.Windows.Forms.MenuItem();
			this.menuItemAdmin = new System.Windows.Forms.MenuItem();
			this.menuItemKeywords = new System.Windows.Forms.MenuItem();
			this.menuItemDistricts = new System.Windows.Forms.MenuItem();
			this.menuItemLocalAreaAdmin = new System.Windows.Forms.MenuItem();
			this.menuItemLanguages = new System.Windows.Forms.MenuItem();
			this.menuItemActivityTypesAdmin = new System.Windows.Forms.MenuItem();
			this.menuItemPersons = new System.Windows.Forms.MenuItem();
			this.menuItemMessageTemplates = new System.Windows.Forms.MenuItem();
			this.menuItemCountry = new System.Windows.Forms.MenuItem();
			this.menuItemCounty = new System.Windows.Forms.MenuItem();
			this.menuItemAvailability = new System.Windows.Forms.MenuItem();
			this.menuItemHelpTextAdmin = new System.Windows.Forms.MenuItem();
			this.menuItemPhrases = new System.Windows.Forms.MenuItem();
			this.menuItem9 = new System.Windows.Forms.MenuItem();
			this.menuItemAbout = new System.Windows.Forms.MenuItem();
			this.menuItemHidden = new System.Windows.Forms.MenuItem();
			this.menuItemDebug = new System.Windows.Forms.MenuItem();
			this.menuItemEditChild = new System.Windows.Forms.MenuItem();
			this.panelMenuBackground = new System.Windows.Forms.Panel();
			this.panel1 = new System.Windows.Forms.Panel();
			this.printProvider1 = new PrireRel.Controls.PrintProvider(this.components);
			this.tabControlMain = new PrireRel.ObdeRa.Controls.MainTabControl();
			this.panelMenu = new PrireRel.ObdeRa.Controls.Panel();
			this.PanelSpacer = new PrireRel.ObdeRa.Controls.Panel();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// mainMenu1
			// 
			this.mainMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem10,
            this.menuItemMenu,
            this.menuItemAdmin,
            this.menuItem9,
            this.menuItemHidden});
			// 
			// menuItem10
			// 
			this.menuItem10.Index = 0;
			this.menuItem10.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemSearchChild,
            this.menuItem3,
            this.menuItem1,
            this.menuItemSave,
            this.menuItemPrint,
            this.menuItemPrintJournal,
            this.menuItemExportJournal,
            this.menuItemCloseCurrentTab,
            this.menuItem12,
            this.menuItemSettings,
            this.menuItem2,
            this.menuItemLogOut,
            this.menuItemExit});
			this.menuItem10.Text = "&Fil";
			// 
			// menuItemSearchChild
			// 
			this.menuItemSearchChild.Index = 0;
			this.menuItemSearchChild.Shortcut = System.Windows.Forms.Shortcut.CtrlO;
			this.menuItemSearchChild.Text = "Search HIDDEN SHORTCUT";
			this.menuItemSearchChild.Visible = false;
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 1;
			this.menuItem3.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemCreateChild,
            this.menuItemCreateChildLegacyShortcut,
            this.menuItemCreateRelation,
            this.menuItemCreateRelationLegacyShortcut,
            this.menuItemCreateGroup,
            this.menuItemCreateClass,
            this.menuItemCreateInstitution});
			this.menuItem3.Text = "&Opret";
			// 
			// menuItemCreateChild
			// 
			this.menuItemCreateChild.Index = 0;
			this.menuItemCreateChild.Shortcut = System.Windows.Forms.Shortcut.CtrlB;
			this.menuItemCreateChild.Text = "&Barn";
			// 
			// menuItemCreateChildLegacyShortcut
			// 
			this.menuItemCreateChildLegacyShortcut.Index = 1;
			this.menuItemCreateChildLegacyShortcut.Shortcut = System.Windows.Forms.Shortcut.CtrlN;
			this.menuItemCreateChildLegacyShortcut.Text = "Barn LEGACY SHORTCUT";
			this.menuItemCreateChildLegacyShortcut.Visible = false;
			// 
			// menuItemCreateRelation
			// 
			this.menuItemCreateRelation.Index = 2;
			this.menuItemCreateRelation.Shortcut = System.Windows.Forms.Shortcut.CtrlF;
			this.menuItemCreateRelation.Text = "&Forælder";
			// 
			// menuItemCreateRelationLegacyShortcut
			// 
			this.menuItemCreateRelationLegacyShortcut.Index = 3;
			this.menuItemCreateRelationLegacyShortcut.Shortcut = System.Windows.Forms.Shortcut.CtrlR;
			this.menuItemCreateRelationLegacyShortcut.Text = "Forælder LEGACY SHORTCUT";
			this.menuItemCreateRelationLegacyShortcut.Visible = false;
			// 
			// menuItemCreateGroup
			// 
			this.menuItemCreateGroup.Index = 4;
			this.menuItemCreateGroup.Shortcut = System.Windows.Forms.Shortcut.CtrlG;
			this.menuItemCreateGroup.Text = "&Gruppe";
			// 
			// menuItemCreateClass
			// 
			this.menuItemCreateClass.Index = 5;
			this.menuItemCreateClass.Shortcut = System.Windows.Forms.Shortcut.CtrlK;
			this.menuItemCreateClass.Text = "&Klasse";
			// 
			// menuItemCreateInstitution
			// 
			this.menuItemCreateInstitution.Index = 6;
			this.menuItemCreateInstitution.Shortcut = System.Windows.Forms.Shortcut.CtrlI;
			this.menuItemCreateInstitution.Text = "&Institution";
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 2;
			this.menuItem1.Text = "-";
			// 
			// menuItemSave
			// 
			this.menuItemSave.Index = 3;
			this.menuItemSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS;
			this.menuItemSave.Text = "&Gem";
			// 
			// menuItemPrint
			// 
			this.menuItemPrint.Index = 4;
			this.menuItemPrint.Shortcut = System.Windows.Forms.Shortcut.CtrlP;
			this.menuItemPrint.Text = "&Udskriv";
			// 
			// menuItemPrintJournal
			// 
			this.menuItemPrintJournal.Index = 5;
			this.menuItemPrintJournal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP;
			this.menuItemPrintJournal.Text = "Udskriv &journal";
			// 
			// menuItemExportJournal
			// 
			this.menuItemExportJournal.Index = 6;
			this.menuItemExportJournal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE;
			this.menuItemExportJournal.Text = "&Eksporter journal";
			// 
			// menuItemCloseCurrentTab
			// 
			this.menuItemCloseCurrentTab.Index = 7;
			this.menuItemCloseCurrentTab.Shortcut = System.Windows.Forms.Shortcut.CtrlW;
			this.menuItemCloseCurrentTab.Text = "&Luk fane";
			// 
			// menuItem12
			// 
			this.menuItem12.Index = 8;
			this.menuItem12.Text = "-";
			// 
			// menuItemSettings
			// 
			this.menuItemSettings.Index = 9;
			this.menuItemSettings.Text = "&Indstillinger";
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 10;
			this.menuItem2.Text = "-";
			// 
			// menuItemLogOut
			// 
			this.menuItemLogOut.Index = 11;
			this.menuItemLogOut.Shortcut = System.Windows.Forms.Shortcut.F12;
			this.menuItemLogOut.Text = "Log u&d";
			// 
			// menuItemExit
			// 
			this.menuItemExit.Index = 12;
			this.menuItemExit.Shortcut = System.Windows.Forms.Shortcut.AltF4;
			this.menuItemExit.Text = "&Afslut";
			// 
			// menuItemMenu
			// 
			this.menuItemMenu.Index = 1;
			this.menuItemMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemMenuSearch,
            this.menuItemMenuSearchParents,
            this.menuItemMenuActivity,
            this.menuItemMenuCalendar,
            this.menuItemMenuGroup,
            this.menuItemMenuClasses,
            this.menuItemMenuInstitution,
            this.menuItemMenuEvents,
            this.menuItemMenuSynchronize,
            this.menuItemMenuAvailability,
            this.menuItemStatistics,
            this.menuItemMedCom,
            this.menuItemMenuQuit});
			this.menuItemMenu.Text = "&Menu";
			// 
			// menuItemMenuSearch
			// 
			this.menuItemMenuSearch.Index = 0;
			this.menuItemMenuSearch.Shortcut = System.Windows.Forms.Shortcut.F3;
			this.menuItemMenuSearch.Text = "&Søgning";
			// 
			// menuItemMenuSearchParents
			// 
			this.menuItemMenuSearchParents.Index = 1;
			this.menuItemMenuSearchParents.Shortcut = System.Windows.Forms.Shortcut.F4;
			this.menuItemMenuSearchParents.Text = "&Forældre";
			// 
			// menuItemMenuActivity
			// 
			this.menuItemMenuActivity.Index = 2;
			this.menuItemMenuActivity.Text = "&Aktiviteter";
			// 
			// menuItemMenuCalendar
			// 
			this.menuItemMenuCalendar.Index = 3;
			this.menuItemMenuCalendar.Text = "&Kalender";
			// 
			// menuItemMenuGroup
			// 
			this.menuItemMenuGroup.Index = 4;
			this.menuItemMenuGroup.Text = "&Grupper";
			// 
			// menuItemMenuClasses
			// 
			this.menuItemMenuClasses.Index = 5;
			this.menuItemMenuClasses.Text = "K&lasser";
			// 
			// menuItemMenuInstitution
			// 
			this.menuItemMenuInstitution.Index = 6;
			this.menuItemMenuInstitution.Text = "&Institutioner";
			// 
			// menuItemMenuEvents
			// 
			this.menuItemMenuEvents.Index = 7;
			this.menuItemMenuEvents.Text = "&Hændelser";
			// 
			// menuItemMenuSynchronize
			// 
			this.menuItemMenuSynchronize.Index = 8;
			this.menuItemMenuSynchronize.Text = "&Outlook Synk.";
			// 
			// menuItemMenuAvailability
			// 
			this.menuItemMenuAvailability.Index = 9;
			this.menuItemMenuAvailability.Text = "&Tilgængelighed";
			// 
			// menuItemStatistics
			// 
			this.menuItemStatistics.Index = 10;
			this.menuItemStatistics.Text = "Statistik";
			// 
			// menuItemMedCom
			// 
			this.menuItemMedCom.Index = 11;
			this.menuItemMedCom.Text = "&MedCom";
			// 
			// menuItemMenuQuit
			// 
			this.menuItemMenuQuit.Index = 12;
			this.menuItemMenuQuit.Text = "Afsl&ut";
			// 
			// menuItemAdmin
			// 
			this.menuItemAdmin.Enabled = false;
			this.menuItemAdmin.Index = 2;
			this.menuItemAdmin.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemKeywords,
            this.menuItemDistricts,
            this.menuItemLocalAreaAdmin,
            this.menuItemLanguages,
            this.menuItemActivityTypesAdmin,
            this.menuItemPersons,
            this.menuItemMessageTemplates,
            this.menuItemCountry,
            this.menuItemCounty,
            this.menuItemAvailability,
            this.menuItemHelpTextAdmin,
            this.menuItemPhrases});
			this.menuItemAdmin.Text = "&Administration";
			// 
			// menuItemKeywords
			// 
			this.menuItemKeywords.Index = 0;
			this.menuItemKeywords.Text = "&Nøgleord";
			// 
			// menuItemDistricts
			// 
			this.menuItemDistricts.Index = 1;
			this.menuItemDistricts.Text = "&Distrikter";
			// 
			// menuItemLocalAreaAdmin
			// 
			this.menuItemLocalAreaAdmin.Index = 2;
			this.menuItemLocalAreaAdmin.Text = "&Lokalområder";
			// 
			// menuItemLanguages
			// 
			this.menuItemLanguages.Index = 3;
			this.menuItemLanguages.Text = "&Sprog";
			// 
			// menuItemActivityTypesAdmin
			// 
			this.menuItemActivityTypesAdmin.Index = 4;
			this.menuItemActivityTypesAdmin.Text = "&Aktivitets typer";
			// 
			// menuItemPersons
			// 
			this.menuItemPersons.Index = 5;
			this.menuItemPersons.Text = "&Brugere";
			// 
			// menuItemMessageTemplates
			// 
			this.menuItemMessageTemplates.Index = 6;
			this.menuItemMessageTemplates.Text = "B&eskedskabeloner";
			this.menuItemMessageTemplates.Click += new System.EventHandler(this.menuItemMessageTemplates_Click);
			// 
			// menuItemCountry
			// 
			this.menuItemCountry.Index = 7;
			this.menuItemCountry.Text = "&Lande";
			// 
			// menuItemCounty
			// 
			this.menuItemCounty.Index = 8;
			this.menuItemCounty.Text = "&Kommuner";
			// 
			// menuItemAvailability
			// 
			this.menuItemAvailability.Index = 9;
			this.menuItemAvailability.Text = "&Tilgængelighed";
			// 
			// menuItemHelpTextAdmin
			// 
			this.menuItemHelpTextAdmin.Index = 10;
			this.menuItemHelpTextAdmin.Text = "&Hjælpetekster";
			// 
			// menuItemPhrases
			// 
			this.menuItemPhrases.Index = 11;
			this.menuItemPhrases.Text = "&Fraser";
			this.menuItemPhrases.Click += new System.EventHandler(this.menuItemPhrases_Click);
			// 
			// menuItem9
			// 
			this.menuItem9.Index = 3;
			this.menuItem9.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemAbout});
			this.menuItem9.Text = "&Hjælp";
			// 
			// menuItemAbout
			// 
			this.menuItemAbout.Index = 0;
			this.menuItemAbout.Text = "&Om Renmeno Sund";
			// 
			// menuItemHidden
			// 
			this.menuItemHidden.Index = 4;
			this.menuItemHidden.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemDebug});
			this.menuItemHidden.Text = "";
			this.menuItemHidden.Visible = false;
			// 
			// menuItemDebug
			// 
			this.menuItemDebug.Index = 0;
			this.menuItemDebug.Shortcut = System.Windows.Forms.Shortcut.ShiftF2;
			this.menuItemDebug.Text = "Debug";
			// 
			// menuItemEditChild
			// 
			this.menuItemEditChild.Index = -1;
			this.menuItemEditChild.Shortcut = System.Windows.Forms.Shortcut.F4;
			this.menuItemEditChild.Text = "Ret";
			// 
			// panelMenuBackground
			// 
			this.panelMenuBackground.BackColor = System.Drawing.Color.Transparent;
			this.panelMenuBackground.Dock = System.Windows.Forms.DockStyle.Left;
			this.panelMenuBackground.Location = new System.Drawing.Point(0, 0);
			this.panelMenuBackground.Name = "panelMenuBackground";
			this.panelMenuBackground.Size = new System.Drawing.Size(120, 483);
			this.panelMenuBackground.TabIndex = 1;
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.Transparent;
			this.panel1.Controls.Add(this.tabControlMain);
			this.panel1.Controls.Add(this.panelMenuBackground);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(1028, 483);
			this.panel1.TabIndex = 2;
			// 
			// tabControlMain
			// 
			this.tabControlMain.AllowCloseTabs = true;
			this.tabControlMain.AllowTabReordering = true;
			this.tabControlMain.Dock = System.Windows.Forms.DockStyle.Fill;
			this.tabControlMain.ItemSize = new System.Drawing.Size(83, 21);
			this.tabControlMain.Location = new System.Drawing.Point(120, 0);
			this.tabControlMain.Name = "tabControlMain";
			this.tabControlMain.SelectedIndex = 0;
			this.tabControlMain.Size = new System.Drawing.Size(908, 483);
			this.tabControlMain.SupportDock = false;
			this.tabControlMain.SwitchPageViaKeyboard = true;
			this.tabControlMain.TabIndex = 0;
			// 
			// panelMenu
			// 
			this.panelMenu.BackColor = System.Drawing.Color.White;
			this.panelMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panelMenu.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelMenu.Location = new System.Drawing.Point(0, 32);
			this.panelMenu.Name = "panelMenu";
			this.panelMenu.Size = new System.Drawing.Size(120, 560);
			this.panelMenu.TabIndex = 0;
			// 
			// PanelSpacer
			// 
			this.PanelSpacer.BackColor = System.Drawing.Color.Transparent;
			this.PanelSpacer.Dock = System.Windows.Forms.DockStyle.Top;
			this.PanelSpacer.Location = new System.Drawing.Point(0, 0);
			this.PanelSpacer.Name = "PanelSpacer";
			this.PanelSpacer.Size = new System.Drawing.Size(120, 32);
			this.PanelSpacer.TabIndex = 0;
			// 
			// frmClient
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("$this.BackgroundImage")));
			this.ClientSize = new System.Drawing.Size(1028, 483);
			this.Controls.Add(this.panel1);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.KeyPreview = true;
			this.Menu = this.mainMenu1;
			this.Name = "frmClient";
			this.Text = "Renmeno Sund";
			this.SizeChanged += new System.EventHandler(this.frmClient_SizeChanged);
			this.panel1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion


		#region Internals

		/// <summary>
		/// This function is indirectly called from the constructor.
		/// </summary>
		private void init()
		{
			menuItemHidden.Visible = false;
			// Runs before setuplogostuff, so the logo position computed there uses the forced
			// 1024-pixel width.
			ForceDefaultPosAndSize();

			// Size the main menu die to resizing fickle behavior

			this.DockPadding.Bottom = 0;
			this.DockPadding.Left =1;
			this.DockPadding.Right = 0;
			this.DockPadding.Top = 4;

			// The side menu is added straight to the form with fixed bounds. BringToFront places
			// it over panel1, whose left background panel is widened to 115 just below so the
			// 111-wide menu fits inside it.
			mainMenu			= new ctrlMainMenu();
			this.Controls.Add(mainMenu);
			mainMenu.Top		= 4;
			mainMenu.Left		= 3;
			mainMenu.Width		= 111;
			mainMenu.Height		= 385;
			mainMenu.BringToFront();
			panelMenuBackground.Width = 115;
			PanelSpacer.Height = 23;

			panel1.DockPadding.Bottom = 4;
			panel1.DockPadding.Right = 4;
		
			// Must come after InitializeComponent because ResizeLogoControls reads
			// tabControlMain's width and left.
			setuplogostuff();

			SizeGripStyle = SizeGripStyle.Hide;

			this.Text = "Hovedvindue - Renmeno Sund v"+Application.ProductVersion;

			//
			//add statusbarmain
			//
			statusBar = new StatusBarMain();
			Statics.TMCStatusMessageHandler.AddListener(statusBar);
            this.Controls.Add(statusBar);
            statusBar.Dock = DockStyle.Bottom;

            // The status bar must already exist here, because the immediate call on the next lines
            // uses it to set the initial online icon.
            sc = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);
            sc.ConfigChangedEvent += new BaseConfig.ConfigChangedDelegate(ConfigurationChanged_ConfigChangedEvent);
            ConfigurationChanged_ConfigChangedEvent();

            // Hooked last, so only tab pages added after construction get the top padding.
            tabControlMain.ControlAdded += new ControlEventHandler(tabControlMain_ControlAdded);
        }

        private void ForceDefaultPosAndSize()
        {
            // Setting Size raises SizeChanged before the logo bar exists, which the null check in
            // ResizeLogoControls covers.
            this.MinimumSize = new Size(1024, 718);
            this.Size = this.MinimumSize;
            this.StartPosition = FormStartPosition.Manual;
            this.Top = 0;
            this.Left = 0;
        }

        private void setuplogostuff()
		{
            PanelLogoBar = new System.Windows.Forms.Panel();
            // Anchored top-right so it stays put against the right edge; its width and left are
            // set by ResizeLogoControls.
            PanelLogoBar.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			PanelLogoBar.Height = 15;
			PanelLogoBar.Top = 42;
			PanelLogoBar.Width = 2;
			PanelLogoBar.BackColor = Color.FromArgb(56, 182, 160);
            this.Controls.Add(PanelLogoBar);
            PanelLogoBar.BringToFront();


			ControlLogo cl = new ControlLogo();
			this.Controls.Add(cl);
			cl.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			cl.Top = 0;
			// Places the logo 8 pixels in from the right edge. With a width of 1024 and a logo 200
			// wide, Left becomes 816.
			cl.Left = this.Width - cl.Width - 8;
			cl.BringToFront();

			ResizeLogoControls();
		}

		
		private void ResizeLogoControls()
		{
            tabControlMain.Padding = new Point(0, 0);

			// SizeChanged can fire from ForceDefaultPosAndSize before setuplogostuff has created
			// the bar.
			if (PanelLogoBar == null)
				return;
			// Matches the tab control's width and sits 6 pixels to its right. For example, a tab
			// control at Left 120 puts the bar at 126.
			PanelLogoBar.Width = tabControlMain.Width;
            PanelLogoBar.Left = tabControlMain.Left + 6;
		}



		#endregion

        #region Events
        private void tabControlMain_ControlAdded(object sender, ControlEventArgs e)
        {
            // Exact type comparison, so pages of a class derived from TabPage are not padded.
            if(e.Control.GetType() == typeof(TabPage))
                ((TabPage)e.Control).DockPadding.Top = 60;
        }

        private void frmClient_SizeChanged(object sender, System.EventArgs e)
		{
			ResizeLogoControls();
		}

		// Changes status message to online/offline depending on conf
		private void ConfigurationChanged_ConfigChangedEvent()
		{
			// Passes the configuration's Active flag straight to the status bar icon.
			statusBar.ShowOnlineStatusIcon(sc.Active);
		}

		public void print()
		{
			printProvider1.print(this);
		}

		public void RecalcMenuItemAdminEnabled()
		{
			// The Administration menu starts disabled in the designer, and this is the only code
			// here that enables it, based on the current user's admin flag.
			this.menuItemAdmin.Enabled = PrireRel.Framework.Statics.TMCUser.IsAdmin;
		}
        #endregion

        #region Custom events

        /// <summary>
        /// Null when nobody has subscribed, in which case the matching menu click does nothing.
        /// </summary>
        public event EventHandler LaunchMessageTemplates;
        public event EventHandler LaunchPhrases;

        /// <summary>
        /// Routes through the virtual OnLaunchMessageTemplates, so an override there runs on a
        /// click.
        /// </summary>
        private void menuItemMessageTemplates_Click(object sender, EventArgs e)
        {
            OnLaunchMessageTemplates(EventArgs.Empty);
        }

        public virtual void OnLaunchMessageTemplates(EventArgs e)
        {
            if (LaunchMessageTemplates != null)
                LaunchMessageTemplates(this, e);
        }

        private void menuItemPhrases_Click(object sender, EventArgs e)
        {
            // Raises the event directly instead of calling OnLaunchPhrases, so an override of
            // OnLaunchPhrases does not run on a menu click.
            if (LaunchPhrases != null)
                LaunchPhrases(this, e);
        }

        public virtual void OnLaunchPhrases(EventArgs e)
        {
            if (LaunchPhrases != null)
                LaunchPhrases(this, e);
        }
        #endregion
    }
}
