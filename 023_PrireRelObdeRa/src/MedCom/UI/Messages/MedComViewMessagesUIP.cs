/*
 * Shows a filterable list of MedCom messages, either across all persons or limited to one person
 * passed in as IPerson. From the list the user can open, reply to, mark, delete or create
 * messages, open the matching child or parent record, or create journals. startFunction builds the
 * control, sets default filters through setShow, fills the message-type combo, ties each show menu
 * item to its twin checkbox through Tag, hooks events, and then loads the list once with
 * RefreshData. Every filter change, whether from the combo, the date picker, a checkbox or its
 * menu twin, ends in RefreshData, which turns the control state into a filter list for the MedCom
 * data manager. Opening, replying and journal creation are passed on as function launch requests
 * carrying their arguments.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Framework;
using TmcMessage = PrireRel.General.MedCom.MedComMessageObject;

namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    public class MedComViewMessagesUIP : BaseUIP
	{
        /// <summary>
        /// Created anew by each startFunction call and read by every handler, so no handler may run
        /// before startFunction has set it.
        /// </summary>
        private MedComViewMessagesControl ctrl;
        /// <summary>
        /// Set only from a non-null "IPerson" function argument. While it is null, RefreshData adds
        /// no CPR filter, setShow picks the one-month unread-incoming defaults, and new messages
        /// are launched without a person.
        /// </summary>
        private Interfaces.IPerson person;

        public MedComViewMessagesUIP() : base ()
		{
            this.FunctionID = "F80010";
            this.FunctionName = "Beskeder";
		}

        public override void startFunction()
		{
            // Delegates with no arguments, so person is not set and the view starts in the
            // all-persons mode.
            startFunction(null);
        }
        
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new MedComViewMessagesControl();
            MainControl = ctrl;

            // All three checks must pass before the cast. A null args, a missing key or a null
            // value leaves person unchanged.
            if (args != null && args.Contains("IPerson") && args["IPerson"] != null)
            {
                person = (Interfaces.IPerson)args["IPerson"];
            }

            // Runs before the date picker and combo events are hooked below, so setting the
            // defaults triggers no RefreshData. That matters because RefreshData reads the combo's
            // selected value, and the combo has no data source yet.
            setShow(person);

            //MedCom Types
            ctrl.comboBoxShowOnlyMsgType.ValueMember = "Id";
            ctrl.comboBoxShowOnlyMsgType.DisplayMember = "Text";
            // Each entry supplies Id for ValueMember and Text for DisplayMember. RefreshData reads
            // the selected Id, and "All" is the only Id that adds no type filter, so the list
            // starts unfiltered by type.
            ctrl.comboBoxShowOnlyMsgType.DataSource = new List<object>
            {
                new
                {
                    Id = "All",
                    Text = "Alle beskeder"
                },
                new
                {
                    Id = "XDIS91",
                    Text = PrireRel.General.MedCom.MedComMessageType.GetNameFromType("XDIS91")
                },
                new
                {
                    Id = "XDIS32",
                    Text = PrireRel.General.MedCom.MedComMessageType.GetNameFromType("XDIS32")
                },
                new
                {
                    Id = "XREF01",
                    Text = PrireRel.General.MedCom.MedComMessageType.GetNameFromType("XREF01")
                },
                new
                {
                    Id = "XDIS01",
                    Text = PrireRel.General.MedCom.MedComMessageType.GetNameFromType("XDIS01")
                }
            };

            // Setup menu controls.
            ctrl.menuItemShowIncoming.Tag = ctrl.checkBoxShowIncoming;
            // The Tag of each show menu item holds its twin checkbox. menuItemShow_Click casts Tag
            // to CheckBox, so any menu item wired to that handler needs its Tag set here.
            ctrl.menuItemShowOutgoing.Tag = ctrl.checkBoxShowOutgoing;
            ctrl.menuItemShowRead.Tag = ctrl.checkBoxShowRead;
            ctrl.menuItemShowUnread.Tag = ctrl.checkBoxShowUnread;
            ctrl.menuItemShowOnlyWithoutReceipt.Tag = ctrl.checkBoxShowOnlyWithoutReceipt;
            ctrl.menuItemShowUnread.Tag = ctrl.checkBoxShowUnread;

            // Hook events
            ctrl.menuItemShowUnread.Click += new System.EventHandler(this.menuItemShow_Click);
            ctrl.menuItemShowRead.Click += new System.EventHandler(this.menuItemShow_Click);
            ctrl.dateTimePickerFromDate.ValueChanged += new System.EventHandler(this.dateTimePickerFromDate_ValueChanged);
            ctrl.contextMenuMessages.Popup += new System.EventHandler(this.contextMenuMessages_Popup);
            ctrl.menuItemCreate.Click += new System.EventHandler(this.menuItemCreate_Click);
            ctrl.buttonCreate.Click += new System.EventHandler(this.buttonCreate_Click);
            ctrl.listViewMessages.ItemActivate += new System.EventHandler(this.listViewMessages_ItemActivate);
            ctrl.menuItemOpen.Click += new System.EventHandler(this.menuItemOpen_Click);
            ctrl.menuItemPrintList.Click += new System.EventHandler(this.menuItemPrintList_Click);
            ctrl.menuItemShowErrorText.Click += new System.EventHandler(this.menuItemShowErrorText_Click);
            ctrl.menuItemShowIncoming.Click += new System.EventHandler(this.menuItemShow_Click);
            ctrl.menuItemShowOutgoing.Click += new System.EventHandler(this.menuItemShow_Click);
            ctrl.menuItemShowOnlyWithoutReceipt.Click += new System.EventHandler(this.menuItemShow_Click);
            ctrl.menuItemOpenChild.Click += new System.EventHandler(this.menuItemOpenChild_Click);
            ctrl.menuItemReply.Click += new System.EventHandler(menuItemReply_Click);
            ctrl.menuItemMarkAsRead.Click += new System.EventHandler(menuItemMarkAsRead_Click);
            ctrl.menuItemMarkAsUnread.Click += new System.EventHandler(menuItemMarkAsUnread_Click);
                                    
            // The list format decides how each message object is shown as a row.
            ctrl.listViewMessages.ListViewFormat = new MedComViewMessagesListViewFormat();
            ctrl.listViewMessages.KeyDown += new KeyEventHandler(listViewMessages_KeyDown);
            ctrl.listViewMessages.EnableSearch = true;
            // Keeps the journal button and menu item in step with the current selection.
            ctrl.listViewMessages.ItemSelectionChanged += listviewMessages_SelectionChanged;
            ctrl.Load += ctrl_Load;
            // Hooked after the DataSource assignment, so the initial binding does not trigger a
            // refresh.
            ctrl.comboBoxShowOnlyMsgType.SelectedIndexChanged += new System.EventHandler(comboBoxShowOnly_SelectedIndexChanged);
            ctrl.buttonCreateJournal.Click += new System.EventHandler(this.buttonAutoopretJournal_Click);
            ctrl.menuItemCreateJournal.Click += new System.EventHandler(this.buttonAutoopretJournal_Click);
            ctrl.contextMenuMessages.Collapse += contextMenuMessages_Collapse;
            // The delete controls are wired and shown only for users who hold this role. For other
            // users the delete handlers are never attached.
            if (PrireRel.Framework.Statics.TMCUser.Roles.Contains("SUND_Delete_Sensitive_data"))
            {
                ctrl.listViewMessages.SelectedIndexChanged += ListViewMessages_SelectedIndexChanged;
                ctrl.buttonDeleteMessage.Click += ButtonDeleteMessage_Click;
                ctrl.menuItemDelete.Click += ButtonDeleteMessage_Click;
                ctrl.buttonDeleteMessage.Visible = true;
                ctrl.menuItemDelete.Visible = true;
                // Nothing is selected yet, so this starts both delete controls disabled.
                UpdateButtons();
            }
            
            // The one startup load of the list. It runs after all hooks are in place, so every
            // later filter change refreshes the same DataList.
            RefreshData();
            ctrl.Enabled = true;
        }

        private void ListViewMessages_SelectedIndexChanged(object sender, EventArgs e)
        {
            UpdateButtons();
        }

        /// <summary>
        /// Removes every selected message through the data manager after the user confirms. Nothing
        /// happens when the selection is empty or the user answers No.
        /// </summary>
        private void ButtonDeleteMessage_Click(object sender, EventArgs e)
        {
            TmcMessage[] details =
                           ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>();

            if (details.Length > 0)
            {
                string deleteMessage;

                // Only the wording differs between one and several selected messages. The count is
                // shown in both cases.
                if (details.Length == 1)
                    deleteMessage = "Er du sikker på at du vil slette " + details.Length + " MedCom?";
                else
                    deleteMessage = "Er du sikker på at du vil slette " + details.Length + " MedComs?";

                // Button2 makes No the default answer, so pressing Enter does not delete.
                if (MessageBox.Show(MainControl, deleteMessage, "Slet", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) ==
                    DialogResult.Yes)
                {
                    log.Debug("deleting activivties...");
                    foreach (TmcMessage detail in details)
                    {
                        // Messages are removed one at a time. The rows are then dropped from the
                        // list view directly instead of being fetched again.
                        DataManagerFactory.MedComMessageDataManager.RemoveMedComMessage(detail);
                    }
                    ctrl.listViewMessages.RemoveObjects(details);

                    // Clearing the cache afterwards keeps a later fetch, such as an F5 refresh,
                    // from reusing cached results that still hold the removed messages.
                    DataManagerFactory.MedComMessageDataManager.ClearCache();

                    log.Debug("done deleting activities");
                }
            }
        }

        /// <summary>
        /// Enables the delete button and menu item exactly when at least one row is selected. It is
        /// called only from handlers hooked for users with the delete role.
        /// </summary>
        private void UpdateButtons()
        {
            if (ctrl.listViewMessages.SelectedItems.Count == 0)
            {
                ctrl.buttonDeleteMessage.Enabled = false;
                ctrl.menuItemDelete.Enabled = false;
            }
            else
            {
                ctrl.buttonDeleteMessage.Enabled = true;
                ctrl.menuItemDelete.Enabled = true;
            }

        }
        private void dateTimePickerFromDate_ValueChanged(object sender, EventArgs e)
        {
            RefreshData();
        }

        /// <summary>
        /// Without a person, the defaults are unread incoming messages from one month back with an
        /// editable start date. With a person, all directions and read states are shown from a
        /// fixed early start date, and the picker is disabled so the user cannot narrow it. Each
        /// call adds one more CheckedChanged subscription, so setShow must run only once per
        /// control.
        /// </summary>
        private void setShow(Interfaces.IPerson personObject)
        {
            if (personObject == null)
            {
                ctrl.checkBoxShowIncoming.Checked = true;
                ctrl.checkBoxShowOutgoing.Checked = false;
                ctrl.checkBoxShowUnread.Checked = true;
                ctrl.checkBoxShowRead.Checked = false;
                ctrl.dateTimePickerFromDate.Enabled = true;
                ctrl.dateTimePickerFromDate.Value = DateTime.Now.AddMonths(-1);
            }
            else
            {
                ctrl.checkBoxShowIncoming.Checked = true;
                ctrl.checkBoxShowOutgoing.Checked = true;
                ctrl.checkBoxShowUnread.Checked = true;
                ctrl.checkBoxShowRead.Checked = true;
                ctrl.dateTimePickerFromDate.Enabled = false;
                ctrl.dateTimePickerFromDate.Value = new DateTime(1970, 1, 1);
            }

            // Both modes start without the receipt-only filter.
            ctrl.checkBoxShowOnlyWithoutReceipt.Checked = false;

            // sync with menu
            ctrl.menuItemShowIncoming.Checked = ctrl.checkBoxShowIncoming.Checked;
            ctrl.menuItemShowOutgoing.Checked = ctrl.checkBoxShowOutgoing.Checked;
            ctrl.menuItemShowOnlyWithoutReceipt.Checked = ctrl.checkBoxShowOnlyWithoutReceipt.Checked;
            ctrl.menuItemShowUnread.Checked = ctrl.checkBoxShowUnread.Checked;
            ctrl.menuItemShowRead.Checked = ctrl.checkBoxShowRead.Checked;
            // Hooked last, so the checkbox assignments above do not fire
            // checkBoxShow_CheckedChanged.
            HookCheckChange();
        }

        /// <summary>
        /// The popup handler may disable the two mark items depending on the selection. Collapsing
        /// the menu re-enables them, so that state does not carry over once the menu is closed.
        /// </summary>
        private void contextMenuMessages_Collapse(object sender, EventArgs e)
        {
            ctrl.menuItemMarkAsRead.Enabled = true;
            ctrl.menuItemMarkAsUnread.Enabled = true;
        }

        private void menuItemMarkAsUnread_Click(object sender, EventArgs e)
        {
            // Only selected messages whose status is Read are changed. Messages with any other
            // status, such as Outgoing or Error, keep their status.
            IEnumerable<TmcMessage> items = ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>().Where(x => x.Status == PrireRel.General.MedCom.MedComMessageObject.StatusValues.Read);
            foreach (var item in items)
            {
                item.Status = PrireRel.General.MedCom.MedComMessageObject.StatusValues.Unread;
                // Each changed message is saved on its own through the data manager.
                DataManagerFactory.MedComMessageDataManager.Update(item);
            }
        }

        private void menuItemMarkAsRead_Click(object sender, EventArgs e)
        {
            // Mirror of the unread case: only selected messages that are currently Unread become
            // Read.
            IEnumerable<TmcMessage> items = ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>().Where(x => x.Status == PrireRel.General.MedCom.MedComMessageObject.StatusValues.Unread);
            foreach (var item in items)
            {
                item.Status = PrireRel.General.MedCom.MedComMessageObject.StatusValues.Read;
                DataManagerFactory.MedComMessageDataManager.Update(item);
            }
        }

        /// <summary>
        /// Recomputed on every read from the current selection, keeping only messages the helper
        /// accepts for reply. Both the popup and the reply handler read it.
        /// </summary>
        private List<PrireRel.General.MedCom.MedComMessageObject> SelectedMessagesThatSupportsReply
        {
            get
            {
                List<PrireRel.General.MedCom.MedComMessageObject> ret = new List<PrireRel.General.MedCom.MedComMessageObject>();
                foreach (TmcMessage item in ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>())
                {
                    if (BM.MedComHelper.MessageSupportReply(item))
                    {
                        ret.Add(item);
                    }
                }
                return ret;
            }
        }

        private void menuItemReply_Click(object sender, EventArgs e)
        {
            List<PrireRel.General.MedCom.MedComMessageObject> replies = SelectedMessagesThatSupportsReply;
            // When no selected message qualifies, the user is told and nothing is launched.
            if (replies.Count == 0)
            {
                MessageBox.Show("Ingen beskeder kan besvares.");
                return;
            }
            // Each reply-capable message gets its own F80020 launch, carrying the message under
            // "ReplyToMedComMessage".
            foreach (PrireRel.General.MedCom.MedComMessageObject item in replies)
            {
                PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F80020");
                args.title = "Svar";
                args.FuncArgs["ReplyToMedComMessage"] = item;
                OnFunctionLaunchRequest(this, args);
            }
        }

        /// <summary>
        /// For each selected message with a CPR, looks up the child or parent with that CPR and
        /// opens it in its own viewport. The message type decides which record is looked up.
        /// </summary>
        private void menuItemOpenChild_Click(object sender, EventArgs e)
        {
            bool firstViewPort = true;
            foreach (TmcMessage item in ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>())
            {
                // Messages without a CPR are skipped.
                if (!String.IsNullOrEmpty(item.Cpr))
                {
                    // Hyphens and surrounding spaces are removed, so the value matches the cpr
                    // filter in its stored form.
                    string cpr = item.Cpr.Replace("-", "").Trim();
                    // XDIS01, XREF01 and XDIS91 open a child record, XDIS32 opens a parent record,
                    // and every other type is ignored.
                    if (item.Type=="XDIS01" || item.Type=="XREF01" || item.Type=="XDIS91")
                    {
                        DataList rDataList = DataManagerFactory.childDataManager.GetDataList(
                        new SingleFieldFilter("cpr", cpr));
                        // Only an exact single match is opened. Zero or several children with the
                        // same CPR are skipped without notice.
                        if (rDataList.Count == 1)
                        {
                            Child.DL.ChildObject ChildObject = (Child.DL.ChildObject)rDataList.First;
                            // The history entry is added before a viewport is requested.
                            BM.MedComHelper.AddCreatedFromBirthNotificationHistoryEntry(ChildObject);

                            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1100");
                            args.FuncArgs["childObject"] = ChildObject;
                            // firstViewPort is true only for the first record actually launched.
                            // When no viewport is returned, the message is skipped and the flag
                            // stays true for the next one.
                            args.ViewPort = ViewPortProvider.getNewViewPort(ChildObject.Cpr, firstViewPort, true);
                            if (args.ViewPort == null) continue;
                            firstViewPort = false;
                            OnFunctionLaunchRequest(this, args);
                        }
                    }
                    else if (item.Type == "XDIS32")
                    {
                        DataList rDataList = DataManagerFactory.parentDataManager.GetDataList(
                        new SingleFieldFilter("cpr", cpr));
                        // Same single-match rule as for children.
                        if (rDataList.Count == 1)
                        {
                            Parent.DL.ParentObject ParentObject = (Parent.DL.ParentObject)rDataList.First;

                            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F2100");
                            args.FuncArgs["parentObject"] = ParentObject;
                            args.ViewPort = ViewPortProvider.getNewViewPort(ParentObject.Cpr, firstViewPort, true);
                            // A null viewport skips the launch and keeps firstViewPort unchanged,
                            // matching the child branch.
                            if (args.ViewPort != null)
                            {
                                firstViewPort = false;
                                OnFunctionLaunchRequest(this, args);
                            }   
                        }
                    }
                }
            }
        }

        private void buttonCreate_Click(object sender, EventArgs e)
        {
            // Shares the menu's create logic. Neither argument is used.
            menuItemCreate_Click(null, null);
        }

        /// <summary>
        /// Handles every show menu item. It toggles the item and its twin checkbox, then keeps at
        /// least one direction and at least one read state checked.
        /// </summary>
        private void menuItemShow_Click(object sender, EventArgs e)
        {
            // Unhooked while the checkboxes are set, so the checkbox handler does not also run and
            // refresh a second time. HookCheckChange below restores exactly one subscription.
            UnHookCheckChange();

            // Get clicked item. Toggle checked and update checkbox.
            MenuItem menuItem = (MenuItem)sender;
            // The check mark is toggled here by hand before being copied to the checkbox kept in
            // Tag.
            menuItem.Checked = !menuItem.Checked;
            ((CheckBox)menuItem.Tag).Checked = menuItem.Checked;

            // Check in/out.
            if (sender.Equals(ctrl.menuItemShowIncoming))
            {
                // Example: incoming is checked and outgoing is not, and the user unchecks
                // incoming. Outgoing is then forced on, so the list never ends up with no
                // direction.
                if (!menuItem.Checked && !ctrl.menuItemShowOutgoing.Checked)
                {
                    ctrl.menuItemShowOutgoing.Checked = true;
                    ((CheckBox)ctrl.menuItemShowOutgoing.Tag).Checked = ctrl.menuItemShowOutgoing.Checked;
                }
            }
            else if (sender.Equals(ctrl.menuItemShowOutgoing))
            {
                if (!menuItem.Checked && !ctrl.menuItemShowIncoming.Checked)
                {
                    ctrl.menuItemShowIncoming.Checked = true;
                    ((CheckBox)ctrl.menuItemShowIncoming.Tag).Checked = ctrl.menuItemShowIncoming.Checked;
                }
            }

            // Check read/unread.
            if (sender.Equals(ctrl.menuItemShowUnread))
            {
                // The read/unread pair follows the same rule: unchecking the last one checks the
                // other.
                if (!menuItem.Checked && !ctrl.menuItemShowRead.Checked)
                {
                    ctrl.menuItemShowRead.Checked = true;
                    ((CheckBox)ctrl.menuItemShowRead.Tag).Checked = ctrl.menuItemShowRead.Checked;
                }
            }
            else if (sender.Equals(ctrl.menuItemShowRead))
            {
                if (!menuItem.Checked && !ctrl.menuItemShowUnread.Checked)
                {
                    ctrl.menuItemShowUnread.Checked = true;
                    ((CheckBox)ctrl.menuItemShowUnread.Tag).Checked = ctrl.menuItemShowUnread.Checked;
                }
            }

            // Hooks are restored before RefreshData, and RefreshData runs once for the whole
            // action.
            HookCheckChange();
            RefreshData();
        }

        /// <summary>
        /// Checkbox counterpart of menuItemShow_Click. It enforces the same at-least-one rule for
        /// both pairs, then copies every checkbox state to its menu item.
        /// </summary>
        private void checkBoxShow_CheckedChanged(object sender, EventArgs e)
        {
            // Unhooked because forcing the partner checkbox below would fire this handler again.
            UnHookCheckChange();

            // Validate in/out check.
            if (sender.Equals(ctrl.checkBoxShowIncoming))
            {
                if (!ctrl.checkBoxShowIncoming.Checked && !ctrl.checkBoxShowOutgoing.Checked)
                {
                    // Example: outgoing is unchecked and the user unchecks incoming, so outgoing
                    // is checked again.
                    ctrl.checkBoxShowOutgoing.Checked = true;
                }
            }
            else if (sender.Equals(ctrl.checkBoxShowOutgoing))
            {
                if (!ctrl.checkBoxShowOutgoing.Checked && !ctrl.checkBoxShowIncoming.Checked)
                {
                    ctrl.checkBoxShowIncoming.Checked = true;
                }
            }

            // Validate read/unread check.
            if (sender.Equals(ctrl.checkBoxShowRead))
            {
                if (!ctrl.checkBoxShowRead.Checked && !ctrl.checkBoxShowUnread.Checked)
                {
                    ctrl.checkBoxShowUnread.Checked = true;
                }
            }
            else if (sender.Equals(ctrl.checkBoxShowUnread))
            {
                if (!ctrl.checkBoxShowUnread.Checked && !ctrl.checkBoxShowRead.Checked)
                {
                    ctrl.checkBoxShowRead.Checked = true;
                }
            }

            // Sync with menu.
            ctrl.menuItemShowIncoming.Checked = ctrl.checkBoxShowIncoming.Checked;
            ctrl.menuItemShowOutgoing.Checked = ctrl.checkBoxShowOutgoing.Checked;
            ctrl.menuItemShowOnlyWithoutReceipt.Checked = ctrl.checkBoxShowOnlyWithoutReceipt.Checked;
            ctrl.menuItemShowRead.Checked = ctrl.checkBoxShowRead.Checked;
            ctrl.menuItemShowUnread.Checked = ctrl.checkBoxShowUnread.Checked;

            // Restored before the refresh, leaving one subscription per checkbox.
            HookCheckChange();
            RefreshData();
        }

        /// <summary>
        /// Each call adds one subscription per checkbox, so every call must be paired with an
        /// earlier UnHookCheckChange. setShow is the only unpaired call. A second unpaired call
        /// would make each change refresh twice.
        /// </summary>
        private void HookCheckChange()
        {
            ctrl.checkBoxShowIncoming.CheckedChanged += new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowOutgoing.CheckedChanged += new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowOnlyWithoutReceipt.CheckedChanged += new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowUnread.CheckedChanged += new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowRead.CheckedChanged += new EventHandler(checkBoxShow_CheckedChanged);
        }

        /// <summary>
        /// Removes one subscription per checkbox, because the new delegates compare equal to the
        /// ones added by HookCheckChange.
        /// </summary>
        private void UnHookCheckChange()
        {
            ctrl.checkBoxShowIncoming.CheckedChanged -= new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowOutgoing.CheckedChanged -= new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowOnlyWithoutReceipt.CheckedChanged -= new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowUnread.CheckedChanged -= new EventHandler(checkBoxShow_CheckedChanged);
            ctrl.checkBoxShowRead.CheckedChanged -= new EventHandler(checkBoxShow_CheckedChanged);
        }

        /// <summary>
        /// Once the control has loaded, focuses the list and selects the first row, but only if the
        /// startup load returned any rows.
        /// </summary>
        private void ctrl_Load(object sender, EventArgs e)
        {
            if (ctrl.listViewMessages.Items.Count > 0)
            {
                ctrl.listViewMessages.Select();
                ctrl.listViewMessages.Items[0].Selected = true;
            }
        }
        private void listViewMessages_KeyDown(object sender, KeyEventArgs e)
        {
            // Only a plain F5 matches, because KeyData includes modifier keys.
            if (e.KeyData == (Keys.F5))
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Opdaterer liste...", true);
                if (ctrl.listViewMessages.DataList != null)
                {
                    // The cache is cleared first so that Refresh fetches current data. When
                    // DataList is null there is nothing to refresh.
                    ctrl.listViewMessages.DataList.DM.ClearCache();
                    ctrl.listViewMessages.DataList.Refresh();
                }
                // Clears the status text shown above once the refresh is done.
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("", false);
            }
        }

        private void listviewMessages_SelectionChanged(object sender, EventArgs e)
        {
            IEnumerable<TmcMessage> editFormsel = ctrl.listViewMessages.SelectedObjects.Cast<TmcMessage>();
            // Enabled only when at least one message is selected and all of them are XDIS32. For
            // example, selecting one XDIS32 and one XREF01 disables it.
            ctrl.buttonCreateJournal.Enabled = editFormsel.Count() > 0 && editFormsel.All(x => "XDIS32".Equals(x.Type));
            ctrl.menuItemCreateJournal.Enabled = ctrl.buttonCreateJournal.Enabled;
        }

        /// <summary>
        /// One logger shared by all instances, named after this class.
        /// </summary>
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Rebuilds the whole filter list from the control state on each call. It creates the
        /// DataList on the first call and re-filters the existing one afterwards.
        /// </summary>
        private void RefreshData()
        {
            // Type.
            DataFilterList listFilters = new DataFilterList();
            // Reads the Id from the combo's data source. Any value other than "All" filters on
            // that one message type.
            string text = ctrl.comboBoxShowOnlyMsgType.SelectedValue.ToString();
            if (text != "All")
                listFilters.Add(new SingleFieldFilter("type", text));

            // CPR.
            if (person != null)
                listFilters.Add(new SingleFieldFilter("cPR", person.PersonCpr));

            // In/out.
            if (ctrl.checkBoxShowIncoming.Checked == false && ctrl.checkBoxShowOutgoing.Checked == false)
            {
                // With neither direction checked, the list is emptied and no query runs. The show
                // handlers keep this case from being reached.
                ctrl.listViewMessages.DataList = null;
                return;
            }
            else
            {
                // Statuses are collected into one multi-value filter. Example: incoming and unread
                // only gives [Unread]. Outgoing alone gives the five outgoing statuses. Read and
                // unread only affect incoming messages.
                List<TmcMessage.StatusValues> filterCheck = new List<TmcMessage.StatusValues>();

                if (ctrl.checkBoxShowIncoming.Checked)
                {
                    if (ctrl.checkBoxShowUnread.Checked)
                        filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Unread);
                    if (ctrl.checkBoxShowRead.Checked)
                        filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Read);
                }

                if (ctrl.checkBoxShowOutgoing.Checked)
                {
                    filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Outgoing);
                    filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Sending);
                    filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Sent);
                    filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.Error);
                    filterCheck.Add(PrireRel.General.MedCom.MedComMessageObject.StatusValues.ReplyFailed);
                }
                // Added on every path that gets this far, so the status filter is always present
                // when data is fetched.
                listFilters.Add(new SingleFieldMultiValueFilter("status", filterCheck));

                if (ctrl.checkBoxShowOnlyWithoutReceipt.Checked)
                    listFilters.Add(new SingleFieldFilter("receiptType", ""));
            }

            // The date range runs from the picker value with no upper bound.
            listFilters.Add(new SingleFieldDateRangeFilter("sent", ctrl.dateTimePickerFromDate.Value, DateTime.MaxValue));

            // The first call asks the data manager for a new DataList. Later calls reuse it, so
            // the list view keeps the same DataList instance.
            if (ctrl.listViewMessages.DataList == null)
            {
                ctrl.listViewMessages.DataList = DataManagerFactory.MedComMessageDataManager.GetDataList(listFilters);
            }
            else
            {
                ctrl.listViewMessages.DataList.Filters = listFilters;
                ctrl.listViewMessages.DataList.Refresh();
            }
        }

        /// <summary>
        /// Shows one message box per selected message, one after another, each with that message's
        /// receipt text.
        /// </summary>
        private void menuItemShowErrorText_Click(object sender, EventArgs e)
        {
            foreach (TmcMessage messageObject in ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>())
            {
                MessageBox.Show(messageObject.ReceiptText, "Kvitterings fejltekst");
            }
        }

        private void menuItemPrintList_Click(object sender, EventArgs e)
        {
            // Prints the list as it is currently filtered.
            ctrl.listViewMessages.Print("", "Beskeder", true, true);
        }

        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            OpenSelectedMessages();
        }

        /// <summary>
        /// Opens each selected message in its own launched function. Double-click activation and
        /// the Open menu item both use this.
        /// </summary>
        private void OpenSelectedMessages()
        {
            foreach (TmcMessage messageObject in ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>())
            {
                PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs args;
                switch (messageObject.Type)
                {
                    // XDIS91 messages open in F80020, the same function used for creating and
                    // replying.
                    case "XDIS91":
                        args = new PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs("F80020");
                        args.FuncArgs["medComMessageObject"] = messageObject;
                        this.OnFunctionLaunchRequest(this, args);
                        break;
                    case "XDIS32":
                    case "XREF01":
                    case "XDIS01":
                    // Every other type, including the three listed, falls through to F80051, with
                    // a title that shows the formatted CPR.
                    default:
                        args = new PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs("F80051");
                        args.FuncArgs["medComMessageObject"] = messageObject;
                        args.title = string.Format("Medcom besked vedr. {0}", Formatter.MassageCPRString(messageObject.Cpr));
                        this.OnFunctionLaunchRequest(this, args);
                        break;
                }
            }
        }

        private void listViewMessages_ItemActivate(object sender, EventArgs e)
        {
            OpenSelectedMessages();
        }

        /// <summary>
        /// Opens a new message in F80020. The current person is passed along only when the view is
        /// limited to one.
        /// </summary>
        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs args;
            args = new PrireRel.ObdeRa.Framework.LaunchFunctionEventAgrs("F80020");
            args.title = "Ny besked";
            if (person != null)
                args.FuncArgs["IPerson"] = person;
            this.OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Runs as the context menu opens, so each item reflects the current selection at that
        /// moment.
        /// </summary>
        private void contextMenuMessages_Popup(object sender, EventArgs e)
        {
            IEnumerable<TmcMessage> objects = ctrl.listViewMessages.SelectedObjects.Cast<TmcMessage>();

            int selectedItemCount = ctrl.listViewMessages.SelectedItems.Count;

            ctrl.menuItemOpen.Enabled = selectedItemCount > 0;
            // Enabled by selection alone, independent of the delete role.
            ctrl.menuItemDelete.Enabled = ctrl.listViewMessages.SelectedItems.Count > 0;
            ctrl.menuItemShowErrorText.Enabled = ctrl.listViewMessages.SelectedItems.Count > 0;
            ctrl.menuItemOpenChild.Enabled = selectedItemCount > 0;
            ctrl.menuItemPrintList.Enabled = selectedItemCount > 0;

            // Reads the recomputed reply-capable list, so this handler calls the helper once for
            // each selected message.
            ctrl.menuItemReply.Enabled = SelectedMessagesThatSupportsReply.Count > 0;
            // Mark as read needs at least one selected Unread message, and mark as unread needs at
            // least one selected Read message. Messages with other statuses do not count for
            // either.
            ctrl.menuItemMarkAsRead.Enabled = selectedItemCount > 0 && objects.Any(x => x.Status == PrireRel.General.MedCom.MedComMessageObject.StatusValues.Unread);
            ctrl.menuItemMarkAsUnread.Enabled = selectedItemCount > 0 && objects.Any(x => x.Status == PrireRel.General.MedCom.MedComMessageObject.StatusValues.Read);
            // Uses the same all-XDIS32 rule as the journal button.
            ctrl.menuItemCreateJournal.Enabled = selectedItemCount > 0 && objects.All(x => "XDIS32".Equals(x.Type));
        }

        private void comboBoxShowOnly_SelectedIndexChanged(object sender, EventArgs e)
        {
            RefreshData();
        }

        /// <summary>
        /// Sets Read and saves it right away through the data manager.
        /// </summary>
        private void MarkMedComMessageAsRead(TmcMessage message)
        {
            message.Status = TmcMessage.StatusValues.Read;
            DataManagerFactory.MedComMessageDataManager.Update(message);
        }

        private void CreateJournalsFromBirthNotificationMessage(TmcMessage message)
        {
            // Forwards the message to the helper together with this instance.
            BM.MedComHelper.CreateJournalsFromBirthNotificationMessage(this, message);
        }

        private void buttonAutoopretJournal_Click(object sender, EventArgs e)
        {
            // Only XDIS32 messages are passed on. Any other selected type is skipped, even though
            // the button is normally enabled only when every selected message is XDIS32.
            foreach (TmcMessage messageObject in ctrl.listViewMessages.SelectedObjectsOfType<TmcMessage>())
            {
                if (messageObject.Type == "XDIS32")
                    CreateJournalsFromBirthNotificationMessage(messageObject);
            }
        }
   }
}
