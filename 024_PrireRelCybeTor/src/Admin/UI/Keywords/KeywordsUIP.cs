/*
 * Screen for administering keywords and the items under each keyword. startFunction builds the
 * ctrlKeywords control, wires its events to the handlers here, loads the keyword list and then
 * hooks the selection events. Three pieces of state are shared by the handlers. The keywords list
 * is kept in the same order as the combo box, so handlers index it with
 * comboBoxKeywords.SelectedIndex. currentEditingKeyword is the keyword that a save writes to.
 * currentEditingItem is the item being edited, and a null value makes the next save add a new
 * item. Each change goes through KeywordDataManager, and most are followed by loadData, which
 * rebuilds the combo box.
 */
using PrireRel.CybeTor.Framework;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using System;
using System.Collections.Generic;
using System.Windows.Forms;


namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    /// <summary>
    /// Administration of keywords and their items.
    /// </summary>
    public class KeywordsUIP : ToolContextUIPBase
    {
        #region declarations

        #region constants

        /// <summary>
        /// Keyword id that can be neither deleted nor renamed. It is matched with
        /// standardStringComparer, so the case of the letters does not matter.
        /// </summary>
        const string CONST_KEYWORD_SYSTEM_CONFIG = "systemConfig";

        /// <summary>
        /// When the selected keyword matches this id (ignoring case), the hour calculator button is
        /// shown and the value box becomes read-only. Values for this keyword are then entered
        /// through the calculator.
        /// </summary>
        const string CONST_KEYWORD_PREFERRED_TIME = "preferredTime";

        /// <summary>
        /// Danish messages shown when the rename and delete checks below refuse an action.
        /// </summary>
        const string CONST_MSG_KEYWORD_IS_LOCKED_FOR_RENAME = "Dette nøgleord kan ikke omdøbes.";

        const string CONST_MSG_KEYWORD_IS_LOCKED_FOR_DELETE = "Dette nøgleord kan ikke slettes.";

        const string CONST_MSG_KEYWORDITEM_IS_LOCKED_FOR_DELETE = "Denne nøgleords værdi kan ikke slettes.";

        #endregion

        /// <summary>
        /// Reference to the highest level ustercontrol in this UIP
        /// </summary>
        ctrlKeywords ctrl;

        /// <summary>
        /// Used in the loadData function and other places to store the list of
        /// keywords - which are usually visible in the select widget.
        /// </summary>
        private List<Keyword> keywords;


        #region current editing
        /// <summary>
        /// Set by the EditValue delegate to a reference to the KeywordItem 
        /// instance being edited.
        /// </summary>
        private KeywordItem currentEditingItem;

        /// <summary>
        /// Set by EditKeyword to a reference to the Keyword instance being
        /// edited. 
        /// </summary>
        private Keyword currentEditingKeyword;
        #endregion

        #endregion


        #region constructor

        public KeywordsUIP()
        {
            FunctionID = "F13200";
            FunctionName = "Adminstration keywords";
            setWrappingContext(enumUIPContext.Tool);
        }

        #endregion


        #region properties

        /// <summary>
        /// Overrides default behavior since the standard buttons are next/prev/cancel we don't want them. Makes certain the panels gets all of the room in the form.
        /// </summary>
        public override bool ShowButtonsPanel
        {
            get { return false; }
        }
        #endregion

        #region eventhandlers

        /// <summary>
        /// Runs when the keyword selection changes, and it is also run once by hand at the end of
        /// startFunction. It does not fill the item list; it selects the first row if the list
        /// already has rows.
        /// </summary>
        private void comboBoxKeywords_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Select the first item, or clear the items
            if (ctrl.listViewKeywords.Items.Count > 0)
            {
                ctrl.listViewKeywords.Items[0].Selected = true;
            }
            else
            {
                // The list is empty, so no selection change will occur. The list handler is called
                // directly instead, so that currentEditingItem is reset and the input panel is
                // disabled.
                ctrl.listViewKeywords.Items.Clear();
                this.listViewKeywords_SelectedIndexChanged(null, null);
            }           

            //Check to see if preferred time
            ctrl.buttonHourCalculator.Visible = ctrl.comboBoxKeywords.Text.Equals(CONST_KEYWORD_PREFERRED_TIME, standardStringComparer);
            // The value box is read-only exactly when the calculator is visible, so values for
            // preferredTime come only from the calculator.
            ctrl.textBoxValue.ReadOnly = ctrl.buttonHourCalculator.Visible;               
        }

        /// <summary>
        /// With no row selected, the current item is forgotten and the input fields are disabled.
        /// Selecting a row only enables the fields. currentEditingItem is set by ctrl_EditValue,
        /// not here.
        /// </summary>
        private void listViewKeywords_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (ctrl.listViewKeywords.SelectedItems.Count == 0)
            {
                currentEditingItem = null;
                DisableInputKeywordItemPanel();
                return;
            }
            else
            {
                EnableInputKeywordItemPanel();
            }
        }

        /// <summary>
        /// Asks the framework to launch function F13292 and registers hourCalculatorReturnDelegate
        /// as its callback.
        /// </summary>
        private void buttonHourCalculator_Click(object sender, EventArgs e)
        {
            // Request the hour calculator
            LaunchFunctionEventAgrs lfea =
                new LaunchFunctionEventAgrs("F13292", true, new Framework.Delegates.UIPCallBackDelegate(hourCalculatorReturnDelegate));
            int min;

            // The current value is passed as "value" only if it parses as an integer. For example,
            // "90" sends 90, while an empty or non-numeric box sends no argument.
            if (int.TryParse(ctrl.textBoxValue.Text, out min))
            {
                lfea.FuncArgs.Add("value", min);
            }

            OnFunctionLaunchRequest(this, lfea);
        }

        /// <summary>
        /// Callback from the calculator function. Only a Successful completion copies the returned
        /// "value" into the value box as a number of minutes. Any other status leaves the box
        /// unchanged.
        /// </summary>
        private void hourCalculatorReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                int minutes = (int)fcea.ReturnValues["value"];

                ctrl.textBoxValue.Text = Convert.ToString(minutes);
            }
        }

        #endregion


        #region public members
        /// <summary>
        /// Order matters here. The control stays disabled until loadData's finally block enables
        /// it. The combo box and list view handlers are attached only after loadData, so selecting
        /// an item during the initial load does not run them. The combo handler is then called once
        /// by hand.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new ctrlKeywords();
            ctrl.Enabled = false;

            MainControl = ctrl;

            ctrl.AddKeyword += new System.EventHandler(this.ctrl_AddKeyword);
            ctrl.EditKeyword += new System.EventHandler(this.ctrl_EditKeyword);
            ctrl.DeleteKeyword += new System.EventHandler(this.ctrl_DeleteKeyword);
            ctrl.SaveValue += new System.EventHandler(this.ctrl_SaveValue);
            ctrl.AddValue += new System.EventHandler(this.ctrl_AddValue);
            ctrl.EditValue += new System.EventHandler(this.ctrl_EditValue);
            ctrl.DeleteValue += new System.EventHandler(this.ctrl_DeleteValue);
            ctrl.ActivateValue += new System.EventHandler(this.ctrl_ActivateValue);
            ctrl.RenameKeyword += new System.EventHandler(this.ctrl_RenameKeyword);

            // Every content change in the watched controls marks the function dirty and recomputes
            // validity.
            ctrl.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);

            loadData();

            this.ctrl.buttonHourCalculator.Click += new EventHandler(buttonHourCalculator_Click);
            this.ctrl.comboBoxKeywords.SelectedIndexChanged += new EventHandler(this.comboBoxKeywords_SelectedIndexChanged);
            this.ctrl.listViewKeywords.SelectedIndexChanged += new EventHandler(this.listViewKeywords_SelectedIndexChanged);

            comboBoxKeywords_SelectedIndexChanged(null, null);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            IsDirty = true;

            // IsValidated copies the validator's current verdict, so it can move back to false
            // after an earlier valid state.
            if (ctrl.guiValidator1.IsValid(false))
            {
                IsValidated = true;
            }
            else
            {
                IsValidated = false;
            }
        }

        public override void startFunction()
        {
            // Relay function call
            startFunction(null);
        }

        /// <summary>
        /// Rebuilds the keywords list from the data manager, sorts it with KeywordComparer and
        /// refills the combo box with each KeywordId in the same order. Index i in the combo box is
        /// therefore keywords[i]. It then tries to restore the previous selection. ctrl is enabled
        /// in the finally block, even if the refill throws.
        /// </summary>
        private void loadData()
        {
            this.keywords = new List<Keyword>();
            this.keywords.AddRange(DataManagerFactory.KeywordDataManager);
            try
            {
                String name = "";
                int selectedIndex = -1;
                // The previous selection is remembered both by its text and by its index. An empty
                // name and an index of -1 mean that nothing was selected.
                if (ctrl.comboBoxKeywords.SelectedIndex > -1)
                {
                    name = ctrl.comboBoxKeywords.Text;
                    selectedIndex = ctrl.comboBoxKeywords.SelectedIndex;
                }

                this.keywords.Sort(new KeywordComparer());

                // BeginUpdate and EndUpdate stop the combo box from redrawing while it is cleared
                // and refilled.
                ctrl.comboBoxKeywords.BeginUpdate();
                ctrl.comboBoxKeywords.SuspendLayout();

                ctrl.comboBoxKeywords.Items.Clear();

                foreach (Keyword k in this.keywords)
                {
                    ctrl.comboBoxKeywords.Items.Add(k.KeywordId);
                }

                // If the old name still exists, its new position is selected. Otherwise the entry
                // one above the old index is chosen, which is the usual case after a delete.
                if (selectedIndex != -1)
                {
                    int i = ctrl.comboBoxKeywords.FindStringExact(name, 0);
                    if (i >= 0)
                    {
                        ctrl.comboBoxKeywords.SelectedIndex = i;
                    }
                    else
                    {
                        // Example: "foo" was at index 3 and has been deleted, so index 2 is
                        // selected. If the old index was 0, index 0 is selected.
                        ctrl.comboBoxKeywords.SelectedIndex = selectedIndex < 1 ? 0 : selectedIndex - 1;
                    }
                }
                else if (ctrl.comboBoxKeywords.Items.Count > 0)
                {
                    // With no previous selection, the first keyword is selected whenever the list
                    // is non-empty. An empty list leaves SelectedIndex at -1.
                    ctrl.comboBoxKeywords.SelectedIndex = 0;
                }
                ctrl.comboBoxKeywords.ResumeLayout();
                ctrl.comboBoxKeywords.EndUpdate();
            }

            finally
            {
                ctrl.Enabled = true;
            }
        }

        #endregion

        #region eventhandlers from usercontrol "ctrlKeywords"

        /// <summary>
        /// Set to the id of the keyword last created by ctrl_AddKeyword.
        /// </summary>
        string createdKeywordId = null;

        /// <summary>
        /// Prompts for a new keyword id. On OK it creates the keyword with one default item.
        /// Whatever the dialog result, it then reloads the list and tries to select the text that
        /// was typed.
        /// </summary>
        private void ctrl_AddKeyword(object sender, EventArgs e)
        {
            InputBox box = new InputBox("Nyt keyword", "");
            if (box.ShowDialog(this.ctrl.FindForm()) == DialogResult.OK)
            {
                Keyword kw = new Keyword();
                kw.KeywordId = box.Value;
                createdKeywordId = box.Value;

                // The new keyword gets one default item, "Ny" with SortNo 999. This matches the
                // rule in ctrl_DeleteValue that every keyword keeps at least one item.
                KeywordItem kwi = new KeywordItem();
                kwi.Text = "Ny";
                kwi.Value = "Ny";
                kwi.SortNo = 999;
                List<KeywordItem> items = new List<KeywordItem>();
                items.Add(kwi);
                kw.Items = items;
                DataManagerFactory.KeywordDataManager.CreateKeyword(kw);
            }
            // Read before Dispose. After Cancel this is whatever text was left in the box, and the
            // selection attempt below still runs.
            string keywordtobeSelected = box.Value;
            box.Dispose();
            this.loadData();
            // Any exception raised while selecting the typed name is ignored. The reload has
            // already finished by this point.
            try
            {
                ctrl.comboBoxKeywords.SelectedItem = keywordtobeSelected;
            }
            catch
            {
                ;
            }
        }

        /// <summary>
        /// Save the data about the current keyword item to the database.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_SaveValue(object sender, EventArgs e)
        {
            // Before this runs, currentEditingKeyword must have been set by ctrl_EditKeyword,
            // ctrl_DeleteValue or ctrl_DeleteKeyword. The duplicate check uses string.Equals,
            // which compares ordinally and is case-sensitive, so "Ny" and "ny" count as different
            // texts.
            if (currentEditingItem == null)
            {
                // Item does NOT exist => we are ADDING one
                foreach (KeywordItem item in currentEditingKeyword.Items)
                {
                    if (ctrl.textBoxText.Text.Equals(item.Text))
                    {
                        MessageBox.Show("Kan ikke gemme. Der findes allerede en linie med samme tekst.");
                        return;
                    }
                }
                // The new item is added to the keyword's own Items list, so the keyword object
                // held in keywords changes before it is saved.
                List<KeywordItem> items = currentEditingKeyword.Items;
                KeywordItem kw = new KeywordItem();
                kw.Text = ctrl.textBoxText.Text;
                kw.Value = ctrl.textBoxValue.Text;
                // The sort order box must contain an integer. int.Parse throws on an empty or
                // non-numeric text, and nothing is saved in that case.
                kw.SortNo = int.Parse(ctrl.textBoxSortOrder.Text);
                items.Add(kw);
            }
            else
            {
                // Item exists => we are EDITING
                KeywordItem modItem = currentEditingItem;
                // Check that no other item has the same text
                foreach (KeywordItem item in currentEditingKeyword.Items)
                {
                    // The edited item is excluded from the check by reference, so saving it with
                    // its unchanged text is allowed.
                    if (ctrl.textBoxText.Text.Equals(item.Text) && item != modItem)
                    {
                        MessageBox.Show("Kan ikke gemme. Der findes allerede en linie med samme tekst.");
                        return;
                    }
                }

                modItem.Text = ctrl.textBoxText.Text;
                modItem.Value = ctrl.textBoxValue.Text;
                modItem.SortNo = int.Parse(ctrl.textBoxSortOrder.Text);
            }
            // The whole keyword is saved, including all of its items, and the combo box is then
            // rebuilt through loadData.
            DataManagerFactory.KeywordDataManager.SaveKeyword(currentEditingKeyword);
            this.loadData();
        }

        /// <summary>
        /// Prepare for adding a new keyword item
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_AddValue(object sender, EventArgs e)
        {
            // Prepares a new item. currentEditingItem is set to null, so the next save adds an
            // item instead of editing one. The fields are filled with the same defaults a new
            // keyword gets.
            this.ctrl.listViewKeywords.SelectedItems.Clear();
            currentEditingItem = null;
            ctrl.textBoxText.Text = "Ny";
            ctrl.textBoxValue.Text = "Ny";
            ctrl.textBoxSortOrder.Text = "999";
            // This must come after the selection is cleared. Deselecting can run
            // listViewKeywords_SelectedIndexChanged, which disables these fields.
            this.EnableInputKeywordItemPanel();
        }

        /// <summary>
        /// Enable the inputpanel for Keyword Items
        /// </summary>
        private void EnableInputKeywordItemPanel()
        {
            ctrl.textBoxSortOrder.Enabled = true;
            ctrl.textBoxText.Enabled = true;
            ctrl.textBoxValue.Enabled = true;
            // The value box stays read-only while the hour calculator is shown, even though the
            // panel is enabled.
            ctrl.textBoxValue.ReadOnly = ctrl.buttonHourCalculator.Visible;
            ctrl.buttonHourCalculator.Enabled = true;
        }

        private void DisableInputKeywordItemPanel()
        {
            ctrl.textBoxSortOrder.Enabled = false;
            ctrl.textBoxText.Enabled = false;
            ctrl.textBoxValue.Enabled = false;
            ctrl.textBoxValue.ReadOnly = ctrl.buttonHourCalculator.Visible;
            ctrl.buttonHourCalculator.Enabled = false;
        }

        /// <summary>
        /// Only the systemConfig keyword is refused, and the match ignores case.
        /// </summary>
        private bool isKeywordDeleteAllowed(Keyword keyword)
        {
            // By this little function we can control which keywords 
            // can be deleted. Currently we do not allow for the 
            // "systemConfig" keyword to be deleted. 
            // This function can be enhanced later, to perform some other checks
            // as well.  And it is only used at one place
            if (keyword.KeywordId.Equals(CONST_KEYWORD_SYSTEM_CONFIG, standardStringComparer))
            {
                return false;
            }
            return true;
        }

        private bool isKeywordRenameAllowed(Keyword keyword)
        {
            // Here is a list of keyword that we do not allow to rename.
            // This function is only used at one place
            if (keyword.KeywordId.Equals(CONST_KEYWORD_SYSTEM_CONFIG, standardStringComparer))
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// Items are locked by their Text, not their Value. These three texts are also locked for
        /// editing by isKeywordItemEditAllowed.
        /// </summary>
        private bool isKeywordItemDeleteAllowed(KeywordItem keywordItem)
        {
            // Here is  list of keywordItems that we do not allow to delete
            // This function is only used at one place.
            if (
                keywordItem.Text.Equals("useClinicIdForSCOR", standardStringComparer) ||
                keywordItem.Text.Equals("useSchoolDistrictForSCOR", standardStringComparer) ||
                keywordItem.Text.Equals("useSchoolCodeForSCOR", standardStringComparer)
            )
            {
                return false;
            }
            return true;
        }

        private bool isKeywordItemEditAllowed(KeywordItem keywordItem)
        {
            // Here is  list of keywordItems that we do not allow to edit
            // This function is only used at one place.
            if (
                keywordItem.Text.Equals("useClinicIdForSCOR", standardStringComparer) ||
                keywordItem.Text.Equals("useSchoolDistrictForSCOR", standardStringComparer) ||
                keywordItem.Text.Equals("useSchoolCodeForSCOR", standardStringComparer)
            )
            {
                return false;
            }
            return true;
        }

        private void setTextBoxReadOnly(System.Windows.Forms.TextBox tb, bool isReadOnly)
        {
            tb.ReadOnly = isReadOnly;
        }

        /// <summary>
        /// Launch the edit mode - e.g present the selected keyword item in 
        /// an editable panel.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_EditValue(object sender, EventArgs e)
        {
            // With no row selected, the fields are blanked and unlocked. currentEditingItem is not
            // changed here.
            if (ctrl.listViewKeywords.SelectedItems.Count == 0)
            {
                ctrl.textBoxText.Text = "";
                ctrl.textBoxValue.Text = "";
                ctrl.textBoxSortOrder.Text = "";
                setTextBoxReadOnly(ctrl.textBoxSortOrder, false);
                setTextBoxReadOnly(ctrl.textBoxValue, false);
                setTextBoxReadOnly(ctrl.textBoxText, false);
                return;
            }
            ListViewItem item = ctrl.listViewKeywords.SelectedItems[0];
            // The Tag holds the KeywordItem stored by ctrl_EditKeyword. The sub-items are in the
            // order Text, Value, SortNo, as that method builds them.
            currentEditingItem = (KeywordItem)item.Tag;
            String keywordText = item.SubItems[1].Text;
            // Normalises line breaks. "\r\n" is first reduced to "\n" so it is not doubled.
            // Example: both "a\r\nb" and "a\nb" become "a", Environment.NewLine, "b".
            if (keywordText != null) keywordText = keywordText.Replace("\r\n", "\n").Replace("\n", Environment.NewLine);
            ctrl.textBoxText.Text = System.Convert.ToString(item.SubItems[0].Text);
            ctrl.textBoxValue.Text = keywordText;
            ctrl.textBoxSortOrder.Text = System.Convert.ToString(item.SubItems[2].Text);

            // A locked item makes all three boxes read-only. For the value box, this replaces the
            // read-only state set from the calculator's visibility.
            bool readOnly = !isKeywordItemEditAllowed(currentEditingItem);
            setTextBoxReadOnly(ctrl.textBoxText, readOnly);
            setTextBoxReadOnly(ctrl.textBoxValue, readOnly);
            setTextBoxReadOnly(ctrl.textBoxSortOrder, readOnly);
        }

        /// <summary>
        /// Performs the "Activate" action on a keyword item. Currently does nothing.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_ActivateValue(object sender, EventArgs e)
        {
        }


        /// <summary>
        /// Rename the current keyword
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_RenameKeyword(object sender, EventArgs e)
        {
            // Expects a keyword to be selected, because the keywords list is indexed with the
            // combo box index.
            Keyword keyword = keywords[ctrl.comboBoxKeywords.SelectedIndex];

            if (!isKeywordRenameAllowed(keyword))
            {
                MessageBox.Show(MainControl, CONST_MSG_KEYWORD_IS_LOCKED_FOR_RENAME, "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            InputBox box = new InputBox("Omdøb nøgleord", keyword.KeywordId);

            if (box.ShowDialog(ctrl) == DialogResult.OK)
            {
                // A false result leads to the message that the name was already in use, and the
                // list is not reloaded.
                if (DataManagerFactory.KeywordDataManager.RenameKeyword(keyword, box.Value))
                {
                    // The list is reloaded first, so that the new name is in the combo box before
                    // it is selected.
                    this.loadData();
                    box.Dispose();
                    ctrl.comboBoxKeywords.SelectedItem = box.Value;
                }
                else
                {
                    MessageBox.Show(MainControl, "Navnet var allerede i brug.", "Problem", MessageBoxButtons.OK);
                }
            }
        }

        #region deletion
        /// <summary>
        /// Delete the keyworditem highlighted in the listview.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_DeleteValue(object sender, EventArgs e)
        {
            // Refuses locked items, refuses to remove a keyword's last item, and asks for
            // confirmation before deleting.
            if (ctrl.listViewKeywords.SelectedItems.Count == 0) return;

            currentEditingKeyword = keywords[ctrl.comboBoxKeywords.SelectedIndex];
            currentEditingItem = (KeywordItem)ctrl.listViewKeywords.SelectedItems[0].Tag;

            if (!isKeywordItemDeleteAllowed(currentEditingItem))
            {
                MessageBox.Show(MainControl, CONST_MSG_KEYWORDITEM_IS_LOCKED_FOR_DELETE, "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }

            // Example: a keyword with one item only shows the message. A keyword with two items
            // allows the delete and keeps one.
            if (currentEditingKeyword.Items.Count > 1)
            {
                if (MessageBox.Show(MainControl, "Er du sikker på du vil slette den valgte nøgleords værdi?", "Bekræft nøgleords værdi sletning", MessageBoxButtons.YesNo) != DialogResult.Yes)
                    return;
                currentEditingKeyword.Items.Remove(currentEditingItem);
                DataManagerFactory.KeywordDataManager.SaveKeyword(currentEditingKeyword);
                // The row is removed directly from the list view, without calling loadData. The
                // combo box selection and the other rows stay as they are.
                ctrl.listViewKeywords.SelectedItems[0].Remove();
            }
            else
            {
                MessageBox.Show(MainControl, "Der skal være mindst ét nøgleordselement for hver nøgleord. Handlingen annulleres.", "Sletning af nøgleords-element", MessageBoxButtons.OK);
            }
        }

        /// <summary>
        /// Populate the keyword item list from the selected keyword.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_EditKeyword(object sender, EventArgs e)
        {
            // Sets currentEditingKeyword from the selected combo index and rebuilds the item rows.
            // Each row's Tag holds its KeywordItem, which ctrl_EditValue and ctrl_DeleteValue read
            // back.
            currentEditingKeyword = keywords[ctrl.comboBoxKeywords.SelectedIndex];
            ctrl.listViewKeywords.Items.Clear();
            foreach (KeywordItem ki in currentEditingKeyword.Items)
            {
                // The columns are Text, Value and SortNo. The concatenation turns the number into
                // text, for example 999 becomes "999".
                ListViewItem lvi = new ListViewItem(new String[] { ki.Text, ki.Value, "" + ki.SortNo });
                lvi.Tag = ki;
                ctrl.listViewKeywords.Items.Add(lvi);
            }
        }

        /// <summary>
        /// Delete the current select Keyword from the listbox
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void ctrl_DeleteKeyword(object sender, EventArgs e)
        {
            // Returns without doing anything when no keyword is selected.
            if (ctrl.comboBoxKeywords.SelectedIndex < 0)
            {
                return;
            }
            currentEditingKeyword = keywords[ctrl.comboBoxKeywords.SelectedIndex];
            if (!isKeywordDeleteAllowed(currentEditingKeyword))
            {
                MessageBox.Show(MainControl, CONST_MSG_KEYWORD_IS_LOCKED_FOR_DELETE, "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            if (MessageBox.Show(MainControl, "Er du sikker på du vil slette det valgte nøgleord?", "Bekræft nøgleords-sletning", MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                // The keyword is removed by its id. loadData then selects the entry above the
                // deleted one.
                DataManagerFactory.KeywordDataManager.RemoveKeyword(currentEditingKeyword.KeywordId);
                this.loadData();
            }
        }

        #endregion

        #endregion

        /// <summary>
        /// Culture-aware, case-insensitive comparison used for the keyword and item names checked
        /// in this class. With it, "SystemConfig" also matches systemConfig.
        /// </summary>
        private static StringComparison standardStringComparer = StringComparison.CurrentCultureIgnoreCase;
    }
}
