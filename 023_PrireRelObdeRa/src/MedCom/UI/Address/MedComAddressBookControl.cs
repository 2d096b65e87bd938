/*
 * Shows MedCom addresses in three tabs (favourites, a letter filter and a field search), each with
 * its own list built the same way. The control does not load addresses itself. Letter and search
 * buttons only raise Filter and Search with what the user entered. The action buttons read the
 * selection of whichever tab is open and raise an event with it. Adding or removing favourites
 * also changes the favourites list locally, right after the event has been raised.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	/// <summary>
	/// The address book: favourites, an alphabetical list by unit name and a search. The buttons
	/// raise events with the addresses selected in the list of the open tab; MedComAddressBookUIP
	/// handles them.
	/// </summary>
	public class MedComAddressBookControl : UserControl
	{
		/// <summary>
		/// One button is created per entry, in this order, and its text is the value that Filter
		/// passes on.
		/// </summary>
		private static readonly string[] FilterLetters =
		{
			"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T",
			"U", "V", "W", "X", "Y", "Z", "Æ", "Ø", "Å", "#"
		};

		private PrireRel.ObdeRa.Controls.TabControl tabControlAddresses;
		private TabPage tabPageFavorites;
		private TabPage tabPageFilter;
		private TabPage tabPageSearch;
		internal PrireRel.ObdeRa.Controls.ListView listViewFavorites;
		internal PrireRel.ObdeRa.Controls.ListView listViewFilter;
		internal PrireRel.ObdeRa.Controls.ListView listViewSearch;
		private FlowLayoutPanel flowLayoutPanelLetters;
		private PrireRel.ObdeRa.Controls.Panel panelSearch;
		private PrireRel.ObdeRa.Controls.Label labelEANId;
		private PrireRel.ObdeRa.Controls.Label labelId;
		private PrireRel.ObdeRa.Controls.Label labelCode;
		private PrireRel.ObdeRa.Controls.Label labelOrganizationName;
		private PrireRel.ObdeRa.Controls.Label labelDepartmentName;
		private PrireRel.ObdeRa.Controls.Label labelUnitName;
		private PrireRel.ObdeRa.Controls.Label labelZip;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxEANId;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxId;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxCode;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxOrganizationName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxDepartmentName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxUnitName;
		internal PrireRel.ObdeRa.Controls.TextBox textBoxZip;
		internal PrireRel.ObdeRa.Controls.Button buttonSearch;
		private PrireRel.ObdeRa.Controls.Panel panelButtons;
		internal PrireRel.ObdeRa.Controls.Button buttonOpen;
		internal PrireRel.ObdeRa.Controls.Button buttonAddToFavorites;
		internal PrireRel.ObdeRa.Controls.Button buttonRemoveFromFavorites;
		internal PrireRel.ObdeRa.Controls.Button buttonImport;
		internal PrireRel.ObdeRa.Controls.Button buttonSelect;
		internal PrireRel.ObdeRa.Controls.Button buttonCancel;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Each event is raised only when a handler is attached, so a control with no handlers
		/// ignores its buttons.
		/// </summary>
		public event EventHandler<FilterEventArgs> Filter;
		public event EventHandler<SearchEventArgs> Search;
		public event EventHandler<OpenEventArgs> Open;
		/// <summary>
		/// Declared new because Control already has a member named Select. Handlers must attach to
		/// this control's own type to receive it.
		/// </summary>
		public new event EventHandler<SelectEventArgs> Select;
		public event EventHandler<AddToFavoritesEventArgs> AddToFavorites;
		public event EventHandler<RemoveFromFavoritesEventArgs> RemoveFromFavorites;
		public event EventHandler Import;
		public event EventHandler Cancel;

		/// <summary>
		/// The letter buttons are created here, after InitializeComponent, because
		/// flowLayoutPanelLetters must exist before buttons can be added to it.
		/// </summary>
		public MedComAddressBookControl()
		{
			InitializeComponent();
			// Each list gets its own format instance rather than a shared one.
			listViewFavorites.ListViewFormat = new MedComAddressBookListViewFormat();
			listViewFilter.ListViewFormat = new MedComAddressBookListViewFormat();
			listViewSearch.ListViewFormat = new MedComAddressBookListViewFormat();
			foreach (string letter in FilterLetters)
			{
				PrireRel.ObdeRa.Controls.Button buttonLetter = new PrireRel.ObdeRa.Controls.Button();
				buttonLetter.Text = letter;
				// 30 letters at 26 pixels wide wrap inside the 860-pixel-wide flow panel.
				buttonLetter.Size = new System.Drawing.Size(26, 23);
				buttonLetter.Click += new EventHandler(buttonLetter_Click);
				flowLayoutPanelLetters.Controls.Add(buttonLetter);
			}
		}

		/// <summary>
		/// Select and cancel are shown only when a caller waits for the chosen addresses; import
		/// only for administrators.
		/// </summary>
		public void SetupButtons(bool selectMode, bool isAdmin)
		{
			buttonSelect.Visible = selectMode;
			buttonCancel.Visible = selectMode;
			buttonImport.Visible = isAdmin;
		}

		/// <summary>
		/// Any tab other than the filter or search tab, including the favourites tab, maps to
		/// listViewFavorites.
		/// </summary>
		private PrireRel.ObdeRa.Controls.ListView CurrentListView
		{
			get
			{
				if (tabControlAddresses.SelectedTab == tabPageFilter)
					return listViewFilter;
				if (tabControlAddresses.SelectedTab == tabPageSearch)
					return listViewSearch;
				return listViewFavorites;
			}
		}

		/// <summary>
		/// OfType drops nulls and selected objects of other types. The result is an empty list when
		/// nothing usable is selected, and the action buttons then do nothing.
		/// </summary>
		private List<MedComAddressObject> SelectedAddresses()
		{
			return CurrentListView.SelectedDataObjects.OfType<MedComAddressObject>().ToList();
		}

		private void buttonLetter_Click(object sender, EventArgs e)
		{
			if (Filter != null)
				Filter(this, new FilterEventArgs(((Control)sender).Text));
		}

		private void buttonSearch_Click(object sender, EventArgs e)
		{
			// All seven boxes are passed as typed, blanks included. Deciding which fields take
			// part in the search is up to the handler.
			if (Search != null)
				Search(this, new SearchEventArgs(textBoxEANId.Text, textBoxId.Text, textBoxCode.Text,
					textBoxOrganizationName.Text, textBoxDepartmentName.Text, textBoxUnitName.Text, textBoxZip.Text));
		}

		private void buttonOpen_Click(object sender, EventArgs e)
		{
			List<MedComAddressObject> selected = SelectedAddresses();
			if (selected.Count > 0 && Open != null)
				Open(this, new OpenEventArgs(selected));
		}

		private void buttonSelect_Click(object sender, EventArgs e)
		{
			List<MedComAddressObject> selected = SelectedAddresses();
			if (selected.Count > 0 && Select != null)
				Select(this, new SelectEventArgs(selected));
		}

		private void buttonAddToFavorites_Click(object sender, EventArgs e)
		{
			List<MedComAddressObject> selected = SelectedAddresses();
			if (selected.Count > 0 && AddToFavorites != null)
			{
				// The local favourites list is updated after the handler returns, whatever the
				// handler did. HasObject keeps an address from being added twice.
				AddToFavorites(this, new AddToFavoritesEventArgs(selected));
				foreach (MedComAddressObject o in selected)
				{
					if (!listViewFavorites.HasObject(o))
						listViewFavorites.Add(o);
				}
				// Only the list of the open tab is rebuilt. If that is the filter or search tab,
				// the favourites list is changed but not rebuilt here.
				CurrentListView.RebuildAll();
			}
		}

		private void buttonRemoveFromFavorites_Click(object sender, EventArgs e)
		{
			List<MedComAddressObject> selected = SelectedAddresses();
			if (selected.Count > 0 && RemoveFromFavorites != null)
			{
				// Mirrors the add case: HasObject skips selected addresses that are not in the
				// favourites list, so removal never fails on them.
				RemoveFromFavorites(this, new RemoveFromFavoritesEventArgs(selected));
				foreach (MedComAddressObject o in selected)
				{
					if (listViewFavorites.HasObject(o))
						listViewFavorites.Remove(o);
				}
				CurrentListView.RebuildAll();
			}
		}

		private void buttonImport_Click(object sender, EventArgs e)
		{
			if (Import != null)
				Import(this, EventArgs.Empty);
		}

		private void buttonCancel_Click(object sender, EventArgs e)
		{
			if (Cancel != null)
				Cancel(this, EventArgs.Empty);
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// InitializeComponent never creates components here, so in practice only base.Dispose
			// does any work.
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		/// <summary>
		/// Builds one of the three identical address lists: eight sortable columns in details view,
		/// filling its tab. HideSelection is false so the selection stays visible while the focus
		/// is on a button.
		/// </summary>
		private static PrireRel.ObdeRa.Controls.ListView CreateAddressListView(string name)
		{
			PrireRel.ObdeRa.Controls.ListView listView = new PrireRel.ObdeRa.Controls.ListView();
			listView.AllowColumnSort = true;
			listView.Columns.AddRange(new ColumnHeader[]
			{
				new ColumnHeader { Text = "EAN id", Width = 110 },
				new ColumnHeader { Text = "Id", Width = 80 },
				new ColumnHeader { Text = "Kode", Width = 50 },
				new ColumnHeader { Text = "Org. navn", Width = 160 },
				new ColumnHeader { Text = "Afdeling", Width = 140 },
				new ColumnHeader { Text = "Navn", Width = 160 },
				new ColumnHeader { Text = "Postnr.", Width = 60 },
				new ColumnHeader { Text = "Favorit", Width = 50 }
			});
			listView.Dock = DockStyle.Fill;
			listView.Font = new System.Drawing.Font("Verdana", 7F);
			listView.FullRowSelect = true;
			listView.GridLines = true;
			listView.HideSelection = false;
			listView.Name = name;
			listView.View = View.Details;
			return listView;
		}

		/// <summary>
		/// Lays fields out in a grid of 260-pixel columns and 26-pixel rows. For example, column 1,
		/// row 2 puts the label at (268, 62) and the text box at (360, 60). The label sits 2 pixels
		/// lower than its box, so the text lines up.
		/// </summary>
		private static void PlaceSearchField(Control parent, PrireRel.ObdeRa.Controls.Label label, PrireRel.ObdeRa.Controls.TextBox textBox, string name, string text, int column, int row, int tabIndex)
		{
			label.Location = new System.Drawing.Point(8 + column * 260, 10 + row * 26);
			label.Name = "label" + name;
			label.Size = new System.Drawing.Size(90, 16);
			label.Text = text;
			textBox.Location = new System.Drawing.Point(100 + column * 260, 8 + row * 26);
			textBox.Name = "textBox" + name;
			textBox.Size = new System.Drawing.Size(150, 20);
			textBox.TabIndex = tabIndex;
			parent.Controls.Add(label);
			parent.Controls.Add(textBox);
		}

		/// <summary>
		/// Every button is 110 pixels wide on a row 6 pixels from the top. Callers step x by 114
		/// (4, 118, 232, 346) to leave a 4-pixel gap between buttons.
		/// </summary>
		private static void PlaceButton(PrireRel.ObdeRa.Controls.Button button, string name, string text, int x, int tabIndex, EventHandler click)
		{
			button.Location = new System.Drawing.Point(x, 6);
			button.Name = name;
			button.Size = new System.Drawing.Size(110, 23);
			button.TabIndex = tabIndex;
			button.Text = text;
			button.Click += click;
		}

		#region Component Designer generated code
		/// <summary>
		/// Add order sets docking. WinForms docks the last-added control first, so panelButtons
		/// claims the bottom before tabControlAddresses fills the rest. Likewise, the letter and
		/// search panels take the top of their tab before the list fills the remaining space.
		/// </summary>
		private void InitializeComponent()
		{
			this.tabControlAddresses = new PrireRel.ObdeRa.Controls.TabControl();
			this.tabPageFavorites = new TabPage();
			this.tabPageFilter = new TabPage();
			this.tabPageSearch = new TabPage();
			this.listViewFavorites = CreateAddressListView("listViewFavorites");
			this.listViewFilter = CreateAddressListView("listViewFilter");
			this.listViewSearch = CreateAddressListView("listViewSearch");
			this.flowLayoutPanelLetters = new FlowLayoutPanel();
			this.panelSearch = new PrireRel.ObdeRa.Controls.Panel();
			this.labelEANId = new PrireRel.ObdeRa.Controls.Label();
			this.labelId = new PrireRel.ObdeRa.Controls.Label();
			this.labelCode = new PrireRel.ObdeRa.Controls.Label();
			this.labelOrganizationName = new PrireRel.ObdeRa.Controls.Label();
			this.labelDepartmentName = new PrireRel.ObdeRa.Controls.Label();
			this.labelUnitName = new PrireRel.ObdeRa.Controls.Label();
			this.labelZip = new PrireRel.ObdeRa.Controls.Label();
			this.textBoxEANId = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxCode = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxOrganizationName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxDepartmentName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxUnitName = new PrireRel.ObdeRa.Controls.TextBox();
			this.textBoxZip = new PrireRel.ObdeRa.Controls.TextBox();
			this.buttonSearch = new PrireRel.ObdeRa.Controls.Button();
			this.panelButtons = new PrireRel.ObdeRa.Controls.Panel();
			this.buttonOpen = new PrireRel.ObdeRa.Controls.Button();
			this.buttonAddToFavorites = new PrireRel.ObdeRa.Controls.Button();
			this.buttonRemoveFromFavorites = new PrireRel.ObdeRa.Controls.Button();
			this.buttonImport = new PrireRel.ObdeRa.Controls.Button();
			this.buttonSelect = new PrireRel.ObdeRa.Controls.Button();
			this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
			this.tabControlAddresses.SuspendLayout();
			this.tabPageFavorites.SuspendLayout();
			this.tabPageFilter.SuspendLayout();
			this.tabPageSearch.SuspendLayout();
			this.panelSearch.SuspendLayout();
			this.panelButtons.SuspendLayout();
			this.SuspendLayout();
			// 
			// tabControlAddresses
			// 
			this.tabControlAddresses.Controls.Add(this.tabPageFavorites);
			this.tabControlAddresses.Controls.Add(this.tabPageFilter);
			this.tabControlAddresses.Controls.Add(this.tabPageSearch);
			this.tabControlAddresses.Dock = DockStyle.Fill;
			this.tabControlAddresses.Name = "tabControlAddresses";
			this.tabControlAddresses.SelectedIndex = 0;
			this.tabControlAddresses.TabIndex = 0;
			// 
			// tabPageFavorites
			// 
			this.tabPageFavorites.Controls.Add(this.listViewFavorites);
			this.tabPageFavorites.Name = "tabPageFavorites";
			this.tabPageFavorites.Text = "Favoritter";
			// 
			// tabPageFilter
			// 
			this.tabPageFilter.Controls.Add(this.listViewFilter);
			this.tabPageFilter.Controls.Add(this.flowLayoutPanelLetters);
			this.tabPageFilter.Name = "tabPageFilter";
			this.tabPageFilter.Text = "Alfabetisk";
			this.flowLayoutPanelLetters.Dock = DockStyle.Top;
			this.flowLayoutPanelLetters.Name = "flowLayoutPanelLetters";
			this.flowLayoutPanelLetters.Size = new System.Drawing.Size(860, 60);
			// 
			// tabPageSearch
			// 
			this.tabPageSearch.Controls.Add(this.listViewSearch);
			this.tabPageSearch.Controls.Add(this.panelSearch);
			this.tabPageSearch.Name = "tabPageSearch";
			this.tabPageSearch.Text = "Søg";
			// 
			// panelSearch
			// 
			this.panelSearch.Dock = DockStyle.Top;
			this.panelSearch.Name = "panelSearch";
			this.panelSearch.Size = new System.Drawing.Size(860, 112);
			PlaceSearchField(this.panelSearch, this.labelEANId, this.textBoxEANId, "EANId", "EAN id", 0, 0, 0);
			PlaceSearchField(this.panelSearch, this.labelId, this.textBoxId, "Id", "Id", 0, 1, 1);
			PlaceSearchField(this.panelSearch, this.labelCode, this.textBoxCode, "Code", "Kode", 0, 2, 2);
			PlaceSearchField(this.panelSearch, this.labelOrganizationName, this.textBoxOrganizationName, "OrganizationName", "Org. navn", 1, 0, 3);
			PlaceSearchField(this.panelSearch, this.labelDepartmentName, this.textBoxDepartmentName, "DepartmentName", "Afdeling", 1, 1, 4);
			PlaceSearchField(this.panelSearch, this.labelUnitName, this.textBoxUnitName, "UnitName", "Navn", 1, 2, 5);
			PlaceSearchField(this.panelSearch, this.labelZip, this.textBoxZip, "Zip", "Postnr.", 2, 0, 6);
			this.buttonSearch.Location = new System.Drawing.Point(620, 84);
			this.buttonSearch.Name = "buttonSearch";
			this.buttonSearch.Size = new System.Drawing.Size(90, 23);
			this.buttonSearch.TabIndex = 7;
			this.buttonSearch.Text = "Søg";
			this.buttonSearch.Click += new EventHandler(this.buttonSearch_Click);
			this.panelSearch.Controls.Add(this.buttonSearch);
			// 
			// panelButtons
			// 
			this.panelButtons.Dock = DockStyle.Bottom;
			this.panelButtons.Name = "panelButtons";
			this.panelButtons.Size = new System.Drawing.Size(868, 36);
			PlaceButton(this.buttonOpen, "buttonOpen", "Åbn", 4, 1, new EventHandler(this.buttonOpen_Click));
			PlaceButton(this.buttonAddToFavorites, "buttonAddToFavorites", "Tilføj favorit", 118, 2, new EventHandler(this.buttonAddToFavorites_Click));
			PlaceButton(this.buttonRemoveFromFavorites, "buttonRemoveFromFavorites", "Fjern favorit", 232, 3, new EventHandler(this.buttonRemoveFromFavorites_Click));
			PlaceButton(this.buttonImport, "buttonImport", "Importér", 346, 4, new EventHandler(this.buttonImport_Click));
			PlaceButton(this.buttonSelect, "buttonSelect", "Vælg", 636, 5, new EventHandler(this.buttonSelect_Click));
			PlaceButton(this.buttonCancel, "buttonCancel", "Annuller", 750, 6, new EventHandler(this.buttonCancel_Click));
			this.buttonSelect.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.buttonCancel.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.panelButtons.Controls.Add(this.buttonOpen);
			this.panelButtons.Controls.Add(this.buttonAddToFavorites);
			this.panelButtons.Controls.Add(this.buttonRemoveFromFavorites);
			this.panelButtons.Controls.Add(this.buttonImport);
			this.panelButtons.Controls.Add(this.buttonSelect);
			this.panelButtons.Controls.Add(this.buttonCancel);
			// 
			// MedComAddressBookControl
			// 
			this.Controls.Add(this.tabControlAddresses);
			this.Controls.Add(this.panelButtons);
			this.Name = "MedComAddressBookControl";
			this.Size = new System.Drawing.Size(868, 520);
			this.tabControlAddresses.ResumeLayout(false);
			this.tabPageFavorites.ResumeLayout(false);
			this.tabPageFilter.ResumeLayout(false);
			this.tabPageSearch.ResumeLayout(false);
			this.panelSearch.ResumeLayout(false);
			this.panelButtons.ResumeLayout(false);
			this.ResumeLayout(false);
		}
		#endregion
	}
}
