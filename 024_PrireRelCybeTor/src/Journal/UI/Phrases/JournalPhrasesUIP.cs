/*
 * Shows a searchable list of journal phrases, lets the user pick one or more of them, and returns
 * their joined text to whoever launched it. It also launches a dialog to create or edit a phrase
 * and a separate function to maintain categories. startFunction must run first, because it creates
 * the control and the command buttons that every handler uses. Choosing a category, typing search
 * text or refreshing all end in LoadData, which builds a new filter list and applies it to a
 * single shared DataList. The field isApproved is written by both the category handler and the
 * selection handler, and it decides whether Edit and Delete are enabled.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using log4net;
using System.Reflection;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.General;
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using System.Linq;

namespace PrireRel.CybeTor.Journal.UI.Phrases  {
    /// <summary>
    /// A tool-context UIP with one user control and a dynamic menu bar. Closing with OK or by
    /// activating a list item completes the function with the selected phrases. Cancel completes it
    /// with a Canceled status.
    /// </summary>
    public class JournalPhrasesUIP : ToolContextUIPBase {

        /// <summary>
        /// Created in startFunction and null before that; every handler and Dispose dereference it.
        /// </summary>
        internal ctrlJournalPhrases ctrl;
        const string MSG_NOT_ALLOWED = "Du har ikke administrative rettigheder til at vedligeholde frase-kategorien '{0}'.";
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Shared between cmbCategories_SelectedIndexChanged and
        /// ListViewPhrases_SelectedIndexChanged, so whichever handler ran last decides whether Edit
        /// and Delete are enabled.
        /// </summary>
        private bool isApproved;
        /// <summary>
        /// Kept as a field so LoadData and the selection handlers can enable or disable this button
        /// after startFunction has returned.
        /// </summary>
        private CommandBase buttonCreateNew;
        private CommandBase buttonEdit;
        private CommandBase buttonDelete;
        private CommandBase buttonRefresh;
        /// <summary>
        /// Null until the first LoadData call, which creates it with the initial filters and binds
        /// it to the list view once. Later calls only swap its Filters and call Refresh, so the
        /// binding is kept.
        /// </summary>
        private DataList dl;

        public JournalPhrasesUIP()
        {
            // The 'magic method' FunctionID and FunctionName must be set to identify this ContainerUIP in the MenuDefinition.xml
            FunctionID = "M71";
            FunctionName = "Vælg Frase";

            //set contexttype
            setWrappingContext(enumUIPContext.Tool);
        }

        /// <summary>
        /// The order here matters. The command buttons are created before LoadCategoriesComboBox
        /// because that call runs the category handler and LoadData, and both of them set
        /// buttonEdit, buttonDelete and buttonCreateNew.
        /// </summary>
        public override void startFunction()
        {
            base.startFunction();

            //create the usercontrol
            ctrl = new ctrlJournalPhrases();
            this.MainControl = ctrl;

            //Remove menuItem add 
            this.MenuItemApply = null;

            //Create menuItems on dynamic menuBar
            CommandBase New;
            // Tab order runs from 7 upward: Kategorier 7, Opret ny 8, Rediger 9, Slet 10, Opdater
            // fra server 11, Cancel 12 and OK 13.
            int tabIndex = 7;

            New = new CommandBase("&Kategorier");
            New.TabIndex = tabIndex++;
            New.Click += new EventHandler(ButtonCategories_Click);
            this.AddDynamicMenuItem(New);

            New = new CommandBase("&Opret ny");
            New.TabIndex = tabIndex++;
            New.Click += new EventHandler(ButtonNew_Click);
            this.AddDynamicMenuItem(New);
            buttonCreateNew = New;

            New = new CommandBase("&Rediger");
            New.TabIndex = tabIndex++;
            New.Click += new EventHandler(ButtonEdit_Click);
            this.AddDynamicMenuItem(New);
            buttonEdit = New;

            New = new CommandBase("&Slet");
            New.Click += new EventHandler(ButtonDelete_Click);
            New.TabIndex = tabIndex++;
            this.AddDynamicMenuItem(New);
            buttonDelete = New;

            New = new CommandBase("Opdater &fra server");
            New.Click += new EventHandler(ButtonRefresh_Click);
            New.TabIndex = tabIndex++;
            this.AddDynamicMenuItem(New);
            buttonRefresh = New;

            //assign functions to the two static buttons in the menu
            MenuItemOK.Click += new EventHandler(ButtonOk_Click);
            MenuItemCancel.Click += new EventHandler(ButtonCancel_Click);
            MenuItemCancel.TabIndex = tabIndex++;
            MenuItemOK.TabIndex = tabIndex++;
            
            ctrl.ButtonMoveDown.Click += new EventHandler(ButtonMoveDown_Click);
            ctrl.ButtonMoveUp.Click += new EventHandler(ButtonMoveUp_Click);
            // Activating a list item goes through the same path as OK, so it closes the UIP and
            // returns the current selection.
            ctrl.ListViewPhrases.ItemActivate += new EventHandler(ButtonOk_Click);
            ctrl.txtSearch.TextChanged += new EventHandler(txtSearch_TextChanged);
            ctrl.menuItemRefresh.Click += new EventHandler(ButtonRefresh_Click);
            ctrl.ListViewPhrases.SelectedIndexChanged += new EventHandler(ListViewPhrases_SelectedIndexChanged);
            ctrl.ListViewPhrases.KeyUp += new KeyEventHandler(ListViewPhrases_KeyUp);

            //lad brugerens yndlings kategori blive valgt i combo
            LoadCategoriesComboBox();
            // The user's saved default category is applied only if the freshly bound combo
            // contains it. The value is compared in its string form.
            if (LoggedUserProfile.UserConfig.DefaultPhraseCategory.HasValue)
            {
                if (ctrl.cmbCategories.ContainsValue(LoggedUserProfile.UserConfig.DefaultPhraseCategory.ToString()))
                {
                    ctrl.cmbCategories.SelectedValue =
                        LoggedUserProfile.UserConfig.DefaultPhraseCategory.ToString();
                }
            }

            //Load data for first time
            LoadData(ctrl.cmbCategories.SelectedItem as PhraseCategoryObject);
        }

        /// <summary>
        /// Launches function "M71_A" with empty arguments and no callback, so this list is not
        /// reloaded when that function finishes; the refresh command reloads it.
        /// </summary>
        private void ButtonCategories_Click(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs ea = new LaunchFunctionEventAgrs
                (
                    "M71_A",
                    new FunctionArguments()
                );
            base.OnFunctionLaunchRequest(this, ea);
        }

        static System.Nullable<Int32> GetCurrentClinic()
        {
            if (!PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId.HasValue)
                return null;

            int? currentClinic = PrireRel.Configuration.Statics.TMCGeneralConfig.DefaultClinicId.Value;
            if (currentClinic.Value > -1)
                return currentClinic;
            return null;
        }

        /// <summary>
        /// Detaches the category handler while Bind replaces the combo's items, so rebinding cannot
        /// fire it halfway through. It then calls the handler once by hand, so the list and button
        /// states match the new selection. Removing with a new delegate works because delegates
        /// compare equal by target and method.
        /// </summary>
        void LoadCategoriesComboBox()
        {
            ctrl.cmbCategories.SelectedIndexChanged -= new System.EventHandler(this.cmbCategories_SelectedIndexChanged);
            ctrl.cmbCategories.Bind(JournalHelper.GetPhraseCategories(LoggedUserProfile.UserId), "PhraseCategoryText", "Alle");
            ctrl.cmbCategories.SelectedIndexChanged += new System.EventHandler(this.cmbCategories_SelectedIndexChanged);
            cmbCategories_SelectedIndexChanged(null, null);
        }

        private bool IsCurrentUserDentist()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Dentist);
        }

        /// <summary>
        /// A user who holds both the Dentist and the Student role counts as a dentist and not as a
        /// student.
        /// </summary>
        private bool IsCurrentUserStudent()
        {
            return !LoggedUserProfile.IsInRole(enumUserRoles.Dentist) && LoggedUserProfile.IsInRole(enumUserRoles.Student);
        }

        private bool IsCurrentUserAdmin()
        {
            return LoggedUserProfile.IsInRole(enumUserRoles.Admin);
        }

        private int GetCurrentLoginId()
        {
            return LoggedUserProfile.UserId;
        }

        /// <summary>
        /// Completes with a Canceled status only when QueryClose agrees; QueryClose here defers
        /// entirely to the base class.
        /// </summary>
        private void ButtonCancel_Click(object sender, EventArgs e)
        {
            if (QueryClose())
            {
                FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
                fcea.CompletionStatus = enumFunctionCompletionStatus.Canceled;
                OnFunctionCompletion(this, fcea);
            }
        }

        /// <summary>
        /// The arguments are ignored, and the UIP starts exactly as it does without them.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            this.startFunction();
        }

        public override bool QueryClose()
        {
            return base.QueryClose();
        }

        /// <summary>
        /// Default version of OnUIPActivated
        /// </summary>
        public override void OnUIPActivated()
        {
            // Puts focus in the search box each time the UIP becomes active, so the user can type
            // a filter straight away.
            ctrl.txtSearch.Focus();
        }

        #region Internal methods

        /// <summary>
        /// Builds the filters from the combo's current selection and the search box and applies
        /// them to dl. The pco parameter is used only to decide whether the move buttons are shown.
        /// Example: with clinic 3 and user 12, the filters allow clinicId null or 3 and dentistId
        /// null or 12. With no current clinic, only dentistId 12 is allowed.
        /// </summary>
        internal void LoadData(PhraseCategoryObject pco)
        {
            System.Windows.Forms.Cursor oldCursor = ctrl.Cursor;
            ctrl.Cursor = System.Windows.Forms.Cursors.WaitCursor;
            // The selection handler is detached while the list reloads. It is reattached at the
            // end and then called once with null arguments, so the buttons are evaluated against
            // the final selection.
            ctrl.ListViewPhrases.SelectedIndexChanged -= new System.EventHandler(this.ListViewPhrases_SelectedIndexChanged);

            PhraseCategoryObject category = ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;

            /* Construct and apply the approriate filters to the datalist */
            DataFilterList filterList = new DataFilterList();

            // Standard filtering by current category
            if (category != null && category.PhraseCategoryId != -1)
            {
                // A category id of -1 marks the all-categories entry, so no category filter is
                // added for it.
                filterList.Add(new SingleFieldFilter("phraseCategoryID", category.PhraseCategoryId));
            }

            // Filter by search text
            string filterText = ctrl.txtSearch.Text;
            // An empty search box adds no text filter; any other text adds a contains filter on
            // phraseText.
            if (filterText != string.Empty)
            {
                filterList.Add(new SingleFieldContainsFilter("phraseText", filterText));
            }

            // Filter by logged-in user
            if (JournalHelper.CurrentClinicId != null)
            {
                // Include phrases for this department, but also for personal phrases for current user
                filterList.Add(new SingleFieldMultiValueFilter("clinicId").Add((string)null).Add(JournalHelper.CurrentClinicId.Value));
                filterList.Add(new SingleFieldMultiValueFilter("dentistId").Add((string)null).Add(LoggedUserProfile.UserId));
            }
            else
            {
                filterList.Add(new SingleFieldFilter("dentistId", LoggedUserProfile.UserId));
            }

            /* Set the filter on the datalist and bind the control */
            if (dl == null)
            {
                dl = DataManagerFactory.PhraseDataManager.GetDataList(filterList);
                ctrl.ListViewPhrases.Bind(dl, new PhrasesViewFormat());
            }
            else
            {
                dl.Filters = filterList;
                dl.Refresh();
            }

            // Should we show the move up/down buttons ?
            bool showMoveButtons = CanChangeItems(pco);
            ctrl.ButtonMoveDown.Visible = showMoveButtons;
            ctrl.ButtonMoveUp.Visible = showMoveButtons;
            ctrl.Label1.Visible = showMoveButtons;

            // When not showing complete list => enable the ability to move phrases
            ctrl.ButtonMoveDown.Enabled = (category != null && category.PhraseCategoryId != -1);
            ctrl.ButtonMoveUp.Enabled = (category != null && category.PhraseCategoryId != -1);

            // Edit and Delete start disabled after every reload. The closing call to the selection
            // handler enables them again only when at least one item is selected.
            buttonEdit.Enabled = false; //no selected object
            buttonDelete.Enabled = false;


            ctrl.ListViewPhrases.SelectedIndexChanged += new System.EventHandler(this.ListViewPhrases_SelectedIndexChanged);
            ctrl.Cursor = oldCursor;
            ListViewPhrases_SelectedIndexChanged(null, null);
        }

        /// <summary>
        /// Clears both caches before rebinding, so categories and phrases are fetched again rather
        /// than served from cache. The categories are rebound first so that LoadData reads the new
        /// combo selection.
        /// </summary>
        private void ButtonRefresh_Click(object sender, EventArgs e)
        {
            DataManagerFactory.PhraseCategoryDataManager.ClearCache();
            DataManagerFactory.PhraseDataManager.ClearCache();
            LoadCategoriesComboBox();
            this.LoadData(ctrl.cmbCategories.SelectedItem as PhraseCategoryObject);
        }

        /// <summary>
        /// Deletes only the selected data object, and only when the user answers Yes; No and Cancel
        /// both leave it in place.
        /// </summary>
        private void ButtonDelete_Click(object sender, EventArgs e)
        {
            PhraseObject selectedPhrase = ctrl.ListViewPhrases.SelectedDataObject as PhraseObject;
            if (selectedPhrase == null)
                return;
            if (MessageBox.Show("Vil du slette ' " + selectedPhrase.PhraseText + "' ?", "Bekræft", MessageBoxButtons.YesNoCancel) == System.Windows.Forms.DialogResult.Yes)
            {
                DataManagerFactory.PhraseDataManager.Remove(ctrl.ListViewPhrases.SelectedDataObject);
            }
        }

        /// <summary>
        /// A null phrase means create and a non-null phrase means edit, and this decides which
        /// callback runs when the dialog "M71_1" completes. The phrase and the current category are
        /// passed under the keys "phraseObject" and "phraseCategoryObject".
        /// </summary>
        private void launchEditUIP(PhraseObject po, PhraseCategoryObject selectedCategory)
        {
            FunctionArguments args = new FunctionArguments();
            args["phraseObject"] = po;
            args["phraseCategoryObject"] = selectedCategory;
            UIPCallBackDelegate d;
            if (po == null)
                d = OnCreatePhraseCallback;
            else
                d = OnEditPhraseCallback; //assign a callback for when function completes
            //Note hardcoded function id, would probably be better to read from the action-element in the containerUIPs definition in the menu-file
            LaunchFunctionEventAgrs ea = new LaunchFunctionEventAgrs
                (
                    "M71_1",        // Option in menu/toolbar to launch
                    true,           // launch as dialog
                    d,              // callback when closed after completion
                    args            // parameters
                );
            OnFunctionLaunchRequest(this, ea);
        }

        /// <summary>
        /// Acts only on a Successful completion that returns a PhraseObject. It persists the phrase
        /// with Update and then moves the combo to the phrase's category.
        /// </summary>
        private void OnEditPhraseCallback(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                //Edit Phrase
                PhraseObject editPhrase = returnValues.ReturnValues["phraseObject"] as PhraseObject;
                if (editPhrase != null)
                {
                    this.UpdatePhrase(editPhrase);
                    SelectCategory(editPhrase.PhraseCategoryId);
                }
            }
        }

        /// <summary>
        /// Same as the edit callback, except that the returned phrase is persisted with Create as a
        /// new row.
        /// </summary>
        private void OnCreatePhraseCallback(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                //split return values as known from startFunction() above
                PhraseObject jo = returnValues.ReturnValues["phraseObject"] as PhraseObject;
                if (jo != null)
                {
                    SavePhrase(jo);
                    SelectCategory(jo.PhraseCategoryId);
                }
            }
        }

        /// <summary>
        /// Only the first selected item is edited; any further selected items are ignored.
        /// </summary>
        private void ButtonEdit_Click(object sender, EventArgs e)
        {
            //launch pickerUIP for jounal phrases
            if (ctrl.ListViewPhrases.SelectedItems.Count > 0)
            {
                PhraseObject jo = ctrl.ListViewPhrases.SelectedItems[0].Tag as PhraseObject;
                this.launchEditUIP(jo, SelectedCategory);
            }
        }

        private void UpdatePhrase(PhraseObject phrase)
        {
            DataManagerFactory.PhraseDataManager.Update(phrase);
        }

        private void ButtonMoveDown_Click(object sender, EventArgs e)
        {
            MoveSelectedPhraseDown();
        }

        private void ButtonMoveUp_Click(object sender, EventArgs e)
        {
            MoveSelectedPhraseUp();
        }

        /// <summary>
        /// Refuses to create a phrase when the combo is empty, or when its only item is the -1
        /// all-categories entry, because a new phrase needs a real category.
        /// </summary>
        private void ButtonNew_Click(object sender, EventArgs e)
        {
            if ((ctrl.cmbCategories.Items.Count == 0) ||
                (ctrl.cmbCategories.Items.Count == 1) && ((PhraseCategoryObject)ctrl.cmbCategories.Items[0]).PhraseCategoryId == -1)
            {
                System.Windows.Forms.MessageBox.Show("Der er ikke defineret nogle frasekategorier. Opret mindst én frasekategori før du definerer fraser.");
                return;
            }

            launchEditUIP(null, (PhraseCategoryObject)ctrl.cmbCategories.SelectedItem);
        }

        /// <summary>
        /// Switches only when the phrase's category differs from the current one and the current
        /// one is not the -1 all entry, so an all-categories view stays as it is. Setting
        /// SelectedItem fires the category handler, which reloads the list; an id with no match
        /// changes nothing.
        /// </summary>
        private void SelectCategory(int categoryId)
        {
            if (SelectedCategory.PhraseCategoryId != categoryId)
                if (SelectedCategory.PhraseCategoryId != -1)
                {
                    foreach (PhraseCategoryObject category in ctrl.cmbCategories.Items)
                    {
                        if (category.PhraseCategoryId == categoryId)
                        {
                            ctrl.cmbCategories.SelectedItem = category;
                            break;
                        }
                    }
                }
        }


        /// <summary>
        /// Persists the phrase passed as parameter to the database.
        /// </summary>
        /// <param name="phrase">Phrase to persist</param>
        private void SavePhrase(PhraseObject phrase)
        {
            DataManagerFactory.PhraseDataManager.Create(phrase);
        }

        private void ButtonOk_Click(object sender, EventArgs e)
        {
            ClosePhrasesUIP();
        }

        /// <summary>
        /// Exchanges the two phrases' SortOrder values; t holds the first phrase's old value.
        /// Example: 4 and 7 become 7 and 4. If both are 5, the first becomes 6 and the second 5, so
        /// the pair never ends up with equal values.
        /// </summary>
        private void SwapListViewItems(ListViewItem lvi1, ListViewItem lvi2)
        {
            PhraseObject jph1 = (PhraseObject)lvi1.Tag;
            PhraseObject jph2 = (PhraseObject)lvi2.Tag;
            int t = jph1.SortOrder;

            if (jph1.SortOrder == jph2.SortOrder)
            {
                // They are equal, increase the first by one
                jph1.SortOrder = jph2.SortOrder + 1;
            }
            else
            {
                jph1.SortOrder = jph2.SortOrder;
            }
            jph2.SortOrder = t;
        }

        /// <summary>
        /// Does nothing when nothing is selected or when the item is at index 0. Otherwise it swaps
        /// sort orders with the item above, saves both phrases, and reselects by PhraseId so the
        /// selection follows the phrase and not a list index.
        /// </summary>
        internal void MoveSelectedPhraseUp()
        {
            ListViewItem lvi = null;
            if (ctrl.ListViewPhrases.SelectedItems.Count > 0)
            {
                lvi = ctrl.ListViewPhrases.SelectedItems[0];
                int i = lvi.Index;
                if (lvi.Index == 0)
                    // It is at the top
                    return;
                int sp_phraseId_sel = ((PhraseObject)lvi.Tag).PhraseId;
                ListViewItem prev = ctrl.ListViewPhrases.Items[i - 1];
                this.SwapListViewItems(lvi, prev);
                UpdatePhrase(lvi);
                UpdatePhrase(prev);
                SelectPhrase(sp_phraseId_sel);
            }
        }

        /// <summary>
        /// Mirrors MoveSelectedPhraseUp with the item below. An item at index Count - 1 is already
        /// at the bottom.
        /// </summary>
        internal void MoveSelectedPhraseDown()
        {
            ListViewItem lvi = null;
            if (ctrl.ListViewPhrases.SelectedItems.Count > 0)
            {
                lvi = ctrl.ListViewPhrases.SelectedItems[0];
                int i = lvi.Index;
                if (lvi.Index >= ctrl.ListViewPhrases.Items.Count - 1)
                    // It is at the bottom
                    return;

                int sp_phraseId_sel = ((PhraseObject)lvi.Tag).PhraseId;
                ListViewItem next = ctrl.ListViewPhrases.Items[i + 1];
                this.SwapListViewItems(lvi, next);
                UpdatePhrase(lvi);
                UpdatePhrase(next);
                SelectPhrase(sp_phraseId_sel);
            }
        }

        /// <summary>
        /// Overload that persists the PhraseObject stored in a list item's Tag; the move methods
        /// rely on every Tag holding one.
        /// </summary>
        private void UpdatePhrase(ListViewItem lvi)
        {
            PhraseObject jph = (PhraseObject)lvi.Tag;
            DataManagerFactory.PhraseDataManager.Update(jph);
        }

        /// <summary>
        /// Clears the selection and then selects each item whose phrase has the given id; with
        /// unique ids, at most one item is selected.
        /// </summary>
        private void SelectPhrase(int phraseId)
        {
            ctrl.ListViewPhrases.SelectedItems.Clear();
            foreach (ListViewItem lvi in ctrl.ListViewPhrases.Items)
            {
                if (((PhraseObject)lvi.Tag).PhraseId == phraseId)
                {
                    lvi.Selected = true;
                }
            }
        }

        #endregion Internal methods

        #region Private methods for updating stuff displayed in this UIP

        /// <summary>
        /// Saves the combo's current value as the user's default category before completing.
        /// int.Parse throws if that value is not an integer string.
        /// </summary>
        private void ClosePhrasesUIP()
        {
            LoggedUserProfile.UserConfig.DefaultPhraseCategory = int.Parse(ctrl.cmbCategories.SelectedValue.ToString());
            OnFunctionCompletion(this, GenerateClosePhrasesUIPFunctionCompleteEventArgs(ctrl.ListViewPhrases.SelectedObjectsOfType<PhraseObject>().ToArray()));
        }

        /// <summary>
        /// Always reports Successful. When no phrases are given, neither "phrase" nor
        /// "assignCompletionStatus" is set. Example: texts A and B give "A", two newlines, then
        /// "B". The flag is true if any one phrase has AssignCompletionStatus set.
        /// </summary>
        internal static FunctionCompleteEventArgs GenerateClosePhrasesUIPFunctionCompleteEventArgs(PhraseObject[] phraseObjects)
        {
            FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs(enumFunctionCompletionStatus.Successful);
            if (phraseObjects.Length > 0)
            {
                // Concatenate the FinalSentences of the selected phrases.
                // If any of the phrases has AssignCompletionStatus true, then let the returncompletionstatus return true.
                bool assignCompletionStatus = false;
                for (int i = 0; i < phraseObjects.Length; i++)
                {
                    PhraseObject phrase = phraseObjects[i];
                    if (phrase.AssignCompletionStatus)
                        assignCompletionStatus = true;
                    if (fcea.ReturnValues.Contains("phrase"))
                        fcea.ReturnValues["phrase"] += Environment.NewLine + Environment.NewLine;
                    fcea.ReturnValues["phrase"] += phrase.PhraseText;
                }
                fcea.ReturnValues["assignCompletionStatus"] = assignCompletionStatus;
            }
            return fcea;
        }

        #endregion Private methods

        #region Internal methods
        
        /// <summary>
        /// Reloads the list, then works out the button states. Categories are recognised by their
        /// display text, not by id. A non-admin on "Fælles fraser" is never approved. A non-admin
        /// on "Alle" can still create, while Edit and Delete depend only on the selected phrases.
        /// Example: a non-admin on "Alle" with nothing selected gets Create enabled and Edit and
        /// Delete disabled.
        /// </summary>
        private void cmbCategories_SelectedIndexChanged(object sender, EventArgs e)
        {
            bool allCat = false;
            isApproved = true;

            LoadData(ctrl.cmbCategories.SelectedItem as PhraseCategoryObject);
            PhraseCategoryObject pco = ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;
            if (pco != null)
            {
                if (!IsCurrentUserAdmin() && pco.PhraseCategoryText.ToString() == "Fælles fraser")
                {
                    isApproved = false;
                }
                else
                {
                    if (!IsCurrentUserAdmin() && pco.PhraseCategoryText.ToString() == "Alle")
                    {
                        allCat = true;
                        isApproved = false;
                    }

                    foreach (ListViewItem lvi in ctrl.ListViewPhrases.SelectedItems)
                    {
                        PhraseObject jo = (PhraseObject)lvi.Tag;
                        // For a non-admin, each selected phrase must have a DentistId; the first
                        // one without it disables Edit and Delete for the whole selection.
                        if (IsCurrentUserAdmin() || (!IsCurrentUserAdmin() && jo.DentistId != null))
                        {
                            isApproved = true;
                        }
                        else
                        {
                            isApproved = false;
                            break; // Loop is not needed if 1 of the phrases isn't approved
                        }
                    }
                }
            }

            if (allCat)
            {
                buttonCreateNew.Enabled = true;
            }
            else
            {
                buttonCreateNew.Enabled = isApproved;
            }

            buttonEdit.Enabled = isApproved;
            buttonDelete.Enabled = isApproved;
        }


        /// <summary>
        /// Reloads on every text change, so each keystroke re-filters the list.
        /// </summary>
        private void txtSearch_TextChanged(object sender, EventArgs e)
        {
            LoadData(ctrl.cmbCategories.SelectedItem as PhraseCategoryObject);
        }

        /// <summary>
        /// Null when nothing is selected or when the selected item is not a PhraseCategoryObject.
        /// </summary>
        public PhraseCategoryObject SelectedCategory
        {
            get
            {
                return ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;
            }
        }

        /// <summary>
        /// Returns false for null or the -1 all entry. A dentist may reorder in any concrete
        /// category. A student may reorder only in a private category whose DentistId is their own
        /// user id. Every other user gets false, including an admin who is neither a dentist nor a
        /// student.
        /// </summary>
        private bool CanChangeItems(PhraseCategoryObject pco)
        {

            if (pco != null && pco.PhraseCategoryId != -1)
            {
                if (IsCurrentUserDentist())
                    //If the user is a dentist, no more checking
                    return true;

                if (IsCurrentUserStudent())
                {
                    // Is a student, only phrases of the right 'type' should be visible
                    if (pco.DentistId != null)
                    {
                        // It is a private category
                        if (pco.DentistId.Value == LoggedUserProfile.UserId)
                            // Personal, and it is this user who owns it
                            return true;
                    }
                }
            }

            return false;
        }

        #endregion

        /// <summary>
        /// Does nothing when the selection is empty, so the disabled state set by LoadData remains.
        /// When no category is selected, the loop leaves isApproved true.
        /// </summary>
        private void ListViewPhrases_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (ctrl.ListViewPhrases.SelectedItems.Count > 0)
            {
                PhraseCategoryObject pco = ctrl.cmbCategories.SelectedItem as PhraseCategoryObject;
                isApproved = true;
                foreach (ListViewItem lvi in ctrl.ListViewPhrases.SelectedItems)
                {
                    PhraseObject jo = (PhraseObject)lvi.Tag;
                    if (pco != null)
                    {
                        if (IsCurrentUserAdmin() || (!IsCurrentUserAdmin() && jo.DentistId != null))
                        {
                            isApproved = true;
                        }
                        else
                        {
                            isApproved = false;
                            break; // Loop is not needed if 1 of the phrases isn't approved
                        }
                    }
                }
                buttonEdit.Enabled = isApproved;
                buttonDelete.Enabled = isApproved;
            }
        }

        private void ListViewPhrases_KeyUp(object sender, KeyEventArgs e)
        {
            // F5 in the list runs the same full refresh as the menu command.
            if (e.KeyCode == Keys.F5)
                ButtonRefresh_Click(null, null);
        }

        /// <summary>
        /// Detaches the two handlers that LoadCategoriesComboBox and LoadData re-add, before the
        /// base class disposes.
        /// </summary>
        public override void Dispose(bool disposing)
        {
            // Remove our eventhandlers
            ctrl.ListViewPhrases.SelectedIndexChanged -= ListViewPhrases_SelectedIndexChanged; 
            ctrl.cmbCategories.SelectedIndexChanged -= cmbCategories_SelectedIndexChanged; 

            base.Dispose(disposing);
        }

        public override System.Drawing.Size MaximumSize
        {
            get
            {
                // 9999 by 9999 leaves the UIP's size effectively unbounded.
                return new System.Drawing.Size(9999, 9999);
            }
        }

    }

    /// <summary>
    /// Fills each list row from its PhraseObject Tag, column by column, matching columns by header
    /// text compared in lower case.
    /// </summary>
    public class PhrasesViewFormat : ListViewFormat
    {
        public override void Populate(CleverListViewItem CLVI)
        {
            PhraseObject ph = (PhraseObject)CLVI.Tag;
            List<string> textList = new List<string>();
            List<object> sortList = new List<object>();
            foreach (ColumnHeader ch in this.ListView.Columns)
            {
                string chText = ch.Text.ToLower();

                if (chText == "frase")
                {
                    textList.Add(ph.PhraseText);
                    // The sort key zero-pads the category id and the sort order to three digits,
                    // so category 4 with order 12 gives "004:012". String sorting then groups rows
                    // by category and orders them within it. Values of 1000 or more get four
                    // digits and no longer compare in numeric order as strings.
                    sortList.Add(ph.PhraseCategoryId.ToString("000") + ":" + ph.SortOrder.ToString("000"));
                }
                else
                {
                    // Any column whose header is not "frase" shows "?" and sorts on "?".
                    textList.Add("?");
                    sortList.Add("?");
                }
            }
            CLVI.Populate(textList, sortList);
        }

    }
}
