/*
 * Builds a Windows Forms search panel for events. It has a title bar, a criteria group with
 * local-area, event-type and status drop-downs, a from/to period and search buttons, a detail list
 * of events with a right-click menu, and a bottom strip with an all-rows check box and archive and
 * reactivate buttons. The constructor runs InitializeComponent and then binds the menu to the
 * list. No event handlers are attached here; the internal fields let other code in the assembly
 * fill these controls and react to them.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
#region Using directives

using PrireRel.ObdeRa.Framework;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.ObdeRa.Controls;

#endregion

namespace PrireRel.ObdeRa.Event.UI
{
	/// <summary>
	/// Summary description for ctrlEvents.
	/// </summary>
	public class ctrlEvents : UserControl
	{
		#region Variable declarations

		#region Log 4 net stuff

		/// <summary>
		/// For use with log4net framework for loging
		/// </summary>
		private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		#endregion

		/// <summary>
		/// The list shows its columns in the order type, CPR, address, date, changed, changed-by,
		/// local area, status, text and school, which differs from the order these fields are
		/// declared in.
		/// </summary>
		private ColumnHeader columnHeaderLocalArea;
		private ColumnHeader columnHeaderType;
		private ColumnHeader columnHeaderUpdatedBy;
		private ColumnHeader columnHeaderDate;
		private ColumnHeader columnHeaderArchived;

		/// <summary>
		/// Fills the space left after docking. It is added to Controls before the top and bottom
		/// panels, and Windows Forms docks the last-added controls first, so the list gets only the
		/// remaining middle area.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.ListView cleverListViewEvents;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxEventType;

		internal System.Windows.Forms.ColumnHeader columnHeaderCPR;
		private PrireRel.ObdeRa.Controls.Label labelEventType;
		private PrireRel.ObdeRa.Controls.Label labelLocalArea;
		internal PrireRel.ObdeRa.Controls.Button buttonSearch;
		internal System.Windows.Forms.ContextMenu contextMenuEvents;
		private PrireRel.ObdeRa.Controls.Label label1;
		internal PrireRel.ObdeRa.Controls.Button ButtonNewSearch;
		/// <summary>
		/// Holds the status filter with items all, active and archived at indices 0, 1 and 2, the
		/// same order as the three Show submenu items.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.ComboBox comboBoxArchived;
        internal PrireRel.ObdeRa.Controls.Panel PanelSplit;
		internal System.Windows.Forms.Label labelTitle;
		internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxSearchCriterias;
		private PrireRel.ObdeRa.Controls.Panel panelLowButtons;
		internal System.Windows.Forms.MenuItem menuItemOpenDocument;
		internal System.Windows.Forms.MenuItem menuItemAssignPatient;
		internal System.Windows.Forms.MenuItem menuItemAssignRelation;
		internal System.Windows.Forms.MenuItem menuItemOpenEditChild;
		internal System.Windows.Forms.MenuItem menuItemArchiveEvents;
		internal System.Windows.Forms.MenuItem menuItemMailMerge;
		/// <summary>
		/// This entry and the two others captioned "-" are drawn as separators in the context menu.
		/// </summary>
		internal System.Windows.Forms.MenuItem menuItemOpenChildSplitter;
		internal System.Windows.Forms.MenuItem menuItemUnarchiveEvents;
		internal System.Windows.Forms.MenuItem menuItemRstoreEventSplitter;
		internal System.Windows.Forms.MenuItem menuItemShow;
		internal System.Windows.Forms.MenuItem menuItemSplitterShow;
		internal System.Windows.Forms.MenuItem menuItemShowAll;
		/// <summary>
		/// Starts checked, so the Show submenu initially marks Active.
		/// </summary>
		internal System.Windows.Forms.MenuItem menuItemShowActive;
		internal System.Windows.Forms.MenuItem menuItemShowArchived;
		internal PrireRel.ObdeRa.Controls.Panel panelTop;
		internal PrireRel.ObdeRa.Controls.Button buttonEventArchive;
		internal PrireRel.ObdeRa.Controls.Button buttonEventReActivate;
		internal PrireRel.ObdeRa.Controls.CheckBox checkBoxAllEvents;
		private ColumnHeader columnHeaderUpdated;
		internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerTo;
		internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerFrom;
		internal PrireRel.ObdeRa.Controls.Label labelAgeIntervalTo;
		internal PrireRel.ObdeRa.Controls.Label labelAgeIntervalFrom;
		internal PrireRel.ObdeRa.Controls.Label label10;
		private ColumnHeader columnHeaderAddress;
		private ColumnHeader columnHeaderText;
		private ColumnHeader columnHeaderSchoolName;
		
		/// <summary>
		/// Required designer variable.
		/// </summary>		
		private System.ComponentModel.Container components = null;

		#endregion

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary>
		public ctrlEvents()
		{
			//
			// Required for Windows.Forms Class Composition Designer support
			//
			InitializeComponent();

			// Binds the context menu to the list again after InitializeComponent, so
			// right-clicking the list opens it.
			this.cleverListViewEvents.ContextMenu = this.contextMenuEvents;
		}

		#endregion

		#region Dispose

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// This is true only for an explicit Dispose call; on the finalizer path, managed
			// components must not be touched.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			// The base class also disposes child controls, which releases the list, panels and
			// buttons added in InitializeComponent.
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlEvents));
			this.columnHeaderType = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderUpdatedBy = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderDate = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLocalArea = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderArchived = new System.Windows.Forms.ColumnHeader();
			this.cleverListViewEvents = new PrireRel.ObdeRa.Controls.ListView();
			this.columnHeaderCPR = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderAddress = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderUpdated = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderText = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderSchoolName = new System.Windows.Forms.ColumnHeader();
			this.contextMenuEvents = new System.Windows.Forms.ContextMenu();
			this.menuItemOpenEditChild = new System.Windows.Forms.MenuItem();
			this.menuItemOpenDocument = new System.Windows.Forms.MenuItem();
			this.menuItemAssignPatient = new System.Windows.Forms.MenuItem();
			this.menuItemAssignRelation = new System.Windows.Forms.MenuItem();
			this.menuItemOpenChildSplitter = new System.Windows.Forms.MenuItem();
			this.menuItemArchiveEvents = new System.Windows.Forms.MenuItem();
			this.menuItemUnarchiveEvents = new System.Windows.Forms.MenuItem();
			this.menuItemRstoreEventSplitter = new System.Windows.Forms.MenuItem();
			this.menuItemShow = new System.Windows.Forms.MenuItem();
			this.menuItemShowAll = new System.Windows.Forms.MenuItem();
			this.menuItemShowActive = new System.Windows.Forms.MenuItem();
			this.menuItemShowArchived = new System.Windows.Forms.MenuItem();
			this.menuItemSplitterShow = new System.Windows.Forms.MenuItem();
			this.menuItemMailMerge = new System.Windows.Forms.MenuItem();
			this.buttonEventArchive = new PrireRel.ObdeRa.Controls.Button();
			this.buttonEventReActivate = new PrireRel.ObdeRa.Controls.Button();
			this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
			this.comboBoxEventType = new PrireRel.ObdeRa.Controls.ComboBox();
			this.labelEventType = new PrireRel.ObdeRa.Controls.Label();
			this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
			this.buttonSearch = new PrireRel.ObdeRa.Controls.Button();
			this.label1 = new PrireRel.ObdeRa.Controls.Label();
			this.ButtonNewSearch = new PrireRel.ObdeRa.Controls.Button();
			this.comboBoxArchived = new PrireRel.ObdeRa.Controls.ComboBox();
			this.PanelSplit = new PrireRel.ObdeRa.Controls.Panel();
			this.labelTitle = new System.Windows.Forms.Label();
			this.GroupBoxSearchCriterias = new PrireRel.ObdeRa.Controls.GroupBox();
			this.simpleDateTimePickerTo = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.simpleDateTimePickerFrom = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
			this.labelAgeIntervalTo = new PrireRel.ObdeRa.Controls.Label();
			this.labelAgeIntervalFrom = new PrireRel.ObdeRa.Controls.Label();
			this.label10 = new PrireRel.ObdeRa.Controls.Label();
			this.panelLowButtons = new PrireRel.ObdeRa.Controls.Panel();
			this.checkBoxAllEvents = new PrireRel.ObdeRa.Controls.CheckBox();
			this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
			this.GroupBoxSearchCriterias.SuspendLayout();
			this.panelLowButtons.SuspendLayout();
			this.panelTop.SuspendLayout();
			this.SuspendLayout();
			// 
			// columnHeaderType
			// 
			this.columnHeaderType.Text = "Type";
			this.columnHeaderType.Width = 187;
			// 
			// columnHeaderUpdatedBy
			// 
			this.columnHeaderUpdatedBy.Text = "Opdateret af";
			this.columnHeaderUpdatedBy.Width = 116;
			// 
			// columnHeaderDate
			// 
			this.columnHeaderDate.Text = "Dato";
			this.columnHeaderDate.Width = 126;
			// 
			// columnHeaderLocalArea
			// 
			this.columnHeaderLocalArea.Text = "Lokalområde";
			this.columnHeaderLocalArea.Width = 144;
			// 
			// columnHeaderArchived
			// 
			this.columnHeaderArchived.Text = "Status";
			this.columnHeaderArchived.Width = 43;
			// 
			// cleverListViewEvents
			// 
			this.cleverListViewEvents.AllowColumnReorder = true;
			this.cleverListViewEvents.AllowColumnSort = true;
			this.cleverListViewEvents.AllowColumnToggling = false;
			this.cleverListViewEvents.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.cleverListViewEvents.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
			this.cleverListViewEvents.CheckChangeOnDoubleClick = true;
			this.cleverListViewEvents.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewEvents.CheckedDataObjects")));
			this.cleverListViewEvents.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderType,
            this.columnHeaderCPR,
            this.columnHeaderAddress,
            this.columnHeaderDate,
            this.columnHeaderUpdated,
            this.columnHeaderUpdatedBy,
            this.columnHeaderLocalArea,
            this.columnHeaderArchived,
            this.columnHeaderText,
            this.columnHeaderSchoolName});
			this.cleverListViewEvents.ConfigName = "EventOverview";
			this.cleverListViewEvents.ContextMenu = this.contextMenuEvents;
			this.cleverListViewEvents.DataList = null;
			this.cleverListViewEvents.DefaultSortedColumnIndex = 0;
			this.cleverListViewEvents.Dock = System.Windows.Forms.DockStyle.Fill;
			this.cleverListViewEvents.EnableSearch = false;
			this.cleverListViewEvents.FitToPage = false;
			this.cleverListViewEvents.Font = new System.Drawing.Font("Verdana", 7F);
			this.cleverListViewEvents.ForeColor = System.Drawing.Color.Black;
			this.cleverListViewEvents.FullRowSelect = true;
			this.cleverListViewEvents.GridLines = true;
			this.cleverListViewEvents.HideSelection = false;
			this.cleverListViewEvents.ListViewFormat = null;
			this.cleverListViewEvents.Location = new System.Drawing.Point(0, 135);
			this.cleverListViewEvents.Name = "cleverListViewEvents";
			this.cleverListViewEvents.SelectedDataObject = null;
			this.cleverListViewEvents.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("cleverListViewEvents.SelectedDataObjects")));
			this.cleverListViewEvents.Size = new System.Drawing.Size(871, 282);
			this.cleverListViewEvents.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.cleverListViewEvents.StatusMessageHandler = null;
			this.cleverListViewEvents.TabIndex = 100;
			this.cleverListViewEvents.Title = "";
			this.cleverListViewEvents.UseColoredList = false;
			this.cleverListViewEvents.UseCompatibleStateImageBehavior = false;
			this.cleverListViewEvents.View = System.Windows.Forms.View.Details;
			// 
			// columnHeaderCPR
			// 
			this.columnHeaderCPR.Text = "CPR nr.";
			this.columnHeaderCPR.Width = 114;
			// 
			// columnHeaderAddress
			// 
			this.columnHeaderAddress.Text = "Adresse";
			this.columnHeaderAddress.Width = 135;
			// 
			// columnHeaderUpdated
			// 
			this.columnHeaderUpdated.Text = "Ændret";
			this.columnHeaderUpdated.Width = 122;
			// 
			// columnHeaderText
			// 
			this.columnHeaderText.Text = "Tekst";
			this.columnHeaderText.Width = 100;
			// 
			// columnHeaderSchoolName
			// 
			this.columnHeaderSchoolName.Text = "Skole";
			this.columnHeaderSchoolName.Width = 100;
			// 
			// contextMenuEvents
			// 
			this.contextMenuEvents.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpenEditChild,
            this.menuItemOpenDocument,
            this.menuItemAssignPatient,
            this.menuItemAssignRelation,
            this.menuItemOpenChildSplitter,
            this.menuItemArchiveEvents,
            this.menuItemUnarchiveEvents,
            this.menuItemRstoreEventSplitter,
            this.menuItemShow,
            this.menuItemSplitterShow,
            this.menuItemMailMerge});
			// 
			// menuItemOpenEditChild
			// 
			this.menuItemOpenEditChild.DefaultItem = true;
			this.menuItemOpenEditChild.Index = 0;
			this.menuItemOpenEditChild.Text = "Åbn &stamkort";
			// 
			// menuItemOpenDocument
			// 
			this.menuItemOpenDocument.Index = 1;
			this.menuItemOpenDocument.Text = "Åbn d&okument(er)";
			// 
			// menuItemAssignPatient
			// 
			this.menuItemAssignPatient.Index = 2;
			this.menuItemAssignPatient.Text = "&Tilknyt barn";
			// 
			// menuItemAssignRelation
			// 
			this.menuItemAssignRelation.Index = 3;
			this.menuItemAssignRelation.Text = "Tilknyt &relation";
			// 
			// menuItemOpenChildSplitter
			// 
			this.menuItemOpenChildSplitter.Index = 4;
			this.menuItemOpenChildSplitter.Text = "-";
			// 
			// menuItemArchiveEvents
			// 
			this.menuItemArchiveEvents.Index = 5;
			this.menuItemArchiveEvents.Text = "&Afvikl hændelser";
			// 
			// menuItemUnarchiveEvents
			// 
			this.menuItemUnarchiveEvents.Index = 6;
			this.menuItemUnarchiveEvents.Text = "&Genindsæt hændelser";
			// 
			// menuItemRstoreEventSplitter
			// 
			this.menuItemRstoreEventSplitter.Index = 7;
			this.menuItemRstoreEventSplitter.Text = "-";
			// 
			// menuItemShow
			// 
			this.menuItemShow.Index = 8;
			this.menuItemShow.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowAll,
            this.menuItemShowActive,
            this.menuItemShowArchived});
			this.menuItemShow.Text = "&Vis";
			// 
			// menuItemShowAll
			// 
			this.menuItemShowAll.Index = 0;
			this.menuItemShowAll.Text = "&Alle";
			// 
			// menuItemShowActive
			// 
			this.menuItemShowActive.Checked = true;
			this.menuItemShowActive.Index = 1;
			this.menuItemShowActive.Text = "A&ktive";
			// 
			// menuItemShowArchived
			// 
			this.menuItemShowArchived.Index = 2;
			this.menuItemShowArchived.Text = "A&fviklede";
			// 
			// menuItemSplitterShow
			// 
			this.menuItemSplitterShow.Index = 9;
			this.menuItemSplitterShow.Text = "-";
			// 
			// menuItemMailMerge
			// 
			this.menuItemMailMerge.Index = 10;
			this.menuItemMailMerge.Text = "Brevflet";
			// 
			// buttonEventArchive
			// 
			this.buttonEventArchive.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonEventArchive.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonEventArchive.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonEventArchive.Location = new System.Drawing.Point(684, 6);
			this.buttonEventArchive.Name = "buttonEventArchive";
			this.buttonEventArchive.Size = new System.Drawing.Size(88, 20);
			this.buttonEventArchive.TabIndex = 210;
			this.buttonEventArchive.Text = "&Afvikl";
			this.buttonEventArchive.UseVisualStyleBackColor = false;
			// 
			// buttonEventReActivate
			// 
			this.buttonEventReActivate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonEventReActivate.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonEventReActivate.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonEventReActivate.Location = new System.Drawing.Point(780, 6);
			this.buttonEventReActivate.Name = "buttonEventReActivate";
			this.buttonEventReActivate.Size = new System.Drawing.Size(88, 20);
			this.buttonEventReActivate.TabIndex = 220;
			this.buttonEventReActivate.Text = "&Genindsæt";
			this.buttonEventReActivate.UseVisualStyleBackColor = false;
			// 
			// comboBoxLocalArea
			// 
			this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxLocalArea.Location = new System.Drawing.Point(105, 28);
			this.comboBoxLocalArea.MaxDropDownItems = 25;
			this.comboBoxLocalArea.Name = "comboBoxLocalArea";
			this.comboBoxLocalArea.Size = new System.Drawing.Size(121, 19);
			this.comboBoxLocalArea.TabIndex = 4;
			// 
			// comboBoxEventType
			// 
			this.comboBoxEventType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxEventType.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxEventType.Location = new System.Drawing.Point(105, 54);
			this.comboBoxEventType.MaxDropDownItems = 25;
			this.comboBoxEventType.Name = "comboBoxEventType";
			this.comboBoxEventType.Size = new System.Drawing.Size(121, 19);
			this.comboBoxEventType.TabIndex = 7;
			// 
			// labelEventType
			// 
			this.labelEventType.BackColor = System.Drawing.Color.Transparent;
			this.labelEventType.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelEventType.Location = new System.Drawing.Point(7, 57);
			this.labelEventType.Name = "labelEventType";
			this.labelEventType.Size = new System.Drawing.Size(88, 16);
			this.labelEventType.TabIndex = 5;
			this.labelEventType.Text = "&Hændelsestype";
			// 
			// labelLocalArea
			// 
			this.labelLocalArea.BackColor = System.Drawing.Color.Transparent;
			this.labelLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelLocalArea.Location = new System.Drawing.Point(7, 30);
			this.labelLocalArea.Name = "labelLocalArea";
			this.labelLocalArea.Size = new System.Drawing.Size(92, 16);
			this.labelLocalArea.TabIndex = 3;
			this.labelLocalArea.Text = "&Lokalområde";
			// 
			// buttonSearch
			// 
			this.buttonSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSearch.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.buttonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSearch.Location = new System.Drawing.Point(704, 83);
			this.buttonSearch.Name = "buttonSearch";
			this.buttonSearch.Size = new System.Drawing.Size(64, 20);
			this.buttonSearch.TabIndex = 60;
			this.buttonSearch.Text = "&Søg";
			this.buttonSearch.UseVisualStyleBackColor = false;
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 7F);
			this.label1.Location = new System.Drawing.Point(7, 84);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(72, 16);
			this.label1.TabIndex = 9;
			this.label1.Text = "S&tatus";
			// 
			// ButtonNewSearch
			// 
			this.ButtonNewSearch.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.ButtonNewSearch.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
			this.ButtonNewSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.ButtonNewSearch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.ButtonNewSearch.Location = new System.Drawing.Point(776, 83);
			this.ButtonNewSearch.Name = "ButtonNewSearch";
			this.ButtonNewSearch.Size = new System.Drawing.Size(88, 20);
			this.ButtonNewSearch.TabIndex = 70;
			this.ButtonNewSearch.Text = "&Ny søgning";
			this.ButtonNewSearch.UseVisualStyleBackColor = false;
			// 
			// comboBoxArchived
			// 
			this.comboBoxArchived.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.comboBoxArchived.Font = new System.Drawing.Font("Verdana", 7F);
			this.comboBoxArchived.Items.AddRange(new object[] {
            "Alle",
            "Aktive",
            "Afviklede"});
			this.comboBoxArchived.Location = new System.Drawing.Point(105, 80);
			this.comboBoxArchived.MaxDropDownItems = 25;
			this.comboBoxArchived.Name = "comboBoxArchived";
			this.comboBoxArchived.Size = new System.Drawing.Size(121, 19);
			this.comboBoxArchived.TabIndex = 11;
			// 
			// PanelSplit
			// 
			this.PanelSplit.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelSplit.Location = new System.Drawing.Point(0, 16);
			this.PanelSplit.Name = "PanelSplit";
			this.PanelSplit.Size = new System.Drawing.Size(871, 8);
			this.PanelSplit.TabIndex = 73;
			// 
			// labelTitle
			// 
			this.labelTitle.BackColor = System.Drawing.Color.FromArgb(115, 204, 188);
			this.labelTitle.Dock = System.Windows.Forms.DockStyle.Top;
			this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
			this.labelTitle.ForeColor = System.Drawing.Color.White;
			this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelTitle.Location = new System.Drawing.Point(0, 0);
			this.labelTitle.Name = "labelTitle";
			this.labelTitle.Size = new System.Drawing.Size(871, 16);
			this.labelTitle.TabIndex = 71;
			this.labelTitle.Text = "SØG - HÆNDELSER";
			// 
			// GroupBoxSearchCriterias
			// 
			this.GroupBoxSearchCriterias.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.GroupBoxSearchCriterias.Controls.Add(this.simpleDateTimePickerTo);
			this.GroupBoxSearchCriterias.Controls.Add(this.simpleDateTimePickerFrom);
			this.GroupBoxSearchCriterias.Controls.Add(this.labelAgeIntervalTo);
			this.GroupBoxSearchCriterias.Controls.Add(this.labelAgeIntervalFrom);
			this.GroupBoxSearchCriterias.Controls.Add(this.label10);
			this.GroupBoxSearchCriterias.Controls.Add(this.labelLocalArea);
			this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxLocalArea);
			this.GroupBoxSearchCriterias.Controls.Add(this.labelEventType);
			this.GroupBoxSearchCriterias.Controls.Add(this.ButtonNewSearch);
			this.GroupBoxSearchCriterias.Controls.Add(this.buttonSearch);
			this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxEventType);
			this.GroupBoxSearchCriterias.Controls.Add(this.label1);
			this.GroupBoxSearchCriterias.Controls.Add(this.comboBoxArchived);
			this.GroupBoxSearchCriterias.Dock = System.Windows.Forms.DockStyle.Fill;
			this.GroupBoxSearchCriterias.Location = new System.Drawing.Point(0, 24);
			this.GroupBoxSearchCriterias.Name = "GroupBoxSearchCriterias";
			this.GroupBoxSearchCriterias.Size = new System.Drawing.Size(871, 111);
			this.GroupBoxSearchCriterias.TabIndex = 72;
			this.GroupBoxSearchCriterias.TabStop = false;
			this.GroupBoxSearchCriterias.Text = "Søgekriterie";
			// 
			// simpleDateTimePickerTo
			// 
			this.simpleDateTimePickerTo.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerTo.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerTo.DateTime = new System.DateTime(2005, 10, 26, 0, 0, 0, 0);
			this.simpleDateTimePickerTo.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerTo.FourDigitYear = true;
			this.simpleDateTimePickerTo.Location = new System.Drawing.Point(438, 30);
			this.simpleDateTimePickerTo.Name = "simpleDateTimePickerTo";
			this.simpleDateTimePickerTo.Size = new System.Drawing.Size(68, 16);
			this.simpleDateTimePickerTo.TabIndex = 50;
			this.simpleDateTimePickerTo.Value = new System.DateTime(2005, 10, 26, 0, 0, 0, 0);
			// 
			// simpleDateTimePickerFrom
			// 
			this.simpleDateTimePickerFrom.BackColor = System.Drawing.Color.White;
			this.simpleDateTimePickerFrom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
			this.simpleDateTimePickerFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.simpleDateTimePickerFrom.DateTime = new System.DateTime(2005, 10, 26, 0, 0, 0, 0);
			this.simpleDateTimePickerFrom.Font = new System.Drawing.Font("Verdana", 7F);
			this.simpleDateTimePickerFrom.FourDigitYear = true;
			this.simpleDateTimePickerFrom.Location = new System.Drawing.Point(345, 30);
			this.simpleDateTimePickerFrom.Name = "simpleDateTimePickerFrom";
			this.simpleDateTimePickerFrom.Size = new System.Drawing.Size(68, 16);
			this.simpleDateTimePickerFrom.TabIndex = 28;
			this.simpleDateTimePickerFrom.Value = new System.DateTime(2005, 10, 26, 0, 0, 0, 0);
			// 
			// labelAgeIntervalTo
			// 
			this.labelAgeIntervalTo.BackColor = System.Drawing.Color.Transparent;
			this.labelAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelAgeIntervalTo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelAgeIntervalTo.Location = new System.Drawing.Point(412, 31);
			this.labelAgeIntervalTo.Name = "labelAgeIntervalTo";
			this.labelAgeIntervalTo.Size = new System.Drawing.Size(24, 16);
			this.labelAgeIntervalTo.TabIndex = 36;
			this.labelAgeIntervalTo.Text = "T&il";
			this.labelAgeIntervalTo.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// labelAgeIntervalFrom
			// 
			this.labelAgeIntervalFrom.BackColor = System.Drawing.Color.Transparent;
			this.labelAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
			this.labelAgeIntervalFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.labelAgeIntervalFrom.Location = new System.Drawing.Point(318, 31);
			this.labelAgeIntervalFrom.Name = "labelAgeIntervalFrom";
			this.labelAgeIntervalFrom.Size = new System.Drawing.Size(24, 16);
			this.labelAgeIntervalFrom.TabIndex = 20;
			this.labelAgeIntervalFrom.Text = "F&ra";
			this.labelAgeIntervalFrom.TextAlign = System.Drawing.ContentAlignment.TopRight;
			// 
			// label10
			// 
			this.label10.BackColor = System.Drawing.Color.Transparent;
			this.label10.Font = new System.Drawing.Font("Verdana", 7F);
			this.label10.ForeColor = System.Drawing.Color.Black;
			this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			this.label10.Location = new System.Drawing.Point(260, 31);
			this.label10.Name = "label10";
			this.label10.Size = new System.Drawing.Size(68, 16);
			this.label10.TabIndex = 34;
			this.label10.Text = "Periode";
			// 
			// panelLowButtons
			// 
			this.panelLowButtons.Controls.Add(this.checkBoxAllEvents);
			this.panelLowButtons.Controls.Add(this.buttonEventReActivate);
			this.panelLowButtons.Controls.Add(this.buttonEventArchive);
			this.panelLowButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panelLowButtons.Location = new System.Drawing.Point(0, 417);
			this.panelLowButtons.Name = "panelLowButtons";
			this.panelLowButtons.Size = new System.Drawing.Size(871, 32);
			this.panelLowButtons.TabIndex = 74;
			// 
			// checkBoxAllEvents
			// 
			this.checkBoxAllEvents.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxAllEvents.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxAllEvents.Font = new System.Drawing.Font("Verdana", 7F);
			this.checkBoxAllEvents.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.checkBoxAllEvents.Location = new System.Drawing.Point(1, 4);
			this.checkBoxAllEvents.Name = "checkBoxAllEvents";
			this.checkBoxAllEvents.Size = new System.Drawing.Size(53, 20);
			this.checkBoxAllEvents.TabIndex = 200;
			this.checkBoxAllEvents.Text = "All&e";
			this.checkBoxAllEvents.UseVisualStyleBackColor = false;
			this.checkBoxAllEvents.Value = choices.undetermined;
			// 
			// panelTop
			// 
			this.panelTop.Controls.Add(this.GroupBoxSearchCriterias);
			this.panelTop.Controls.Add(this.PanelSplit);
			this.panelTop.Controls.Add(this.labelTitle);
			this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
			this.panelTop.Location = new System.Drawing.Point(0, 0);
			this.panelTop.Name = "panelTop";
			this.panelTop.Size = new System.Drawing.Size(871, 135);
			this.panelTop.TabIndex = 75;
			// 
			// ctrlEvents
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.cleverListViewEvents);
			this.Controls.Add(this.panelTop);
			this.Controls.Add(this.panelLowButtons);
			this.Name = "ctrlEvents";
			this.Size = new System.Drawing.Size(871, 449);
			this.GroupBoxSearchCriterias.ResumeLayout(false);
			this.panelLowButtons.ResumeLayout(false);
			this.panelTop.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
		#endregion

	}
}
