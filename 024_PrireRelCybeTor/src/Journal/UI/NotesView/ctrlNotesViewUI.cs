/*
 * A Windows Forms user control that lists journal notes in a grid and relays the user's menu and
 * keyboard actions to its host as events. The constructor builds the context menu through
 * InitializeComponent, then creates the list and its nine columns in code, loads the list's named
 * configuration and docks it to fill the control. A host fills the list by calling
 * ClearNotesListView, then AddItemToNotesListView once per NoteItem, then EnsureLastNotesVisible,
 * which relies on the last-added item remembered along the way. Print, filter and evaluation
 * requests are raised only when someone subscribes and the list has at least one row; the details
 * request also needs exactly one selected row.
 */
#region Namespace Using Directives

using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using GlacialComponents.Controls;
using GlacialComponents.Controls.GLVCommon;
using GlacialComponents.Controls.GlacialListView;
using log4net;
using PrireRel.CybeTor.Controls.ExGlacialListView;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Model;

#endregion

namespace PrireRel.CybeTor.Journal.UI.NotesView
{
    public class ctrlNotesViewUI : UserControl
    {
        #region Designer Members
        internal System.Windows.Forms.ContextMenu contextMenu1;
        internal System.Windows.Forms.MenuItem menuItemShowProperties;
        internal System.Windows.Forms.MenuItem menuItemPrint;
        internal System.Windows.Forms.MenuItem menuItemFilterNotes;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnNote;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnContext;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnLocation;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnStatus;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnModifiedBy;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnModifiedDate;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnIsApproved;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnDepartmentJournal;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnFullName;
        private GlacialComponents.Controls.GlacialListView.GLVColumn glvColumnTitle;
        private System.ComponentModel.Container components = null;
        #endregion
        #region Constants
        /// <summary>
        /// Header texts for the columns. These constants also serve as the case labels in
        /// AddItemToNotesListView, so changing one renames the header and changes which note value
        /// fills that column.
        /// </summary>
        private const string CONST_CH_TEXT_NOTE = "Note";
        private const string CONST_CH_TEXT_CONTEXT = "Kontekst";
        private const string CONST_CH_TEXT_LOCATION = "Sted";
        private const string CONST_CH_TEXT_STATUS = "Status";
        private const string CONST_CH_TEXT_MODIFIED_BY = "Skrevet af";
        private const string CONST_CH_TEXT_MODIFIED_DATE = "Oprettet";
        private const string CONST_CH_TEXT_FULL_NAME = "Navn";
        private const string CONST_CH_TEXT_TITLE = "Stillingsbetegnelse";
        private System.Windows.Forms.MenuItem menuItem1;
        internal ExGlacialListView exGLVNotesList;
        private const string CONST_CH_TEXT_DEPARTMENT_JOURNAL = "Afdelingsjournal";
        #endregion
        #region Events
        /// <summary>
        /// Raised by the On* methods below; each one carries only the sender, so handlers read the
        /// selection or items from this control themselves.
        /// </summary>
        public event EventHandler ShowItemProperties;
        public event EventHandler PrintNotesList;
        public event EventHandler FilterNotes;
        public event EventHandler Evaluate;
        #endregion
        #region Members

        /// <summary>
        /// Starts true; the setter below keeps the filter menu item's check mark equal to this
        /// value.
        /// </summary>
        private bool _boolIsFilterON = true;
        /// <summary>
        /// Row added most recently by AddItemToNotesListView; null after ClearNotesListView or
        /// before any add, which makes EnsureLastNotesVisible do nothing.
        /// </summary>
        private GLVItem _glviLastAddedItem = null;

        public bool IsFilterOn
        {
            get
            {
                return this._boolIsFilterON;
            }
            set
            {
                this._boolIsFilterON = value;
                // Mirrors the flag on the menu so the check mark shows the current filter state.
                this.menuItemFilterNotes.Checked = value;
            }
        }
        #endregion
        internal MenuItem menuItem2;
        internal MenuItem mnuEvalution;
        internal MenuItem menuAddNote;
        private MenuItem menuItem4;
        public MenuItem menuItemShowAppointments;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #region Construction/Destruction

        /// <summary>
        /// Initializes a new instance of the <see cref="ctrlNotesViewUI"/> class.
        /// </summary>
        public ctrlNotesViewUI()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            // Handlers are wired after InitializeComponent because the menu items only exist once
            // it has run.
            this.menuItemPrint.Click += new EventHandler(menuItemPrint_Click);
            this.menuItemFilterNotes.Click += new EventHandler(menuItemFilterNotes_Click);
            this.mnuEvalution.Click += new EventHandler(mnuEvalution_Click);

            this.exGLVNotesList = new ExGlacialListView();

            this.glvColumnNote = new GLVColumn();
            this.glvColumnContext = new GLVColumn();
            this.glvColumnLocation = new GLVColumn();
            this.glvColumnStatus = new GLVColumn();
            this.glvColumnModifiedBy = new GLVColumn();
            this.glvColumnModifiedDate = new GLVColumn();
            this.glvColumnIsApproved = new GLVColumn();
            this.glvColumnDepartmentJournal = new GLVColumn();
            this.glvColumnFullName = new GLVColumn();
            this.glvColumnTitle = new GLVColumn();
            // ImageIndex -1 shows no image in the header. The name, date and title columns compare
            // text case-sensitively when sorting; the others set only the string sort type.
            this.glvColumnFullName.ImageIndex = -1;
            this.glvColumnFullName.Name = "glvColumnFullName";
            this.glvColumnFullName.Text = CONST_CH_TEXT_FULL_NAME;
            this.glvColumnFullName.Width = 85;
            this.glvColumnFullName.SortType = SortTypes.String;
            this.glvColumnFullName.TextAlignment = ContentAlignment.TopLeft;
            this.glvColumnFullName.ItemComparerType = ItemComparerTypes.ByTextCaseSensitive;

            this.glvColumnTitle.ImageIndex = -1;
            this.glvColumnTitle.Name = "glvColumnTitle";
            this.glvColumnTitle.Text = CONST_CH_TEXT_TITLE;
            this.glvColumnTitle.Width = 85;
            this.glvColumnTitle.SortType = SortTypes.String;
            this.glvColumnTitle.TextAlignment = ContentAlignment.TopLeft;
            this.glvColumnTitle.ItemComparerType = ItemComparerTypes.ByTextCaseSensitive;

            this.glvColumnModifiedDate.ImageIndex = -1;
            this.glvColumnModifiedDate.Name = "glvColumnModifiedDate";
            this.glvColumnModifiedDate.Text = CONST_CH_TEXT_MODIFIED_DATE;
            this.glvColumnModifiedDate.Width = 85;
            this.glvColumnModifiedDate.SortType = SortTypes.String;
            this.glvColumnModifiedDate.TextAlignment = ContentAlignment.TopLeft;
            this.glvColumnModifiedDate.ItemComparerType = ItemComparerTypes.ByTextCaseSensitive;

            this.glvColumnLocation.ImageIndex = -1;
            this.glvColumnLocation.Name = "glvColumnLocation";
            this.glvColumnLocation.Text = CONST_CH_TEXT_LOCATION;
            this.glvColumnLocation.Width = 100;
            this.glvColumnLocation.SortType = SortTypes.String;
            this.glvColumnLocation.TextAlignment = ContentAlignment.TopLeft;

            this.glvColumnNote.ImageIndex = -1;
            this.glvColumnNote.Name = "glvColumnNote";
            this.glvColumnNote.Text = CONST_CH_TEXT_NOTE;
            this.glvColumnNote.Width = 400;
            this.glvColumnNote.SortType = SortTypes.String;
            this.glvColumnNote.TextAlignment = ContentAlignment.TopLeft;

            this.glvColumnContext.ImageIndex = -1;
            this.glvColumnContext.Name = "glvColumnContext";
            this.glvColumnContext.Text = CONST_CH_TEXT_CONTEXT;
            this.glvColumnContext.Width = 100;
            this.glvColumnContext.SortType = SortTypes.String;
            this.glvColumnContext.TextAlignment = ContentAlignment.TopLeft;

            this.glvColumnIsApproved.ImageIndex = -1;
            this.glvColumnIsApproved.Name = "glvColumnIsApproved";
            // This header text comes from Statics rather than a local constant;
            // AddItemToNotesListView fills the column with NoteItem.Approved only if the text
            // equals one of its two literal labels.
            this.glvColumnIsApproved.Text = Statics.DecidedByTitle;
            this.glvColumnIsApproved.Width = 120;
            this.glvColumnIsApproved.TextAlignment = ContentAlignment.TopLeft;
            this.glvColumnIsApproved.SortType = SortTypes.String;

            this.glvColumnDepartmentJournal.ImageIndex = -1;
            this.glvColumnDepartmentJournal.Name = "glvColumnDepartmentJournal";
            this.glvColumnDepartmentJournal.Text = CONST_CH_TEXT_DEPARTMENT_JOURNAL;
            this.glvColumnDepartmentJournal.Width = 100;
            this.glvColumnDepartmentJournal.TextAlignment = ContentAlignment.TopLeft;
            this.glvColumnDepartmentJournal.SortType = SortTypes.String;

            this.glvColumnStatus.ImageIndex = -1;
            this.glvColumnStatus.Name = "glvColumnStatus";
            this.glvColumnStatus.Text = CONST_CH_TEXT_STATUS;
            this.glvColumnStatus.Width = 100;
            this.glvColumnStatus.SortType = SortTypes.String;
            this.glvColumnStatus.TextAlignment = ContentAlignment.TopLeft;

            this.glvColumnModifiedBy.ImageIndex = -1;
            this.glvColumnModifiedBy.Name = "glvColumnModifiedBy";
            this.glvColumnModifiedBy.Text = CONST_CH_TEXT_MODIFIED_BY;
            this.glvColumnModifiedBy.Width = 100;
            this.glvColumnModifiedBy.SortType = SortTypes.String;
            this.glvColumnModifiedBy.TextAlignment = ContentAlignment.TopLeft;

            //////////////////////////////
            // exGLVNotesList
            //
            this.exGLVNotesList.KeyUp += new System.Windows.Forms.KeyEventHandler(this.listViewNotes_KeyUp);
            // Right-clicking the list opens the same context menu that InitializeComponent built.
            this.exGLVNotesList.ContextMenu = this.contextMenu1;
            this.exGLVNotesList.ConfigName = "ctrlNotesViewGLVNotesList";
            this.exGLVNotesList.ColumnClicked += new GLVEventHandler(exGLVNotesList_ColumnClicked);
            // These are the default left-to-right positions. Row cells are later built by walking
            // Columns in order, so cell order follows whatever order the columns have at that
            // time.
            this.exGLVNotesList.Columns.AddRange(new GLVColumn[]
                {
                    this.glvColumnModifiedDate,
                    this.glvColumnStatus,
                    this.glvColumnContext,
                    this.glvColumnLocation,
                    this.glvColumnNote,
                    this.glvColumnIsApproved,
                    this.glvColumnFullName,
                    this.glvColumnTitle,
                    this.glvColumnDepartmentJournal
                });

            // Runs after AddRange, so the configuration stored under the ConfigName above sees all
            // nine columns.
            this.exGLVNotesList.LoadConfiguration();
            this.exGLVNotesList.Dock = DockStyle.Fill;
            this.exGLVNotesList.AutoHeight = true;
            this.exGLVNotesList.MultiSelect = true;
            this.Controls.Add(this.exGLVNotesList);
            
        }

        /// <summary>
        /// Flips the clicked column's sort direction and re-sorts the list. A column that is
        /// Descending becomes Ascending, and any other state, including a first click, becomes
        /// Descending. A negative index, which is not a real column, is ignored.
        /// </summary>
        private void exGLVNotesList_ColumnClicked(object source, GLVEventArgs args)
        {
            if (args.Column >= 0)
            {
                GLVColumn selectedColumn = this.exGLVNotesList.Columns[args.Column];

                // Both SortDirection and CurrentSortDirection are set, so the next click reads the
                // new value and toggles again.
                if (selectedColumn.CurrentSortDirection == GSortDirectionTypes.Descending)
                {
                    selectedColumn.SortDirection = GSortDirectionTypes.Ascending;
                    selectedColumn.CurrentSortDirection = GSortDirectionTypes.Ascending;
                }
                else
                {
                    selectedColumn.SortDirection = GSortDirectionTypes.Descending;
                    selectedColumn.CurrentSortDirection = GSortDirectionTypes.Descending;
                }

                this.exGLVNotesList.Columns[args.Column].Sort(this.exGLVNotesList);
            }
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components stays null unless designer-added components create it. base.Dispose also
            // disposes child controls, including exGLVNotesList.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Designer Code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.contextMenu1 = new System.Windows.Forms.ContextMenu();
            this.menuItemShowProperties = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItemPrint = new System.Windows.Forms.MenuItem();
            this.menuItemFilterNotes = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.mnuEvalution = new System.Windows.Forms.MenuItem();
            this.menuAddNote = new System.Windows.Forms.MenuItem();
            this.menuItemShowAppointments = new System.Windows.Forms.MenuItem();
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.SuspendLayout();
            // 
            // contextMenu1
            // 
            this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemShowProperties,
            this.menuItem1,
            this.menuItemPrint,
            this.menuItemFilterNotes,
            this.menuItem2,
            this.mnuEvalution,
            this.menuAddNote,
            this.menuItem4,
            this.menuItemShowAppointments});
            // 
            // menuItemShowProperties
            // 
            this.menuItemShowProperties.Index = 0;
            this.menuItemShowProperties.Text = "Se detaljer (Alt+Enter)";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 1;
            this.menuItem1.Text = "-";
            // 
            // menuItemPrint
            // 
            this.menuItemPrint.Index = 2;
            this.menuItemPrint.Text = "Udskriv";
            // 
            // menuItemFilterNotes
            // 
            this.menuItemFilterNotes.Index = 3;
            this.menuItemFilterNotes.Text = "Vis kun noter";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 4;
            this.menuItem2.Text = "-";
            // 
            // mnuEvalution
            // 
            this.mnuEvalution.Index = 5;
            this.mnuEvalution.Text = "Evaluering";
            // 
            // menuAddNote
            // 
            this.menuAddNote.Index = 6;
            this.menuAddNote.Text = "Tilføj notat";
            // 
            // menuItemShowAppointments
            // 
            this.menuItemShowAppointments.Index = 8;
            this.menuItemShowAppointments.Text = "Vis &aftaler";
            // 
            // menuItem4
            // 
            this.menuItem4.Index = 7;
            this.menuItem4.Text = "-";
            // 
            // ctrlNotesViewUI
            // 
            this.Name = "ctrlNotesViewUI";
            this.Size = new System.Drawing.Size(664, 208);
            this.ResumeLayout(false);

        }
        #endregion

        #region Methods

        /// <summary>
        /// Builds one row from a note by choosing a value for each column based on its header text,
        /// then links the row and the note both ways.
        /// </summary>
        internal void AddItemToNotesListView(NoteItem ni)
        {
            ArrayList arrayListColumnTexts = new ArrayList();

            // Columns are added according to column position

            string colText = string.Empty;

            // Cells are appended in column order, so a header that matches no case adds nothing
            // and later values land one column earlier.
            foreach (GLVColumn col in this.exGLVNotesList.Columns)
            {
                colText = col.Text;

                switch (colText)
                {
                    // Either label maps to the approval value, so the approval column is filled
                    // whichever of the two texts it carries.
                    case "Behandler ID":
                    case "Godkendt af": //approved by
                        arrayListColumnTexts.Add(ni.Approved);
                        break;
                    case CONST_CH_TEXT_CONTEXT:
                        arrayListColumnTexts.Add(ni.Context);
                        break;
                    case CONST_CH_TEXT_LOCATION:
                        arrayListColumnTexts.Add(ni.Location);
                        break;
                    case CONST_CH_TEXT_MODIFIED_BY:
                        arrayListColumnTexts.Add(ni.ModifiedBy);
                        break;
                    case CONST_CH_TEXT_MODIFIED_DATE:
                        arrayListColumnTexts.Add(ni.ModifiedDateString);
                        break;
                    case CONST_CH_TEXT_NOTE:
                        arrayListColumnTexts.Add(ni.Note);
                        break;
                    case CONST_CH_TEXT_STATUS:
                        arrayListColumnTexts.Add(ni.Status);
                        break;
                    case CONST_CH_TEXT_DEPARTMENT_JOURNAL:
                        arrayListColumnTexts.Add(ni.DepartmentJournalName);
                        break;
                    case CONST_CH_TEXT_FULL_NAME:
                        arrayListColumnTexts.Add(ni.FullName);
                        break;
                    case CONST_CH_TEXT_TITLE:
                        arrayListColumnTexts.Add(ni.Title);
                        break;
                }
            }

            // The ArrayList holds strings only, so ToArray(typeof(string)) gives the string[] the
            // GLVItem constructor takes.
            GLVItem listItem = new GLVItem(
                (string[])arrayListColumnTexts.ToArray(typeof(string))
                );

            // Tag points from the row to the note, and GLVListViewItem points from the note back
            // to the row. SelectedJournalItem and the Alt+Enter handler cast Tag back to NoteItem.
            listItem.Tag = ni;
            ni.GLVListViewItem = listItem;

            this.exGLVNotesList.Items.Add(
                listItem
                );

            // Remembered so EnsureLastNotesVisible can scroll to the newest row.
            this._glviLastAddedItem = listItem;
        }

        /// <summary>
        /// Requests the details view only when exactly one row is selected; with zero or several
        /// selected nothing is raised.
        /// </summary>
        internal virtual void OnShowItemProperties()
        {
            if (this.ShowItemProperties != null && this.exGLVNotesList.SelectedItems.Count == 1)
            {
                this.ShowItemProperties(this, new EventArgs());
            }
        }

        /// <summary>
        /// Nothing is raised for an empty list, so print handlers always get at least one row.
        /// </summary>
        protected virtual void OnPrintNotesList()
        {
            if (this.PrintNotesList != null && this.exGLVNotesList.Items.Count > 0)
            {
                this.PrintNotesList(this, new EventArgs());
            }
        }

        /// <summary>
        /// Raised only for a non-empty list, but the menu click handler flips the check mark before
        /// calling this, so the mark changes even when the list is empty.
        /// </summary>
        protected virtual void OnFilterNotesList()
        {
            if (this.FilterNotes != null && this.exGLVNotesList.Items.Count > 0)
            {
                this.FilterNotes(this, new EventArgs());
            }
        }

        protected virtual void OnEvaluate()
        {
            if (this.Evaluate != null && this.exGLVNotesList.Items.Count > 0)
            {
                this.Evaluate(this, new EventArgs());
            }
        }


        /// <summary>
        /// Returns the journal item behind the first selected row. It gives null when nothing is
        /// selected or that row has no Tag. A Tag that is not a NoteItem would make the cast throw;
        /// in this class only AddItemToNotesListView sets Tag, and it always sets a NoteItem.
        /// </summary>
        public JournalBaseItem SelectedJournalItem
        {
            get
            {
                if (exGLVNotesList.SelectedItems.Count == 0)
                {
                    return null;
                }
                else
                {
                    return this.exGLVNotesList.SelectedItems[0].Tag != null ? (JournalBaseItem)((NoteItem)this.exGLVNotesList.SelectedItems[0].Tag).JournalItem : null;
                }
            }
        }

        /// <summary>
        /// Clears the notes list view.
        /// </summary>
        public void ClearNotesListView()
        {
            // Resetting the remembered row keeps EnsureLastNotesVisible from scrolling to a row
            // that is no longer in the list.
            this.exGLVNotesList.Items.Clear();

            _glviLastAddedItem = null;
        }

        /// <summary>
        /// Ensures the last notes visible.
        /// </summary>
        public void EnsureLastNotesVisible()
        {

            // Only acts if a row has been added since the last clear.
            if (this._glviLastAddedItem != null)
            {
                // DoEvents handles pending window messages, such as layout from the rows just
                // added, before the list is scrolled.
                Application.DoEvents();
                // A selection takes priority: the first selected row is scrolled to the top. With
                // no selection, the newest row is scrolled to the bottom of the view.
                if (this.exGLVNotesList.SelectedItems.Count > 0)
                {
                    //Hvis der er valg af enkelt note ulig med den sidst tilføjede note
                    //visers valgte note også som den øverste note i journalvisning!
                    //i tilfælde af af ingen selected items visers den sidst tilføjede note
                    exGLVNotesList.TopItem = exGLVNotesList.SelectedItems[0];
                }
                else
                {
                    this.exGLVNotesList.BottomItem = this._glviLastAddedItem;
                }


            }
        }

        /// <summary>
        /// Deselects all notes items.
        /// </summary>
        public void DeselectAllItems()
        {
            // Clears only the selection; rows and the remembered last row stay.
            this.exGLVNotesList.SelectedItems.Clear();
        }

        #endregion

        #region Event Handling
        /// <summary>
        /// Alt+Enter asks for the selected note's details unless an imported note is selected.
        /// </summary>
        private void listViewNotes_KeyUp(object sender, KeyEventArgs e)
        {
            if(e.KeyCode == Keys.Return && e.Alt)
            {
                // If even one selected row holds an imported note, the method returns at once: no
                // event is raised and the key is not marked handled.
                foreach (GLVItem item in this.exGLVNotesList.SelectedItems)
                {
                    // Every row's Tag is a NoteItem set by AddItemToNotesListView, so the cast
                    // assumes rows were added only through that method.
                    if (ImportedJournalItemsFilter.IsNoteImported(((NoteItem)item.Tag)))
                    {
                        return;
                    }
                }

                // OnShowItemProperties still checks that exactly one row is selected. e.Handled is
                // set either way once no imported note was found.
                this.OnShowItemProperties();
                e.Handled = true;
            }
        }
        #endregion

        #region Event Handling

        private void menuItemPrint_Click(object sender, EventArgs e)
        {
            OnPrintNotesList();
        }

        /// <summary>
        /// Toggles the check mark and asks the host to refilter. IsFilterOn keeps its own flag,
        /// which the host can set through that property.
        /// </summary>
        private void menuItemFilterNotes_Click(object sender, System.EventArgs e)
        {

            this.menuItemFilterNotes.Checked = !this.menuItemFilterNotes.Checked;
            this.OnFilterNotesList();
        }
        #endregion

        /// <summary>
        /// Forwards the evaluation menu click; OnEvaluate raises the event only when the list has
        /// rows.
        /// </summary>
        private void mnuEvalution_Click(object sender, EventArgs e)
        {
            this.OnEvaluate();
        }
    }
}
