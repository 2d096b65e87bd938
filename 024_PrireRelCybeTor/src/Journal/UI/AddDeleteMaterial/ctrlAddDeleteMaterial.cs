/*
 * A Windows Forms user control that lays out a materials view in three docked areas: a header
 * showing a phase label and value, a list of materials with a right-click menu, and a bottom input
 * panel that callers reach through InputFieldViewPort. The menu offers approving, postponing the
 * expected start, changing status, viewing details, adding a note and printing. No event handlers
 * are attached here; the list view, menu items and phase value label are internal, so other code
 * in the assembly can fill and react to them.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Journal.UI.AddDeleteMaterial
{
	public class ctrlAddDeleteMaterial : System.Windows.Forms.UserControl
	{
		#region DECLARATION

		private System.Windows.Forms.ImageList imageList1;
		private PrireRel.Controls.Label lblPhase;
		/// <summary>
		/// Internal so code elsewhere in the assembly can replace the designer text with the actual
		/// phase.
		/// </summary>
		internal PrireRel.Controls.Label lblPhaseData;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		private System.Windows.Forms.ColumnHeader columnHeader5;
		private System.Windows.Forms.ColumnHeader columnHeader6;
		private System.Windows.Forms.ColumnHeader columnHeader7;
		private System.Windows.Forms.ColumnHeader columnHeader8;
		private System.Windows.Forms.ColumnHeader columnHeader9;
		private System.Windows.Forms.ColumnHeader columnHeader10;
		private PrireRel.Controls.Panel panelHeader;
		private PrireRel.Controls.GroupBoxPanel groupBoxPanelInputViewPort;
		private PrireRel.Controls.GroupBox groupBoxMaterialer;
		private System.Windows.Forms.ColumnHeader columnHeaderMaterialer1;
		private System.Windows.Forms.ColumnHeader columnHeaderStatus1;
		private System.Windows.Forms.ColumnHeader columnHeaderLocalisation1;
		private System.Windows.Forms.ColumnHeader columnHeaderDuration1;
		private System.Windows.Forms.ColumnHeader columnHeaderRepetition1;
		private System.Windows.Forms.ColumnHeader columnHeaderDosage1;
		private System.Windows.Forms.ColumnHeader columnHeaderUnit1;
		private System.Windows.Forms.ColumnHeader columnHeaderExpectedStart1;
		private System.Windows.Forms.ColumnHeader columnHeaderApproved1;
		private System.Windows.Forms.ColumnHeader columnHeaderNote1;
		private System.Windows.Forms.ColumnHeader columnHeaderMaterialer;
		private System.Windows.Forms.ColumnHeader columnHeaderStatus;
		private System.Windows.Forms.ColumnHeader columnHeaderLocalisation;
		private System.Windows.Forms.ColumnHeader columnHeaderDuration;
		private System.Windows.Forms.ColumnHeader columnHeaderRepetition;
		private System.Windows.Forms.ColumnHeader columnHeaderDosage;
		private System.Windows.Forms.ColumnHeader columnHeaderUnit;
		private System.Windows.Forms.ColumnHeader columnHeaderExpectedStart;
		private System.Windows.Forms.ColumnHeader columnHeaderApproved;
		private System.Windows.Forms.ColumnHeader columnHeaderNote;
		/// <summary>
		/// Fill-docked list whose ten columns are the unsuffixed columnHeader fields;
		/// contextMenuMaterialList is assigned as its ContextMenu, so right-clicking a row opens
		/// that menu.
		/// </summary>
		internal PrireRel.Controls.ListView listViewMaterialer;
		internal System.Windows.Forms.ContextMenu contextMenuMaterialList;
		internal System.Windows.Forms.MenuItem menuItemApprove;
		internal System.Windows.Forms.MenuItem menuItemChangeExpectedStart;
		/// <summary>
		/// These six items form the submenu of menuItemChangeExpectedStart, ordered from one week
		/// to twelve months by their Index values.
		/// </summary>
		internal System.Windows.Forms.MenuItem mnuOffsetBy1Week;
		internal System.Windows.Forms.MenuItem mnuOffsetBy1Month;
		internal System.Windows.Forms.MenuItem mnuOffsetBy3Months;
		internal System.Windows.Forms.MenuItem mnuOffsetBy6Months;
		internal System.Windows.Forms.MenuItem mnuOffsetBy9Months;
		internal System.Windows.Forms.MenuItem mnuOffsetBy12Months;
		/// <summary>
		/// Items whose Text is "-" render as separator lines between the menu's groups.
		/// </summary>
		private System.Windows.Forms.MenuItem menuItem1;
		/// <summary>
		/// Parent of seven status items, indexed 0 to 6 in the order they were added.
		/// </summary>
		internal System.Windows.Forms.MenuItem mnuSetStatus;
		internal System.Windows.Forms.MenuItem suggestedStatusMenu;
		internal System.Windows.Forms.MenuItem plannedStatusMenu;
		internal System.Windows.Forms.MenuItem progressStatusMenu;
		internal System.Windows.Forms.MenuItem terminatedStatusMenu;
		internal System.Windows.Forms.MenuItem pauseStatusMenu;
		internal System.Windows.Forms.MenuItem cancelledStatusMenu;
		internal System.Windows.Forms.MenuItem completedStatusMenu;
		private System.Windows.Forms.MenuItem menuItem3;
		internal System.Windows.Forms.MenuItem mnuViewDetails;
		private System.Windows.Forms.MenuItem menuItem2;
		internal System.Windows.Forms.MenuItem mnuPrint;
		internal System.Windows.Forms.MenuItem menuAddGeneralNote;
		/// <summary>
		/// Container that owns imageList1, so disposing it releases the image list's resources.
		/// </summary>
		private System.ComponentModel.IContainer components;



		#endregion

		/// <summary>
		/// Constructor
		/// </summary>
		public ctrlAddDeleteMaterial()
		{
			// Child controls are added in the order fill list, top header, bottom panel. WinForms
			// docks the last-added control first, so the 120-pixel bottom panel and the 32-pixel
			// header claim their space before the list fills the rest.
			InitializeComponent();
		}

		/// <summary>
		/// Dispose
		/// </summary>
		/// <param name="disposing"></param>
		protected override void Dispose( bool disposing )
		{
			// The component container is released only on explicit disposal, not when called from
			// a finalizer.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			// The base class still runs in both cases, disposing the child controls.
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlAddDeleteMaterial));
            this.columnHeaderMaterialer1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLocalisation1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRepetition1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDosage1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUnit1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderExpectedStart1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApproved1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNote1 = new System.Windows.Forms.ColumnHeader();
            this.groupBoxPanelInputViewPort = new PrireRel.Controls.GroupBoxPanel();
            this.panelHeader = new PrireRel.Controls.Panel();
            this.lblPhase = new PrireRel.Controls.Label();
            this.lblPhaseData = new PrireRel.Controls.Label();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader7 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader9 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader10 = new System.Windows.Forms.ColumnHeader();
            this.groupBoxMaterialer = new PrireRel.Controls.GroupBox();
            this.listViewMaterialer = new PrireRel.Controls.ListView();
            this.columnHeaderMaterialer = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderStatus = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLocalisation = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRepetition = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDosage = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderUnit = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderExpectedStart = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApproved = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderNote = new System.Windows.Forms.ColumnHeader();
            this.contextMenuMaterialList = new System.Windows.Forms.ContextMenu();
            this.menuItemApprove = new System.Windows.Forms.MenuItem();
            this.menuItemChangeExpectedStart = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy1Week = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy1Month = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy3Months = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy6Months = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy9Months = new System.Windows.Forms.MenuItem();
            this.mnuOffsetBy12Months = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.mnuSetStatus = new System.Windows.Forms.MenuItem();
            this.suggestedStatusMenu = new System.Windows.Forms.MenuItem();
            this.plannedStatusMenu = new System.Windows.Forms.MenuItem();
            this.progressStatusMenu = new System.Windows.Forms.MenuItem();
            this.terminatedStatusMenu = new System.Windows.Forms.MenuItem();
            this.pauseStatusMenu = new System.Windows.Forms.MenuItem();
            this.cancelledStatusMenu = new System.Windows.Forms.MenuItem();
            this.completedStatusMenu = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.mnuViewDetails = new System.Windows.Forms.MenuItem();
            this.menuAddGeneralNote = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.mnuPrint = new System.Windows.Forms.MenuItem();
            this.panelHeader.SuspendLayout();
            this.groupBoxMaterialer.SuspendLayout();
            this.SuspendLayout();
            // 
            // columnHeaderMaterialer1
            // 
            this.columnHeaderMaterialer1.Text = "Materialer";
            this.columnHeaderMaterialer1.Width = 118;
            // 
            // columnHeaderStatus1
            // 
            this.columnHeaderStatus1.Text = "Status";
            this.columnHeaderStatus1.Width = 65;
            // 
            // columnHeaderLocalisation1
            // 
            this.columnHeaderLocalisation1.Text = "Sted";
            this.columnHeaderLocalisation1.Width = 82;
            // 
            // columnHeaderDuration1
            // 
            this.columnHeaderDuration1.Text = "Varighed";
            // 
            // columnHeaderRepetition1
            // 
            this.columnHeaderRepetition1.Text = "Gentagelser";
            this.columnHeaderRepetition1.Width = 67;
            // 
            // columnHeaderDosage1
            // 
            this.columnHeaderDosage1.Text = "Dosis";
            // 
            // columnHeaderUnit1
            // 
            this.columnHeaderUnit1.Text = "Enhed";
            this.columnHeaderUnit1.Width = 46;
            // 
            // columnHeaderExpectedStart1
            // 
            this.columnHeaderExpectedStart1.Text = "Forventet start";
            this.columnHeaderExpectedStart1.Width = 91;
            // 
            // columnHeaderApproved1
            // 
            this.columnHeaderApproved1.Text = "Behandler ID";
            // 
            // columnHeaderNote1
            // 
            this.columnHeaderNote1.Text = "Note";
            this.columnHeaderNote1.Width = 167;
            // 
            // groupBoxPanelInputViewPort
            // 
            this.groupBoxPanelInputViewPort.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanelInputViewPort.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.groupBoxPanelInputViewPort.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanelInputViewPort.Location = new System.Drawing.Point(0, 280);
            this.groupBoxPanelInputViewPort.Name = "groupBoxPanelInputViewPort";
            this.groupBoxPanelInputViewPort.Size = new System.Drawing.Size(760, 120);
            this.groupBoxPanelInputViewPort.TabIndex = 2;
            // 
            // panelHeader
            // 
            this.panelHeader.BackColor = System.Drawing.Color.Transparent;
            this.panelHeader.Controls.Add(this.lblPhase);
            this.panelHeader.Controls.Add(this.lblPhaseData);
            this.panelHeader.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelHeader.Location = new System.Drawing.Point(0, 0);
            this.panelHeader.Name = "panelHeader";
            this.panelHeader.Size = new System.Drawing.Size(760, 32);
            this.panelHeader.TabIndex = 0;
            // 
            // lblPhase
            // 
            this.lblPhase.BackColor = System.Drawing.Color.Transparent;
            this.lblPhase.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblPhase.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblPhase.Location = new System.Drawing.Point(8, 8);
            this.lblPhase.Name = "lblPhase";
            this.lblPhase.Size = new System.Drawing.Size(64, 16);
            this.lblPhase.TabIndex = 6;
            this.lblPhase.Text = "Fase";
            // 
            // lblPhaseData
            // 
            this.lblPhaseData.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
				| System.Windows.Forms.AnchorStyles.Right)));
            this.lblPhaseData.BackColor = System.Drawing.Color.Transparent;
            this.lblPhaseData.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblPhaseData.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblPhaseData.Location = new System.Drawing.Point(96, 8);
            this.lblPhaseData.Name = "lblPhaseData";
            this.lblPhaseData.Size = new System.Drawing.Size(660, 16);
            this.lblPhaseData.TabIndex = 7;
            this.lblPhaseData.Text = "Phase Data ";
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "");
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Materialer";
            this.columnHeader1.Width = 118;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Status";
            this.columnHeader2.Width = 65;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Localisation";
            this.columnHeader3.Width = 82;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Text = "Duration ";
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Repetition";
            this.columnHeader5.Width = 67;
            // 
            // columnHeader6
            // 
            this.columnHeader6.Text = "Dosage";
            // 
            // columnHeader7
            // 
            this.columnHeader7.Text = "Unit";
            this.columnHeader7.Width = 46;
            // 
            // columnHeader8
            // 
            this.columnHeader8.Text = "Expected Start";
            this.columnHeader8.Width = 91;
            // 
            // columnHeader9
            // 
            this.columnHeader9.Text = "Approved";
            // 
            // columnHeader10
            // 
            this.columnHeader10.Text = "Note";
            this.columnHeader10.Width = 167;
            // 
            // groupBoxMaterialer
            // 
            this.groupBoxMaterialer.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxMaterialer.Controls.Add(this.listViewMaterialer);
            this.groupBoxMaterialer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxMaterialer.Location = new System.Drawing.Point(0, 32);
            this.groupBoxMaterialer.Name = "groupBoxMaterialer";
            this.groupBoxMaterialer.Size = new System.Drawing.Size(760, 248);
            this.groupBoxMaterialer.TabIndex = 1;
            this.groupBoxMaterialer.TabStop = false;
            this.groupBoxMaterialer.Text = "&Materialer";
            // 
            // listViewMaterialer
            // 
            this.listViewMaterialer.AllowColumnReorder = true;
            this.listViewMaterialer.AllowColumnSort = true;
            this.listViewMaterialer.AllowColumnToggling = false;
            this.listViewMaterialer.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.listViewMaterialer.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.listViewMaterialer.CheckChangeOnDoubleClick = true;
            this.listViewMaterialer.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMaterialer.CheckedDataObjects")));
            this.listViewMaterialer.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderMaterialer,
            this.columnHeaderStatus,
            this.columnHeaderLocalisation,
            this.columnHeaderDuration,
            this.columnHeaderRepetition,
            this.columnHeaderDosage,
            this.columnHeaderUnit,
            this.columnHeaderExpectedStart,
            this.columnHeaderApproved,
            this.columnHeaderNote});
            this.listViewMaterialer.ConfigName = "M12";
            this.listViewMaterialer.ContextMenu = this.contextMenuMaterialList;
            this.listViewMaterialer.DataList = null;
            this.listViewMaterialer.DefaultSortedColumnIndex = 0;
            this.listViewMaterialer.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewMaterialer.EnableSearch = false;
            this.listViewMaterialer.FitToPage = false;
            this.listViewMaterialer.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewMaterialer.FullRowSelect = true;
            this.listViewMaterialer.GridLines = true;
            this.listViewMaterialer.HideSelection = false;
            this.listViewMaterialer.ListViewFormat = null;
            this.listViewMaterialer.Location = new System.Drawing.Point(4, 19);
            this.listViewMaterialer.Name = "listViewMaterialer";
            this.listViewMaterialer.SelectedDataObject = null;
            this.listViewMaterialer.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewMaterialer.SelectedDataObjects")));
            this.listViewMaterialer.Size = new System.Drawing.Size(752, 223);
            this.listViewMaterialer.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewMaterialer.StatusMessageHandler = null;
            this.listViewMaterialer.TabIndex = 1;
            this.listViewMaterialer.Title = "";
            this.listViewMaterialer.UseColoredList = false;
            this.listViewMaterialer.UseCompatibleStateImageBehavior = false;
            this.listViewMaterialer.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderMaterialer
            // 
            this.columnHeaderMaterialer.Text = "Materialer";
            this.columnHeaderMaterialer.Width = 118;
            // 
            // columnHeaderStatus
            // 
            this.columnHeaderStatus.Text = "Status";
            this.columnHeaderStatus.Width = 65;
            // 
            // columnHeaderLocalisation
            // 
            this.columnHeaderLocalisation.Text = "Sted";
            this.columnHeaderLocalisation.Width = 82;
            // 
            // columnHeaderDuration
            // 
            this.columnHeaderDuration.Text = "Varighed";
            // 
            // columnHeaderRepetition
            // 
            this.columnHeaderRepetition.Text = "Gentagelser";
            this.columnHeaderRepetition.Width = 67;
            // 
            // columnHeaderDosage
            // 
            this.columnHeaderDosage.Text = "Dosis";
            // 
            // columnHeaderUnit
            // 
            this.columnHeaderUnit.Text = "Enhed";
            this.columnHeaderUnit.Width = 46;
            // 
            // columnHeaderExpectedStart
            // 
            this.columnHeaderExpectedStart.Text = "Forventet start";
            this.columnHeaderExpectedStart.Width = 91;
            // 
            // columnHeaderApproved
            // 
            this.columnHeaderApproved.Text = "Behandler ID";
            // 
            // columnHeaderNote
            // 
            this.columnHeaderNote.Text = "Note";
            this.columnHeaderNote.Width = 167;
            // 
            // contextMenuMaterialList
            // 
            this.contextMenuMaterialList.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemApprove,
            this.menuItemChangeExpectedStart,
            this.menuItem1,
            this.mnuSetStatus,
            this.menuItem3,
            this.mnuViewDetails,
            this.menuAddGeneralNote,
            this.menuItem2,
            this.mnuPrint});
            // 
            // menuItemApprove
            // 
            this.menuItemApprove.Index = 0;
            this.menuItemApprove.Text = "Godkend";
            // 
            // menuItemChangeExpectedStart
            // 
            this.menuItemChangeExpectedStart.Index = 1;
            this.menuItemChangeExpectedStart.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuOffsetBy1Week,
            this.mnuOffsetBy1Month,
            this.mnuOffsetBy3Months,
            this.mnuOffsetBy6Months,
            this.mnuOffsetBy9Months,
            this.mnuOffsetBy12Months});
            this.menuItemChangeExpectedStart.Text = "Udskyd I ";
            // 
            // mnuOffsetBy1Week
            // 
            this.mnuOffsetBy1Week.Index = 0;
            this.mnuOffsetBy1Week.Text = "1 uge";
            // 
            // mnuOffsetBy1Month
            // 
            this.mnuOffsetBy1Month.Index = 1;
            this.mnuOffsetBy1Month.Text = "1 måned";
            // 
            // mnuOffsetBy3Months
            // 
            this.mnuOffsetBy3Months.Index = 2;
            this.mnuOffsetBy3Months.Text = "3 måneder";
            // 
            // mnuOffsetBy6Months
            // 
            this.mnuOffsetBy6Months.Index = 3;
            this.mnuOffsetBy6Months.Text = "6 måneder";
            // 
            // mnuOffsetBy9Months
            // 
            this.mnuOffsetBy9Months.Index = 4;
            this.mnuOffsetBy9Months.Text = "9 måneder";
            // 
            // mnuOffsetBy12Months
            // 
            this.mnuOffsetBy12Months.Index = 5;
            this.mnuOffsetBy12Months.Text = "12 måneder";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 2;
            this.menuItem1.Text = "-";
            // 
            // mnuSetStatus
            // 
            this.mnuSetStatus.Index = 3;
            this.mnuSetStatus.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.suggestedStatusMenu,
            this.plannedStatusMenu,
            this.progressStatusMenu,
            this.terminatedStatusMenu,
            this.pauseStatusMenu,
            this.cancelledStatusMenu,
            this.completedStatusMenu});
            this.mnuSetStatus.Text = "Skift status ";
            // 
            // suggestedStatusMenu
            // 
            this.suggestedStatusMenu.Index = 0;
            this.suggestedStatusMenu.Text = "Foreslået";
            // 
            // plannedStatusMenu
            // 
            this.plannedStatusMenu.Index = 1;
            this.plannedStatusMenu.Text = "Bekræftet";
            // 
            // progressStatusMenu
            // 
            this.progressStatusMenu.Index = 2;
            this.progressStatusMenu.Text = "Igang";
            // 
            // terminatedStatusMenu
            // 
            this.terminatedStatusMenu.Index = 3;
            this.terminatedStatusMenu.Text = "Afbrudt";
            // 
            // pauseStatusMenu
            // 
            this.pauseStatusMenu.Index = 4;
            this.pauseStatusMenu.Text = "Pause";
            // 
            // cancelledStatusMenu
            // 
            this.cancelledStatusMenu.Index = 5;
            this.cancelledStatusMenu.Text = "Annulleret";
            // 
            // completedStatusMenu
            // 
            this.completedStatusMenu.Index = 6;
            this.completedStatusMenu.Text = "Gennemført";
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 4;
            this.menuItem3.Text = "-";
            // 
            // mnuViewDetails
            // 
            this.mnuViewDetails.Index = 5;
            this.mnuViewDetails.Text = "Se detaljer (Alt+Enter) ";
            // 
            // menuAddGeneralNote
            // 
            this.menuAddGeneralNote.Index = 6;
            this.menuAddGeneralNote.Text = "Tilføj notat";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 7;
            this.menuItem2.Text = "-";
            // 
            // mnuPrint
            // 
            this.mnuPrint.Index = 8;
            this.mnuPrint.Text = "Udskriv";
            // 
            // ctrlAddDeleteMaterial
            // 
            this.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
            this.Controls.Add(this.groupBoxMaterialer);
            this.Controls.Add(this.panelHeader);
            this.Controls.Add(this.groupBoxPanelInputViewPort);
            this.Name = "ctrlAddDeleteMaterial";
            this.Size = new System.Drawing.Size(760, 400);
            this.panelHeader.ResumeLayout(false);
            this.groupBoxMaterialer.ResumeLayout(false);
            this.ResumeLayout(false);
        }
		#endregion

		#region PROPERTIES

		/// <summary>
		/// Input field viewport
		/// </summary>
		public ScrollableControl InputFieldViewPort
		{
			get
			{
				// Exposed as ScrollableControl so callers can place input fields in the bottom
				// panel without depending on its concrete type.
				return groupBoxPanelInputViewPort;
			}
		}

		#endregion
	}
}
