/*
 * Builds a patient's notes overview from the status history of their diagnoses, interventions
 * (with their results) and materials, all read from a continuation business manager. Each history
 * entry becomes a NoteItem. Notes are grouped by documented date in a SortedList and by GepjId in
 * a Hashtable, then shown in a list view. Starting with arguments wires the events and fills the
 * view through InitUIP, and later environment changes or filter updates rebuild it through
 * SetupNotesView. Selection changes are pushed out as four typed lists, and menu actions launch
 * property, booking and evaluation functions.
 */
using log4net;
using System;
using System.Collections;
using System.Linq;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Reflection;

using PrireRel.Interfaces;

using PrireRel.CybeTor.Booking.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Filters;
using PrireRel.CybeTor.Journal.BM.Model;

using PrireRel.Data.Filters;

namespace PrireRel.CybeTor.Journal.UI.NotesView {
    /// <summary>
    /// Runs inside a patient context and must be started with arguments, because the parameterless
    /// startFunction always throws.
    /// </summary>
    public class NotesViewUIP : PatientContextUIPBase {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private ctrlNotesViewUI ctrl;
        /// <summary>
        /// Source of the Diagnoses, Interventions and Materials collections read on every rebuild;
        /// set once in InitUIP.
        /// </summary>
        private ContinuationBusinessManager cbm;

        /// <summary>
        /// Keyed by each note's documented DateTime, and each value is an ArrayList of the
        /// NoteItems sharing that exact timestamp, so walking Values yields notes in ascending date
        /// order.
        /// </summary>
        private SortedList _slNoteList;
        /// <summary>
        /// Starts true, so only entries with non-empty note text are listed; ctrl_FilterNotes flips
        /// it.
        /// </summary>
        private bool _boolShowItemsWithNotesOnly = true;
        private const string CONST_FILTER_CLASS_ARGS_KEY = "filterClass";
        /// <summary>
        /// These four keys are read from NotifyEnvironmentChange arguments and written into the
        /// pushed selection arguments, so both directions use the same names.
        /// </summary>
        private const string CONST_SELECTED_TASKS = "selectedTasks";
        private const string CONST_SELECTED_PHASES = "selectedPhases";
        private const string CONST_SELECTED_SCHEMAS = "selectedSchemas";
        private const string CONST_SELECTED_MATERIALS = "selectedMaterials";
        /// <summary>
        /// When null, every diagnosis, intervention and material is included.
        /// </summary>
        private IJournalItemFilter _filterClassGlobal;
        /// <summary>
        /// Maps a GepjId to an ArrayList of its NoteItems; only items with a GepjId of zero or more
        /// are recorded, and it is used solely for highlighting.
        /// </summary>
        private Hashtable _hstStatusItems;

        /// <summary>
        /// Null means no selection of that kind was supplied; replaced on each
        /// NotifyEnvironmentChange and on each list selection change.
        /// </summary>
        private ArrayList _arlSelectedTasks;
        private ArrayList _arlSelectedPhases;
        private ArrayList _arlSelectedMaterials;
        private ArrayList _arlSelectedSchemas;

        /// <summary>
        /// Set only by NotifyEnvironmentChange; while null, a new note is created with a null SKS
        /// code.
        /// </summary>
        private DiagnoseItem departmentJournal;

        public NotesViewUIP() {
            FunctionID = "M51_E";
            FunctionName = "Noteoversigt";
            setWrappingContext(enumUIPContext.Patient);
        }

        public override void startFunction() {
            // Paramaterless call to UIP... we need arguments
            throw new UnableToStartUIPException("M51_E requires arguments");
        }

        /// <summary>
        /// Order matters: the hashtable and filter must exist before InitUIP, because InitUIP ends
        /// in SetupNotesView, which clears the hashtable and consults the filter.
        /// </summary>
        public override void startFunction(FunctionArguments args) {
            base.startFunction(args);

            _hstStatusItems = new Hashtable();
            SetupFilterClass(args);

            if (PatientObject == null)
                throw new UnableToStartUIPException("PatientObject required for M51_B");

            InitUIP(args);
        }

        /// <summary>
        /// Acts only when the filter key is present, so a later start without it keeps the current
        /// filter. The old filter's Update handler is removed first so a replaced filter no longer
        /// triggers rebuilds. A value that is not an IJournalItemFilter leaves the field null,
        /// which includes everything.
        /// </summary>
        private void SetupFilterClass(FunctionArguments args) {
            if (args.Contains(CONST_FILTER_CLASS_ARGS_KEY)) {
                if (_filterClassGlobal != null)
                    _filterClassGlobal.Update -= _filterClass_Update;

                _filterClassGlobal = args[CONST_FILTER_CLASS_ARGS_KEY] as IJournalItemFilter;

                if (_filterClassGlobal != null)
                    _filterClassGlobal.Update += _filterClass_Update;
            }
        }

        /// <summary>
        /// Example: two notes documented at the identical DateTime land in one shared ArrayList,
        /// and a note one second later gets its own key.
        /// </summary>
        private void AddNoteToSortedList(NoteItem ni) {
            DateTime dateKey = ni.ModifiedDate;

            if (_slNoteList.ContainsKey(dateKey)) {
                ArrayList arl = (ArrayList)_slNoteList[dateKey];
                arl.Add(ni);
            } else {
                ArrayList arl = new ArrayList();
                arl.Add(ni);
                _slNoteList[dateKey] = arl;
            }
        }

        private void ClearNotesSortedList() {
            log.Debug("Clearing all the lists...");
            _slNoteList.Clear();
            _hstStatusItems.Clear();
        }

        /// <summary>
        /// The control and the sorted list are created before any handlers or SetupNotesView run,
        /// since the rebuild writes into both.
        /// </summary>
        private void InitUIP(FunctionArguments args) {
            // Fill the journal model
            cbm = BusinessManagers.continuationBusinessManager(PatientObject);

            MainControl = ctrl = new ctrlNotesViewUI();
            _slNoteList = new SortedList();

            ctrl.ShowItemProperties += new EventHandler(ctrl_ShowItemProperties);
            ctrl.PrintNotesList += new EventHandler(ctrl_PrintNotesList);
            ctrl.FilterNotes += new EventHandler(ctrl_FilterNotes);
            ctrl.Evaluate += new EventHandler(ctrl_Evaluate);
            // Attached here, then detached and re-attached on every rebuild by SetupNotesView.
            ctrl.exGLVNotesList.SelectedIndexChanged += new GlacialComponents.Controls.GlacialListView.GlacialListView.GLVSelectionChangedEventDelegate(exGLVNotesList_SelectedIndexChanged);
            ctrl.menuAddNote.Click += new EventHandler(MenuAddNote_Click);
            ctrl.IsFilterOn = _boolShowItemsWithNotesOnly;

            ctrl.exGLVNotesList.DoubleClick += exGLVNotesList_DoubleClick;
            // Double-click and the properties menu share one handler, so the imported-note check
            // guards both.
            ctrl.menuItemShowProperties.Click += exGLVNotesList_DoubleClick;
            ctrl.menuItemShowAppointments.Click += MenuItemShowAppointments_Click;
            ctrl.contextMenu1.Popup += contextMenu1_Popup;

            SetupNotesView();
        }

        /// <summary>
        /// For each selected note whose journal item is a DiagnoseItem with SKS code "TMTAR04", the
        /// digits right after "BookingID: " in the note text are parsed. Example: "... BookingID:
        /// 1234 ok" gives "1234" and id 1234. If no digit follows the tag, TryParse fails on the
        /// empty string and the note is skipped. Other items fall out through the null-conditional
        /// check.
        /// </summary>
        private void MenuItemShowAppointments_Click(object sender, EventArgs e) {
            foreach (GlacialComponents.Controls.GlacialListView.GLVItem item in ctrl.exGLVNotesList.SelectedItems) {
                var noteItem = (NoteItem)item.Tag;
                var diagnoses = noteItem.JournalItem as DiagnoseItem;
                if (diagnoses?.SKSCode == "TMTAR04") {
                    var diagnoseText = noteItem.Note;
                    if (diagnoseText != null) {
                        var idTag = "BookingID: ";
                        int bookingId;
                        if (diagnoseText.Contains(idTag) &&
                        int.TryParse(new string(diagnoseText.Substring(diagnoseText.IndexOf(idTag) + idTag.Length).TakeWhile(char.IsDigit).ToArray()), out bookingId)) {
                            // The booking is looked up by the id as a string; a missing booking is
                            // only logged.
                            var booking = (BookingObject)DataManagerFactory.BookingDataManager.GetObjectByID(bookingId.ToString());
                            if (booking != null) {
                                // One "M212" launch happens per matching selected note, so several
                                // selected notes can open several bookings.
                                var a = new FunctionArguments();
                                a.Add("bookingObject", booking);
                                var l = new LaunchFunctionEventAgrs("M212", a);
                                Statics.UIPLinker.LaunchUIP(l);
                            } else log.DebugFormat("Could not find booking (Id={0}) stated in journal note. It might be deleted.", bookingId);

                        }
                    }
                }
            }
        }

        /// <summary>
        /// If any selected note is imported, every context menu item is disabled and nothing else
        /// runs. Otherwise the items below are set up for the current selection.
        /// </summary>
        private void contextMenu1_Popup(object sender, EventArgs e) {
            foreach (GlacialComponents.Controls.GlacialListView.GLVItem item in ctrl.exGLVNotesList.SelectedItems) {
                if (ImportedJournalItemsFilter.IsNoteImported((NoteItem)item.Tag)) {
                    // Disable all the menus
                    foreach (MenuItem m in ctrl.contextMenu1.MenuItems) {
                        m.Enabled = false;
                    }
                    // Get out of there
                    return;
                }
            }
            // If we got here, we have no imported notes, anyway.
            ctrl.menuItemFilterNotes.Enabled = true;

            ctrl.menuItemPrint.Enabled = true;
            // These two items are hidden on this path, whatever their Enabled state is set to
            // below.
            ctrl.mnuEvalution.Visible = false;
            ctrl.menuItem2.Visible = false;

            // Properties and evaluation need exactly one selection, since both act on a single
            // selected item.
            if (ctrl.exGLVNotesList.SelectedIndices.Count == 1) {
                ctrl.menuItemShowProperties.Enabled = true;
                ctrl.mnuEvalution.Enabled = true;
            } else {
                ctrl.menuItemShowProperties.Enabled = false;
                ctrl.mnuEvalution.Enabled = false;
            }

            // Enabled for any selection; the click handler itself picks out the notes that carry a
            // booking id.
            ctrl.menuItemShowAppointments.Enabled = ctrl.exGLVNotesList.SelectedIndices.Count > 0;
        }

        private void exGLVNotesList_DoubleClick(object sender, EventArgs e) {
            // Only the first selected item is checked for being imported before the properties
            // request is raised.
            if (ctrl.exGLVNotesList.SelectedIndices.Count == 0)
                return;
            // Do not allow editing of imported notes
            if (ImportedJournalItemsFilter.IsNoteImported((NoteItem)ctrl.exGLVNotesList.SelectedItems[0].Tag))
                return;

            ctrl.OnShowItemProperties();
        }

        private void MenuAddNote_Click(object sender, EventArgs e) {
            // Opens a modal dialog for the current patient and disposes it once closed; the list
            // is not rebuilt here.
            NewPatientNote nNote = new NewPatientNote(new List<int> { PatientObject.EntityId }, departmentJournal?.SKSCode);
            nNote.ShowDialog();
            nNote.Dispose();
        }

        public override void OnUIPActivated() {
            base.OnUIPActivated();
            ctrl.ActiveControl = ctrl.exGLVNotesList;
        }

        /// <summary>
        /// Rebuilds the whole view from the business manager. The selection handler is detached so
        /// that clearing and refilling do not push selection changes. Highlighting runs after the
        /// items are added, because it only colours NoteItems whose GLVListViewItem is set.
        /// </summary>
        private void SetupNotesView() {
            ctrl.exGLVNotesList.SelectedIndexChanged -= new GlacialComponents.Controls.GlacialListView.GlacialListView.GLVSelectionChangedEventDelegate(exGLVNotesList_SelectedIndexChanged);

            ctrl.ClearNotesListView();
            ClearNotesSortedList();

            // Add diagnoses, interventions and materials, but only the ones we want.
            AddDiagnosesToNotesListView(cbm.Diagnoses);

            AddInterventionToNotesListView(cbm.Interventions);
            AddMaterialsToNotesListView(cbm.Materials);
            AddSortedListToListView(_slNoteList);
            SelectItemsSelectedInPreviousView();
            
            ctrl.EnsureLastNotesVisible();

            ctrl.exGLVNotesList.SelectedIndexChanged += new GlacialComponents.Controls.GlacialListView.GlacialListView.GLVSelectionChangedEventDelegate(exGLVNotesList_SelectedIndexChanged);

            // Sorting happens after the handler is re-attached.
            ctrl.exGLVNotesList.PerformSort();
        }

        public override void NotifyEnvironmentChange(FunctionArguments args) {
            // Each selected list below is either replaced or reset to null, so a selection from an
            // earlier call never carries over. A value that is not an ArrayList makes the cast
            // throw.
            base.NotifyEnvironmentChange(args);
            departmentJournal = args["departmentJournal"] as DiagnoseItem;
            // Hvis vi modtager disse selected lister, har vi brug for at vælge de rigtige items i listen... men det skal ske på et tidspunkt hvor dette er meningsfuldt...
            if (args.Contains(CONST_SELECTED_TASKS))
                _arlSelectedTasks = (ArrayList)args[CONST_SELECTED_TASKS];
            else _arlSelectedTasks = null;
            if (args.Contains(CONST_SELECTED_PHASES))
                _arlSelectedPhases = (ArrayList)args[CONST_SELECTED_PHASES];
            else _arlSelectedPhases = null;
            if (args.Contains(CONST_SELECTED_MATERIALS))
                _arlSelectedMaterials = (ArrayList)args[CONST_SELECTED_MATERIALS];
            else _arlSelectedMaterials = null;
            if (args.Contains(CONST_SELECTED_SCHEMAS))
                _arlSelectedSchemas = (ArrayList)args[CONST_SELECTED_SCHEMAS];
            else _arlSelectedSchemas = null;

            // Always rebuilds, so the incoming selections are highlighted at once.
            SetupNotesView();
        }

        private void AddDiagnosesToNotesListView(DiagnoseCollection col) {
            foreach (DiagnoseItem ji in col) {
                // Each diagnosis is kept or dropped as a whole, with all of its status entries.
                if (_filterClassGlobal == null || _filterClassGlobal.IsIncluded(ji)) {
                    AddStatusToSortedList(ji);
                }
            }
        }

        /// <summary>
        /// When having selected tasks, phases, materials, etc, in the continuation view, and you change to notesview, this method is called to select the same items in the notesview according to what you had selected in earlier uip
        /// </summary>
        private void SelectItemsSelectedInPreviousView() {
            // Each list must hold only the named type, or the foreach cast throws. Every item
            // highlights all notes with the same GepjId.
            if (_arlSelectedPhases != null) {
                foreach (InterventionItem ii in _arlSelectedPhases) {
                    SelectNoteItemsBelongingToGEPJ(ii.GepjId);
                }
            }
            if (_arlSelectedTasks != null) {
                foreach (DiagnoseItem di in _arlSelectedTasks) {
                    SelectNoteItemsBelongingToGEPJ(di.GepjId);
                }
            }
            if (_arlSelectedMaterials != null) {
                foreach (MaterialItem mi in _arlSelectedMaterials) {
                    SelectNoteItemsBelongingToGEPJ(mi.GepjId);
                }
            }
            if (_arlSelectedSchemas != null) {
                foreach (ResultItem ri in _arlSelectedSchemas) {
                    SelectNoteItemsBelongingToGEPJ(ri.GepjId);
                }
            }
        }

        /// <summary>
        /// Changes only colours, not the list's real selection. An unknown GepjId, or a note that
        /// was filtered out of the view and has no list item, is ignored.
        /// </summary>
        private void SelectNoteItemsBelongingToGEPJ(int gepj) {
            if (_hstStatusItems.ContainsKey(gepj)) {
                foreach (NoteItem ni in ((ArrayList)_hstStatusItems[gepj])) {
                    if (ni.GLVListViewItem != null) {
                        // Fixed highlight colour with white text, applied to every matching list
                        // row.
                        ni.GLVListViewItem.BackColor = Color.FromArgb(51, 153, 255);
                        ni.GLVListViewItem.ForeColor = Color.White;
                    }
                }
            }
        }

        /// <summary>
        /// Results are added only when their parent intervention passes the filter, and the results
        /// themselves are not checked against it.
        /// </summary>
        private void AddInterventionToNotesListView(InterventionCollection col) {
            foreach (InterventionItem ji in col) {
                if (_filterClassGlobal == null || _filterClassGlobal.IsIncluded(ji)) {
                    AddStatusToSortedList(ji);
                    foreach (ResultItem rit in ji.Results) {
                        AddStatusToSortedList(rit);
                    }
                }
            }
        }

        private void AddMaterialsToNotesListView(MaterialCollection col) {
            foreach (MaterialItem ji in col) {
                if (_filterClassGlobal == null || _filterClassGlobal.IsIncluded(ji)) {
                    AddStatusToSortedList(ji);
                }
            }
        }

        /// <summary>
        /// Walks dates in ascending order, keeping insertion order within one date. With the
        /// notes-only filter on, an entry whose note is null or "" is skipped; with it off, every
        /// entry is added.
        /// </summary>
        private void AddSortedListToListView(SortedList sl) {
            foreach (ArrayList arl in sl.Values) {
                foreach (NoteItem ni in arl) {
                    if (_boolShowItemsWithNotesOnly && ni.Note != "" && ni.Note != null)
                        ctrl.AddItemToNotesListView(ni);
                    else if (!_boolShowItemsWithNotesOnly)
                        ctrl.AddItemToNotesListView(ni);
                }
            }
        }

        /// <summary>
        /// Creates one NoteItem per status history entry. Example: an item with GepjId 7 and three
        /// history entries adds three notes to the sorted list and three to _hstStatusItems[7]. An
        /// item with a negative GepjId is listed but can never be highlighted.
        /// </summary>
        private void AddStatusToSortedList(JournalBaseItem jbm) {
            foreach (BaseStatusItem hy in jbm.statusHistory) {
                NoteItem ni = new NoteItem(jbm, hy, cbm);
                AddNoteToSortedList(ni);

                if (jbm.GepjId >= 0) {
                    if (!_hstStatusItems.ContainsKey(jbm.GepjId))
                        _hstStatusItems.Add(jbm.GepjId, new ArrayList());
                    ArrayList arl = (ArrayList)_hstStatusItems[jbm.GepjId];
                    if (arl != null)
                        arl.Add(ni);
                    else {
                        arl = new ArrayList();
                        arl.Add(ni);
                        _hstStatusItems[jbm.GepjId] = arl;
                    }
                }
            }
        }

        /// <summary>
        /// Chooses the function to launch from the runtime type of the selected item and passes it
        /// with the patient. Any other type, or no selection, launches nothing. Each launch calls
        /// back OnShowPropertiesReturn.
        /// </summary>
        private void ctrl_ShowItemProperties(object sender, EventArgs e) {
            JournalBaseItem jbi = ctrl.SelectedJournalItem;
            LaunchFunctionEventAgrs launchArgs = null;

            FunctionArguments args = null;

            if (jbi != null) {
                args = new FunctionArguments();
                args.Add("patientObject", PatientObject);

                if (jbi is DiagnoseItem) {
                    args.Add("diagnoseItem", jbi);
                    launchArgs = new LaunchFunctionEventAgrs("M18", true, new UIPCallBackDelegate(OnShowPropertiesReturn), args);
                } else if (jbi is InterventionItem) {
                    args.Add("interventionItem", jbi);
                    launchArgs = new LaunchFunctionEventAgrs("M17", true, new UIPCallBackDelegate(OnShowPropertiesReturn), args);
                } else if (jbi is MaterialItem) {
                    args.Add("materialItem", jbi);
                    launchArgs = new LaunchFunctionEventAgrs("M19", true, new UIPCallBackDelegate(OnShowPropertiesReturn), args);
                } else if (jbi is ResultItem) {
                    args.Add("resultItem", jbi);
                    launchArgs = new LaunchFunctionEventAgrs("M567", true, new UIPCallBackDelegate(OnShowPropertiesReturn), args);
                }

                if (launchArgs != null)
                    OnFunctionLaunchRequest(this, launchArgs);
            }
        }

        /// <summary>
        /// Rebuilds so that changes made in the properties function appear in the list.
        /// </summary>
        private void OnShowPropertiesReturn(FunctionCompleteEventArgs returnValues) {
            SetupNotesView();
        }

        private void ctrl_PrintNotesList(object sender, EventArgs e) {
            // The header shows the patient's cpr
            string header = "CPR: " + PrireRel.Framework.Formatter.MassageCPRString(PatientObject.PersonCpr);

            // Prints the list with the logged-in user name, this function's name and the CPR
            // header.
            ctrl.exGLVNotesList.Print(LoggedUserProfile.UserName, FunctionName, header, true, true);
        }

        /// <summary>
        /// Re-fills the view from the notes already gathered in _slNoteList, without reading the
        /// business manager again.
        /// </summary>
        private void ctrl_FilterNotes(object sender, EventArgs e) {
            _boolShowItemsWithNotesOnly = !_boolShowItemsWithNotesOnly;

            ctrl.IsFilterOn = _boolShowItemsWithNotesOnly;

            ctrl.ClearNotesListView();
            AddSortedListToListView(_slNoteList);
        }

        private void _filterClass_Update(object sender, EventArgs e) {
            // Updates that arrive while the control is hidden are dropped; the view catches up at
            // its next rebuild.
            if (!ctrl.Visible)
                return;

            SetupNotesView();
        }

        /// <summary>
        /// Reads the first selected note, which the context menu guarantees by enabling evaluation
        /// only for a single selection. Dentists are searched by a name equal to the note's
        /// ModifiedBy, and the first match's LoginId is sent to "M700". With no match, nothing is
        /// launched.
        /// </summary>
        private void ctrl_Evaluate(object sender, EventArgs e) {
            // Tjek ejerskab af aktuel journalpost
            NoteItem ni = (NoteItem)ctrl.exGLVNotesList.SelectedItems[0].Tag;

            FunctionArguments args = new FunctionArguments();

            // Find initials.
            ArrayList alstOfPeople = DataManagerFactory.DentistDataManager.GetDataList(new SingleFieldFilter("name", ni.ModifiedBy)).ToArrayList();

            if (alstOfPeople.Count > 0) {
                DentistObject holder = alstOfPeople[0] as DentistObject;

                args["studentIdForSearch"] = holder.LoginId;

                LaunchFunctionEventAgrs fArgs = new LaunchFunctionEventAgrs("M700", args);
                OnFunctionLaunchRequest(this, fArgs);
            }
        }

        /// <summary>
        /// Rebuilds all four selection lists from the current list selection, sorted by the type of
        /// each note's journal item. They are pushed to other views and also kept for highlighting
        /// at the next rebuild. Several notes of the same item add that item once per note.
        /// </summary>
        private void exGLVNotesList_SelectedIndexChanged(object source, GlacialComponents.Controls.GlacialListView.GLVItemSelectionEventArgs e) {
            _arlSelectedTasks = new ArrayList();
            _arlSelectedPhases = new ArrayList();
            _arlSelectedMaterials = new ArrayList();
            _arlSelectedSchemas = new ArrayList();

            foreach (GlacialComponents.Controls.GlacialListView.GLVItem glvi in ctrl.exGLVNotesList.SelectedItems) {
                NoteItem ni = (NoteItem)glvi.Tag;
                if (ni.JournalItem is DiagnoseItem)
                    _arlSelectedTasks.Add(ni.JournalItem);
                else if (ni.JournalItem is InterventionItem)
                    _arlSelectedPhases.Add(ni.JournalItem);
                else if (ni.JournalItem is MaterialItem)
                    _arlSelectedMaterials.Add(ni.JournalItem);
                else if (ni.JournalItem is ResultItem)
                    _arlSelectedSchemas.Add(ni.JournalItem);
            }
            FunctionArguments args = new FunctionArguments();
            args[CONST_SELECTED_TASKS] = _arlSelectedTasks;
            args[CONST_SELECTED_PHASES] = _arlSelectedPhases;
            args[CONST_SELECTED_SCHEMAS] = _arlSelectedSchemas;
            args[CONST_SELECTED_MATERIALS] = _arlSelectedMaterials;

            ObjectPushEventArgs eArgs = new ObjectPushEventArgs(1, args);
            OnObjectPush(this, eArgs);
        }
    }

    /// <summary>
    /// One status history entry of a journal item. Display strings are computed once in the
    /// constructor, while ModifiedDate, Title and FullName are read live from the status item on
    /// each call.
    /// </summary>
    internal class NoteItem {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private object _objJournalItem;
        private object _objStatusItem;
        private bool _boolIsApproved;
        private bool _boolIsSelectedOnListView;
        private GlacialComponents.Controls.GlacialListView.GLVItem _glvItem;

        private string _strNote = "";
        private string _strContext = "";
        private string _strLocation = "";
        private string _strStatus = "";
        private string _strModifiedBy = "";
        private string _strModifiedDate = "";
        private string _strApproved = "";
        private string _departmentJournalName = "";

        public NoteItem(JournalBaseItem parent, BaseStatusItem bsi, ContinuationBusinessManager cbm) {
            _objJournalItem = parent;
            _objStatusItem = bsi;

            // A null note stays "", which the notes-only filter treats as having no note.
            if (bsi.Note != null)
                _strNote = bsi.Note;

            // A failing Term is replaced by error text, so one bad item does not stop the whole
            // list from building.
            try {
                _strContext = parent.Term;
            } catch (Exception e) {
                log.Debug("Unable to get Term from JournalBaseItem.\n" + e);
                _strContext = "ERROR: Unable to get context.";
            }
            // ResultItem and its subclasses get no location, and every other item reads
            // Location.Text.
            if (!(typeof(ResultItem).IsAssignableFrom(parent.GetType())))
                _strLocation = parent.Location.Text;
            try {
                _strStatus = bsi.Term;
            } catch (Exception e) {
                log.Debug("Unable to get status text from BaseStatusItem.\n" + e);
                _strStatus = "ERROR: Unable to get status";
            }

            // Formatted as two-digit day, month and year followed by a 24-hour time; the raw
            // DateTime stays available through ModifiedDate for sorting.
            _strModifiedDate = bsi.Documented.Date.ToString("dd-MM-yy HH:mm");
            _strModifiedBy = bsi.Documented.Name;
            // Only approved entries record the deciding person's initials; otherwise Approved
            // stays "".
            if (bsi.isApproved) {
                _boolIsApproved = true;
                _strApproved = bsi.Decided.Initials;
            } else
                _boolIsApproved = false;

            _departmentJournalName = JournalHelper.GetDepartmentJournal(parent, cbm);
        }

        /// <summary>
        /// Attaching a list item applies the stored selection state to it, so IsSelectedInListView
        /// set earlier takes effect once the item exists.
        /// </summary>
        public GlacialComponents.Controls.GlacialListView.GLVItem GLVListViewItem {
            get { return _glvItem; }
            set {
                _glvItem = value;
                if (_glvItem != null) {
                    _glvItem.Selected = _boolIsSelectedOnListView;
                }
            }
        }

        public object JournalItem {
            get { return _objJournalItem; }
            set { _objJournalItem = value; }
        }


        public string Note {
            get { return _strNote; }
            set { _strNote = value; }
        }


        public string Context {
            get { return _strContext; }
            set { _strContext = value; }
        }


        public string Location {
            get { return _strLocation; }
            set { _strLocation = value; }
        }


        public string Status {
            get { return _strStatus; }
            set { _strStatus = value; }
        }


        public string ModifiedBy {
            get { return _strModifiedBy; }
            set { _strModifiedBy = value; }
        }


        public string ModifiedDateString {
            get { return _strModifiedDate; }
            set { _strModifiedDate = value; }
        }


        public string Approved {
            get { return _strApproved; }
            set { _strApproved = value; }
        }


        /// <summary>
        /// The sort key used by AddNoteToSortedList, read from the status item rather than from the
        /// formatted string.
        /// </summary>
        public DateTime ModifiedDate {
            get { return (_objStatusItem as BaseStatusItem).Documented.Date; }
        }


        public bool IsApproved {
            get { return _boolIsApproved; }
        }

        public string DepartmentJournalName {
            get { return _departmentJournalName; }
            set { _departmentJournalName = value; }
        }

        public string Title {
            get { return (_objStatusItem as BaseStatusItem).Documented.JobTitle; }
        }

        public string FullName {
            get { return (_objStatusItem as BaseStatusItem).Documented.Name; }
        }

        /// <summary>
        /// Stores the flag and mirrors it onto the list item when one is attached.
        /// </summary>
        public bool IsSelectedInListView {
            get { return _boolIsSelectedOnListView; }
            set {
                _boolIsSelectedOnListView = value;
                if (GLVListViewItem != null) {
                    GLVListViewItem.Selected = value;
                }
            }
        }
    }
}
