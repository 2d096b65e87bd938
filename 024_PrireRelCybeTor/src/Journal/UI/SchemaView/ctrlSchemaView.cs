/*
 * Hosts the schema list view and turns its context-menu clicks, key presses and selection changes
 * into public events that the owner subscribes to. The constructor builds the designer layout,
 * loads the saved column setup, sorts by the Created column descending and installs
 * SchemaListViewFormat to fill rows. The open, details and print events pass the list view as
 * sender so handlers can read its selection. The status and evaluation events pass the clicked
 * menu item instead. Alt state is tracked across KeyDown and KeyUp to tell Enter from Alt+Enter.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Data;
using PrireRel.Controls;
using System.Linq;

namespace PrireRel.CybeTor.Journal.UI.SchemaView
{
    public class ctrlSchemaView : System.Windows.Forms.UserControl
    {
        internal PrireRel.Controls.ListView listViewSchemas;
        private System.Windows.Forms.ColumnHeader _schemaHead;
        private System.Windows.Forms.ColumnHeader _statusHead;
        private System.Windows.Forms.ColumnHeader _byHead;
        private System.Windows.Forms.ColumnHeader columnHeaderModifiedDate;
        private System.Windows.Forms.ColumnHeader _actionsHead;
        private System.Windows.Forms.ColumnHeader _approvedHead;
        internal System.Windows.Forms.ContextMenu _contextMenu;
        internal System.Windows.Forms.ColumnHeader columnHeaderLastModifiedBy;
        internal System.Windows.Forms.ColumnHeader columnHeaderApproved;
        internal System.Windows.Forms.ColumnHeader columnHeaderCreated;
        internal System.Windows.Forms.ColumnHeader columnHeaderCreatedBy;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.MenuItem menuItemSetStatusFolder;
        private System.Windows.Forms.MenuItem menuItem3;
        private System.Windows.Forms.MenuItem menuItem4;
        private System.Windows.Forms.MenuItem menuItem5;
        private System.Windows.Forms.MenuItem menuItem6;
        private System.Windows.Forms.MenuItem menuItemSetStatusStarted;
        private System.Windows.Forms.MenuItem menuItemSetStatusSeen;
        private System.Windows.Forms.MenuItem menuItemSetStatusComplete;
        private System.Windows.Forms.MenuItem menuItemSetStatusError;
        /// <summary>
        /// Set when a key-down with rows selected reports Alt, and cleared by Alt+Enter or by
        /// releasing Alt.
        /// </summary>
        private bool _altDown;
        /// <summary>
        /// Set only by DisableGodkend and read through DisabledGodkend; no member of this class
        /// clears it.
        /// </summary>
        private bool _disableGodkend;
        public event EventHandler _openSchema,
                                  _schemaDetails,
                                  _printSchemaView,
                                  _setStatus,
                                  _notifySelectIndexChange,                                  
                                  _evaluate;
        private System.Windows.Forms.ColumnHeader _noteHead;
        private System.Windows.Forms.ColumnHeader _noteSymbolHead;
        internal MenuItem menuItem12;
        internal MenuItem mnuEvalution;
        private ColumnHeader columnHeaderFullName;
        private ColumnHeader columnHeaderTitle;
        internal MenuItem menuAddGeneralNote;
        private ColumnHeader columnHeaderDepartmentJournal;
        private System.ComponentModel.Container components;

        public ctrlSchemaView()
        {
            InitializeComponent();

            // The Contains guard leaves DefaultSortedColumnIndex at the designer's 0 when the
            // Created header is absent, since IndexOf would otherwise return -1.
            listViewSchemas.LoadColumnConfig();
            if (listViewSchemas.Columns.Contains(columnHeaderCreated)) { 
                listViewSchemas.DefaultSortedColumnIndex = listViewSchemas.Columns.IndexOf(columnHeaderCreated);
            }
            // Overrides the Ascending order set in InitializeComponent.
            listViewSchemas.Sorting = SortOrder.Descending;
            // Assigned after InitializeComponent, which sets ListViewFormat to null.
            listViewSchemas.ListViewFormat = new SchemaListViewFormat();
            _altDown = false;
            _disableGodkend = false;

            // Each status item shows the term looked up for its symbol code and keeps that code in
            // Tag; SetStatus forwards the clicked item itself, so the status handler can read the
            // code from it.
            menuItemSetStatusStarted.Text   = DataManagerFactory.JournalEntryDataManager.GetSymbolTerm("TMTABD01");
            menuItemSetStatusStarted.Tag    = "TMTABD01";

            menuItemSetStatusComplete.Text  = DataManagerFactory.JournalEntryDataManager.GetSymbolTerm("TMTABB10");
            menuItemSetStatusComplete.Tag   = "TMTABB10";

            menuItemSetStatusError.Text     = DataManagerFactory.JournalEntryDataManager.GetSymbolTerm("TMTABD03");
            menuItemSetStatusError.Tag      = "TMTABD03";

            menuItemSetStatusSeen.Text      = DataManagerFactory.JournalEntryDataManager.GetSymbolTerm("TMTABD02");
            menuItemSetStatusSeen.Tag       = "TMTABD02";
        }

        /// <summary> Clean up any resources being used.</summary>
        protected override void Dispose( bool disposing )
            {
            // Designer components are disposed only on explicit disposal, not during finalization.
            if( disposing )
                {
                if ( components != null )
                    {
                    components.Dispose();
                    }
                }
            base.Dispose( disposing );
            }

        /// <summary>
        /// The header Text values set here are what SchemaListViewFormat's constants match on, so
        /// editing them changes which value each column shows.
        /// </summary>
        private void InitializeComponent()
            {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlSchemaView));
            this.listViewSchemas = new PrireRel.Controls.ListView();
            this.columnHeaderCreated = new System.Windows.Forms.ColumnHeader();
            this._statusHead = new System.Windows.Forms.ColumnHeader();
            this._schemaHead = new System.Windows.Forms.ColumnHeader();
            this._actionsHead = new System.Windows.Forms.ColumnHeader();
            this._noteHead = new System.Windows.Forms.ColumnHeader();
            this._noteSymbolHead = new System.Windows.Forms.ColumnHeader();
            this._byHead = new System.Windows.Forms.ColumnHeader();
            this._approvedHead = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderFullName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderTitle = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDepartmentJournal = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCreatedBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderModifiedDate = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderLastModifiedBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderApproved = new System.Windows.Forms.ColumnHeader();
            this._contextMenu = new System.Windows.Forms.ContextMenu();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemSetStatusFolder = new System.Windows.Forms.MenuItem();
            this.menuItemSetStatusStarted = new System.Windows.Forms.MenuItem();
            this.menuItemSetStatusSeen = new System.Windows.Forms.MenuItem();
            this.menuItemSetStatusComplete = new System.Windows.Forms.MenuItem();
            this.menuItemSetStatusError = new System.Windows.Forms.MenuItem();
            this.menuItem3 = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.menuAddGeneralNote = new System.Windows.Forms.MenuItem();
            this.menuItem6 = new System.Windows.Forms.MenuItem();
            this.menuItem5 = new System.Windows.Forms.MenuItem();
            this.menuItem12 = new System.Windows.Forms.MenuItem();
            this.mnuEvalution = new System.Windows.Forms.MenuItem();
            this.SuspendLayout();
            // 
            // listViewSchemas
            // 
            this.listViewSchemas.AllowColumnReorder = true;
            this.listViewSchemas.AllowColumnSort = true;
            this.listViewSchemas.AllowColumnToggling = true;
            this.listViewSchemas.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewSchemas.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewSchemas.CheckChangeOnDoubleClick = true;
            this.listViewSchemas.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSchemas.CheckedDataObjects")));
            this.listViewSchemas.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderCreated,
            this._statusHead,
            this._schemaHead,
            this._actionsHead,
            this._noteHead,
            this._noteSymbolHead,
            this._byHead,
            this._approvedHead,
            this.columnHeaderFullName,
            this.columnHeaderTitle,
            this.columnHeaderDepartmentJournal,
            this.columnHeaderCreatedBy,
            this.columnHeaderModifiedDate,
            this.columnHeaderLastModifiedBy,
            this.columnHeaderApproved});
            this.listViewSchemas.ConfigName = "schemas";
            this.listViewSchemas.ContextMenu = this._contextMenu;
            this.listViewSchemas.DataList = null;
            this.listViewSchemas.DefaultSortedColumnIndex = 0;
            this.listViewSchemas.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewSchemas.EnableSearch = false;
            this.listViewSchemas.FitToPage = false;
            this.listViewSchemas.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewSchemas.FullRowSelect = true;
            this.listViewSchemas.GridLines = true;
            this.listViewSchemas.HideSelection = false;
            this.listViewSchemas.ListViewFormat = null;
            this.listViewSchemas.Location = new System.Drawing.Point(0, 0);
            this.listViewSchemas.Name = "listViewSchemas";
            this.listViewSchemas.SelectedDataObject = null;
            this.listViewSchemas.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSchemas.SelectedDataObjects")));
            this.listViewSchemas.Size = new System.Drawing.Size(595, 225);
            this.listViewSchemas.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewSchemas.StatusMessageHandler = null;
            this.listViewSchemas.TabIndex = 0;
            this.listViewSchemas.Title = "";
            this.listViewSchemas.UseColoredList = false;
            this.listViewSchemas.UseCompatibleStateImageBehavior = false;
            this.listViewSchemas.View = System.Windows.Forms.View.Details;
            this.listViewSchemas.SelectedIndexChanged += new System.EventHandler(this.OnSelectedIndexChange);
            this.listViewSchemas.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.listViewSchemas.KeyUp += new System.Windows.Forms.KeyEventHandler(this.OnKeyUp);
            // 
            // columnHeaderCreated
            // 
            this.columnHeaderCreated.Text = "Oprettet";
            this.columnHeaderCreated.Width = 100;
            // 
            // _statusHead
            // 
            this._statusHead.Text = "Status";
            this._statusHead.Width = 67;
            // 
            // _schemaHead
            // 
            this._schemaHead.Text = "Skema";
            // 
            // _actionsHead
            // 
            this._actionsHead.Text = "Behandlinger";
            this._actionsHead.Width = 121;
            // 
            // _noteHead
            // 
            this._noteHead.Text = "Aktuel note";
            this._noteHead.Width = 100;
            // 
            // _noteSymbolHead
            // 
            this._noteSymbolHead.Text = "Nt.";
            this._noteSymbolHead.Width = 20;
            // 
            // _byHead
            // 
            this._byHead.Text = "Skrevet af";
            this._byHead.Width = 127;
            // 
            // _approvedHead
            // 
            this._approvedHead.Text = "Beh.";
            // 
            // columnHeaderFullName
            // 
            this.columnHeaderFullName.Text = "Navn";
            // 
            // columnHeaderTitle
            // 
            this.columnHeaderTitle.Text = "Stillingsbetegnelse";
            // 
            // columnHeaderDepartmentJournal
            // 
            this.columnHeaderDepartmentJournal.Text = "Afdelingsjournal";
            // 
            // columnHeaderCreatedBy
            // 
            this.columnHeaderCreatedBy.Text = "Oprettet af";
            this.columnHeaderCreatedBy.Width = 100;
            // 
            // columnHeaderModifiedDate
            // 
            this.columnHeaderModifiedDate.Text = "Rettet";
            this.columnHeaderModifiedDate.Width = 117;
            // 
            // columnHeaderLastModifiedBy
            // 
            this.columnHeaderLastModifiedBy.Text = "Rettet af";
            this.columnHeaderLastModifiedBy.Width = 100;
            // 
            // columnHeaderApproved
            // 
            this.columnHeaderApproved.Text = "Godkendt dato";
            this.columnHeaderApproved.Width = 100;
            // 
            // _contextMenu
            // 
            this._contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItem1,
            this.menuItemSetStatusFolder,
            this.menuItem3,
            this.menuItem4,
            this.menuAddGeneralNote,
            this.menuItem6,
            this.menuItem5,
            this.menuItem12,
            this.mnuEvalution});
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 0;
            this.menuItem1.Text = "Åben Skema";
            this.menuItem1.Click += new System.EventHandler(this.OnOpenSchema);
            // 
            // menuItemSetStatusFolder
            // 
            this.menuItemSetStatusFolder.Index = 1;
            this.menuItemSetStatusFolder.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemSetStatusStarted,
            this.menuItemSetStatusSeen,
            this.menuItemSetStatusComplete,
            this.menuItemSetStatusError});
            this.menuItemSetStatusFolder.Text = "Sæt status";
            // 
            // menuItemSetStatusStarted
            // 
            this.menuItemSetStatusStarted.Index = 0;
            this.menuItemSetStatusStarted.Text = "Startet";
            this.menuItemSetStatusStarted.Click += new System.EventHandler(this.SetStatus);
            // 
            // menuItemSetStatusSeen
            // 
            this.menuItemSetStatusSeen.Index = 1;
            this.menuItemSetStatusSeen.Text = "Set";
            this.menuItemSetStatusSeen.Click += new System.EventHandler(this.SetStatus);
            // 
            // menuItemSetStatusComplete
            // 
            this.menuItemSetStatusComplete.Index = 2;
            this.menuItemSetStatusComplete.Text = "Gennemført";
            this.menuItemSetStatusComplete.Click += new System.EventHandler(this.SetStatus);
            // 
            // menuItemSetStatusError
            // 
            this.menuItemSetStatusError.Index = 3;
            this.menuItemSetStatusError.Text = "Betragtet som fejl";
            this.menuItemSetStatusError.Click += new System.EventHandler(this.SetStatus);
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 2;
            this.menuItem3.Text = "-";
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 3;
            this.menuItem4.Text = "Se detaljer (Alt+Enter)";
            this.menuItem4.Click += new System.EventHandler(this.OnShowSchemaDetails);
            // 
            // menuAddGeneralNote
            // 
            this.menuAddGeneralNote.Index = 4;
            this.menuAddGeneralNote.Text = "Tilføj notat";
            // 
            // menuItem6
            // 
            this.menuItem6.Index = 5;
            this.menuItem6.Text = "-";
            // 
            // menuItem5
            // 
            this.menuItem5.Index = 6;
            this.menuItem5.Text = "Udskriv";
            this.menuItem5.Click += new System.EventHandler(this.OnPrintSchemaView);
            // 
            // menuItem12
            // 
            this.menuItem12.Index = 7;
            this.menuItem12.Text = "-";
            // 
            // mnuEvalution
            // 
            this.mnuEvalution.Index = 8;
            this.mnuEvalution.Text = "Evaluering";
            this.mnuEvalution.Click += new System.EventHandler(this.OnEvaluate);
            // 
            // ctrlSchemaView
            // 
            this.Controls.Add(this.listViewSchemas);
            this.Name = "ctrlSchemaView";
            this.Size = new System.Drawing.Size(595, 225);
            this.ResumeLayout(false);

            }

        internal void DisableGodkend() {
            _disableGodkend = true;
        }

        internal bool DisabledGodkend {
            get {
                return _disableGodkend;
            }
        }

        /// <summary>
        /// Raised with the list view as sender and null event args when invoked from the menu, so
        /// subscribers must not rely on the args.
        /// </summary>
        internal void OnOpenSchema(object sender, EventArgs e) {
            if(_openSchema != null) {
                _openSchema(listViewSchemas, null);
            }
        }

        private void OnKeyDown(object sender, KeyEventArgs e) {
            // With nothing selected, every key is ignored, including Alt tracking.
            if (listViewSchemas.SelectedItems.Count == 0) { return; }

            if (e.Alt) { _altDown = true; }

            if (e.KeyCode == Keys.Return) {
                // Enter does nothing if any selected row is imported; every selected row's Tag
                // must be a SchemaItem for the cast to succeed.
                if(listViewSchemas.SelectedItems.Cast<ListViewItem>().Any(lvi => ImportedJournalItemsFilter.IsSchemaImported((SchemaItem)lvi.Tag))) {
                    return;
                }
                // Alt+Enter shows details and clears the flag, so the next plain Enter opens the
                // schema.
                if (_altDown) {
                    _altDown = false;
                    if (_schemaDetails != null) {
                        _schemaDetails(listViewSchemas, e);
                    }
                }
                else {
                    if (_openSchema != null) {
                        _openSchema(listViewSchemas, e);
                    }
                }
            }
        }

        private void OnKeyUp(object sender, KeyEventArgs e) {
            // Keys.Menu is the Alt key itself, so releasing Alt clears the flag even when nothing
            // is selected.
            if (e.Alt || e.KeyCode == Keys.Menu) { _altDown = false; }
        }

        private void OnShowSchemaDetails(object sender, EventArgs e) {
            if(_schemaDetails != null) {
                _schemaDetails(listViewSchemas, e);
            }
        }

        private void OnPrintSchemaView(object sender, EventArgs e) {
            if(_printSchemaView != null) {
                _printSchemaView(listViewSchemas, e);
            }
        }

        /// <summary>
        /// Forwards the clicked status menu item as sender, carrying the symbol code in its Tag.
        /// </summary>
        private void SetStatus(object sender, EventArgs e) {
            if(_setStatus != null) {
                _setStatus(sender, e);
            }
        }

        /// <summary>
        /// Forwards the Evaluering menu item as sender, not the list view.
        /// </summary>
        private void OnEvaluate(object sender, EventArgs e) {
            if (_evaluate != null) {
                _evaluate(sender, e);
            }
        }

        /// <summary>
        /// Passes on the list view's selection change with its original sender and args.
        /// </summary>
        private void OnSelectedIndexChange(object sender, EventArgs e) {
            if(_notifySelectIndexChange != null) {
                _notifySelectIndexChange(sender, e);
            }
        }
    }
}
