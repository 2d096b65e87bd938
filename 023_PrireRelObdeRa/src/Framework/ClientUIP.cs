/*
 * Runs the client's main window as the application context and serves as the UIP manager's
 * viewport provider. Menu items and side buttons are bound to function IDs, and each click opens a
 * tab named after the item and hands the launch to the manager. Functions shown in their own
 * windows get frmViewBase forms, and closing one of those forms is sent back to the manager as a
 * cancelled completion. The manager's UIPRemoved and UIPHasChangesChanged events come back here to
 * close forms, remove tabs and mark tabs that have unsaved changes. The formsClosedByManager list
 * and the shuttingDown flag stop the user's close path and the manager's close path from
 * re-entering each other.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Activity.DL.OutlookSync;
using PrireRel.ObdeRa.Activity.UI;
using PrireRel.ObdeRa.ActivityNotificationTemplate.UI;
using PrireRel.ObdeRa.Child.UI.EditChild;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Country.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.UI;
using PrireRel.ObdeRa.Parent.UI.EditParent;
using PrireRel.ObdeRa.Person.UI;
using PrireRel.ObdeRa.Phrases.UI;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// The application context of the client: shows the main window, gives the UIPs their
    /// viewports (tabs of the main window or forms of their own) and launches the functions that
    /// the menus and the side buttons name by function ID.
    /// </summary>
    public class ClientUIP : ApplicationContext, IViewPortProvider
    {
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private frmClient mainForm;
        private UIPManager uipManager;
        /// <summary>
        /// Set once the manager has agreed to shut down; after that, viewForm_Closing lets forms
        /// close without asking the manager.
        /// </summary>
        private bool shuttingDown = false;
        /// <summary>
        /// Holds the forms whose close is under way from either side. viewForm_Closing and
        /// uipManager_UIPRemoved each add a form before starting the other path and remove it
        /// afterwards, so each one sees the other's close and stays out of it. The list is empty
        /// outside those calls.
        /// </summary>
        private readonly List<Form> formsClosedByManager = new List<Form>();

        public ClientUIP()
        {
            mainForm = new frmClient();
            uipManager = new UIPManager();
            // The manager gets its tabs and forms from this object through IViewPortProvider, so
            // this must be set before any function is launched.
            uipManager.ViewPortProvider = this;
            uipManager.UIPRemoved += new EventHandler(uipManager_UIPRemoved);
            uipManager.UIPHasChangesChanged += new EventHandler(uipManager_UIPHasChangesChanged);

            wireMenus();
            wireSideButtons();

            // Closing a tab from the tab control goes through the manager, which may refuse; a
            // page that hosts a UIP is removed only in uipManager_UIPRemoved, after the function
            // has ended.
            mainForm.tabControlMain.RequestRemoveTabs += new EventHandler(tabControlMain_RequestRemoveTabs);
            mainForm.Closing += new System.ComponentModel.CancelEventHandler(mainForm_Closing);
            mainForm.RecalcMenuItemAdminEnabled();

            // Because this is the ApplicationContext's MainForm, closing this window ends the
            // message loop, unless mainForm_Closing cancels the close.
            this.MainForm = mainForm;
            mainForm.Show();

            // The welcome page goes through the same path as a menu item, so a tab titled
            // Velkommen is never open twice.
            launchInTab("F8050", "Velkommen", null);
        }

        #region Menus and side buttons

        private void wireMenus()
        {
            // launchInTab checks for duplicates by title, not by function ID, so two items that
            // share an ID but have different text can open two tabs of the same function.
            wire(mainForm.menuItemCreateChild, "F1000");
            wire(mainForm.menuItemCreateChildLegacyShortcut, "F1000");
            wire(mainForm.menuItemCreateRelation, "F2000");
            wire(mainForm.menuItemCreateRelationLegacyShortcut, "F2000");
            wire(mainForm.menuItemCreateGroup, "F8100");
            wire(mainForm.menuItemCreateClass, "F14100");
            wire(mainForm.menuItemCreateInstitution, "F15100");
            wire(mainForm.menuItemSearchChild, "F1500");
            wire(mainForm.menuItemMenuSearch, "F1500");
            wire(mainForm.menuItemMenuSearchParents, "F2300");
            wire(mainForm.menuItemMenuActivity, "F9500");
            wire(mainForm.menuItemMenuCalendar, "F19600");
            wire(mainForm.menuItemMenuGroup, "F8400");
            wire(mainForm.menuItemMenuClasses, "F14300");
            wire(mainForm.menuItemMenuInstitution, "F15300");
            wire(mainForm.menuItemMenuEvents, "F4101");
            wire(mainForm.menuItemMenuAvailability, "F19100");
            wire(mainForm.menuItemAvailability, "F19100");
            wire(mainForm.menuItemStatistics, "F1502");
            wire(mainForm.menuItemMedCom, "F80000");
            wire(mainForm.menuItemSettings, "F99888");
            wire(mainForm.menuItemDebug, "F99000");
            wire(mainForm.menuItemHelpTextAdmin, "F13210");

            // Admin editors are built by factory delegates, so each click gets a new control;
            // every one of them runs inside the generic function F13202 (see launchEditor).
            wireEditor(mainForm.menuItemDistricts, delegate { return new ctrlDistrictAdmin(); });
            wireEditor(mainForm.menuItemActivityTypesAdmin, delegate { return new ctrlActivityTypeAdmin(); });
            wireEditor(mainForm.menuItemPersons, delegate { return new ctrlPersonAdmin(); });
            wireEditor(mainForm.menuItemCountry, delegate { return new ctrlCountryAdmin(); });
            mainForm.LaunchMessageTemplates += delegate { launchEditor("Beskedskabeloner", new ActivityNotificationTemplateAdminControl()); };
            mainForm.LaunchPhrases += delegate { launchEditor("Fraser", new PhrasesAdminControl()); };

            // The bulk Outlook sync runs outside the UIP manager and opens no tab; the cast
            // requires the factory's activity manager to be an ActivityDataManager.
            mainForm.menuItemMenuSynchronize.Click += delegate
            {
                new OutlookExecute((ActivityDataManager)DataManagerFactory.activityDataManager).StartBulkSync();
            };
            mainForm.menuItemExportJournal.Click += delegate { exportCurrentJournal(); };
            mainForm.menuItemSave.Click += delegate { saveCurrent(); };
            mainForm.menuItemPrint.Click += delegate { mainForm.print(); };
            mainForm.menuItemPrintJournal.Click += delegate { printJournal(); };
            mainForm.menuItemCloseCurrentTab.Click += delegate { closeCurrentTab(); };
            mainForm.menuItemLogOut.Click += delegate { logOut(); };
            mainForm.menuItemExit.Click += delegate { mainForm.Close(); };
            mainForm.menuItemMenuQuit.Click += delegate { mainForm.Close(); };
            mainForm.menuItemAbout.Click += delegate
            {
                MessageBox.Show(mainForm, "Renmeno Sund v" + Application.ProductVersion, "Om Renmeno Sund", MessageBoxButtons.OK, MessageBoxIcon.Information);
            };
        }

        private void wireSideButtons()
        {
            // Each side button repeats a menu item that is also wired above, with the same
            // function ID and the same stripped title, so clicking either one brings up the same
            // tab.
            sideButton(mainForm.menuItemMenuSearch, "F1500");
            sideButton(mainForm.menuItemMenuSearchParents, "F2300");
            sideButton(mainForm.menuItemMenuActivity, "F9500");
            sideButton(mainForm.menuItemMenuCalendar, "F19600");
            sideButton(mainForm.menuItemMenuGroup, "F8400");
            sideButton(mainForm.menuItemMenuClasses, "F14300");
            sideButton(mainForm.menuItemMenuInstitution, "F15300");
            sideButton(mainForm.menuItemMenuEvents, "F4101");
            sideButton(mainForm.menuItemMenuAvailability, "F19100");
            sideButton(mainForm.menuItemStatistics, "F1502");
            sideButton(mainForm.menuItemMedCom, "F80000");
        }

        private void wire(MenuItem item, string functionId)
        {
            // The title is fixed when the item is wired, with the & mnemonic markers removed: Sø&g
            // gives Søg. Changing the item's text later does not change this title.
            string title = item.Text.Replace("&", "");
            item.Click += delegate { launchInTab(functionId, title, null); };
        }

        private void sideButton(MenuItem item, string functionId)
        {
            string title = item.Text.Replace("&", "");
            // The button gets the raw item text, while the tab title uses the stripped text.
            PrireRel.ObdeRa.Controls.Button button = mainForm.mainMenu.addButton(item.Text);
            button.Click += delegate { launchInTab(functionId, title, null); };
        }

        private void wireEditor(MenuItem item, Func<Control> createControl)
        {
            string title = item.Text.Replace("&", "");
            // createControl runs on every click, before launchInTab checks whether a tab with that
            // title is already open.
            item.Click += delegate { launchEditor(title, createControl()); };
        }

        private void launchEditor(string title, Control editor)
        {
            FunctionArguments args = new FunctionArguments();
            // The editor reaches F13202 under the argument key ctrl.
            args.Add("ctrl", editor);
            launchInTab("F13202", title, args);
        }

        #endregion

        /// <summary>
        /// Launches a function in a new tab of the main window; a tab of the same title that is
        /// open already is brought forward instead.
        /// </summary>
        private void launchInTab(string functionId, string title, FunctionArguments args)
        {
            // With focus and returnNullIfExist both true, an open tab with the same title is
            // selected and null is returned, which ends the launch here.
            ScrollableControl viewPort = getNewViewPort(title, true, true);
            if (viewPort == null)
                return;
            try
            {
                LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs(functionId, args);
                launchArgs.ViewPort = viewPort;
                launchArgs.title = title;
                // The sender is null because the launch comes from the shell, not from another
                // UIP.
                uipManager.functionLaunchUIPEventHandler(null, launchArgs);
            }
            catch (Exception e)
            {
                log.Error("Could not launch " + functionId, e);
                // The tab was added before the launch, so a failed launch has to remove it;
                // otherwise the empty tab would keep its title taken and block later launches. The
                // cast holds because getNewViewPort returns a tab page.
                mainForm.tabControlMain.TabPages.Remove((TabPage)viewPort);
                Cursor.Current = Cursors.Arrow;
                Statics.TMCStatusMessageHandler.Info("Funktionen kunne ikke startes: " + e.Message, true);
            }
        }

        private IUIProcess currentTabUIP()
        {
            TabPage page = mainForm.tabControlMain.SelectedTab;
            // A tab with no IUIProcess in its Tag gives null.
            return page == null ? null : page.Tag as IUIProcess;
        }

        private IUIProcess frontUIP()
        {
            Form active = Form.ActiveForm;
            // A frmViewBase in front takes priority over the selected tab even when its Tag holds
            // no UIP; in that case the result is null and the tab is not checked.
            return (active is frmViewBase) ? active.Tag as IUIProcess : currentTabUIP();
        }

        private void saveCurrent()
        {
            IUIProcess uip = frontUIP();
            if (uip != null)
                uipManager.requestSave(uip);
        }

        /// <summary>
        /// Prints the journal of the child or parent record in front: a child's through its print
        /// options (F740), a parent's at once.
        /// </summary>
        private void printJournal()
        {
            IUIProcess uip = frontUIP();
            EditChildUIP child = uip as EditChildUIP;
            // A child's journal prints only when the UIP allows it; a parent's journal has no such
            // check.
            if (child != null && child.CanPrintJournal)
                child.PrintJournal();
            EditParentUIP parent = uip as EditParentUIP;
            if (parent != null)
                parent.PrintJournal();
        }

        /// <summary>
        /// Exports the journal of the child or parent whose record is the current tab into a folder
        /// the user picks.
        /// </summary>
        private void exportCurrentJournal()
        {
            // Only the selected tab counts here, unlike saving and printing, so a function in its
            // own window is never exported.
            IUIProcess uip = currentTabUIP();
            if (!(uip is EditChildUIP) && !(uip is EditParentUIP))
                return;
            using (FolderBrowserDialog dialog = new FolderBrowserDialog())
            {
                // Cancelling the folder dialog exports nothing.
                if (dialog.ShowDialog(mainForm) != DialogResult.OK)
                    return;
                if (uip is EditChildUIP)
                    ((EditChildUIP)uip).ExportJournal(dialog.SelectedPath);
                else
                    ((EditParentUIP)uip).ExportJournal(dialog.SelectedPath);
            }
        }

        private void closeCurrentTab()
        {
            IUIProcess uip = currentTabUIP();
            if (uip != null)
                completeCanceled(uip);
        }

        private bool completeCanceled(IUIProcess uip)
        {
            FunctionCompleteEventArgs completeEventArgs = new FunctionCompleteEventArgs();
            completeEventArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            // The manager's answer decides whether the function ends. False means it stays open,
            // and callers use that to keep a tab or to cancel a form's close.
            return uipManager.functionCompleteEventHandler(uip, completeEventArgs);
        }

        private void logOut()
        {
            // Every open function must agree to close before logging out; a single refusal leaves
            // the session as it is.
            if (!uipManager.CloseAllUIPs())
                return;
            // The window is hidden rather than closed, so the application context keeps running
            // while the login dialog is shown.
            mainForm.Hide();
            using (frmLogin login = new frmLogin())
            {
                login.textBoxLogin.Text = Environment.UserName;
                login.textBoxPassword.Select();
                if (login.ShowDialog() != DialogResult.OK)
                {
                    // If the user does not log in again, the main window is closed, which goes
                    // through mainForm_Closing and ends the application if the manager agrees.
                    mainForm.Close();
                    return;
                }
            }
            // The newly logged-in user may differ, so the admin menu state is recalculated before
            // the window is shown again.
            mainForm.RecalcMenuItemAdminEnabled();
            mainForm.Show();
        }

        #region Events

        private void tabControlMain_RequestRemoveTabs(object sender, EventArgs e)
        {
            // The sender is copied first because pages leave the tab control during the loop.
            // Pages with no UIP are removed at once, and pages with a UIP are removed later by
            // uipManager_UIPRemoved. The first refusal stops the loop: closing A, B and C when B
            // refuses removes only A.
            foreach (TabPage page in new ArrayList((ICollection)sender))
            {
                IUIProcess uip = page.Tag as IUIProcess;
                if (uip == null)
                    mainForm.tabControlMain.TabPages.Remove(page);
                else if (!completeCanceled(uip))
                    return;
            }
        }

        private void uipManager_UIPRemoved(object sender, EventArgs e)
        {
            IUIProcess uip = sender as IUIProcess;
            if (uip == null)
                return;
            if (uip.IsViewPortForm)
            {
                Form form = uip.ViewPortForm;
                // A form already in the list is being closed through viewForm_Closing, so closing
                // it again here would re-enter; disposed forms are skipped as well.
                if (form != null && !form.IsDisposed && !formsClosedByManager.Contains(form))
                {
                    formsClosedByManager.Add(form);
                    // The form's Closing event reaches viewForm_Closing, which finds the form in
                    // the list and lets it close without asking the manager again.
                    form.Close();
                    formsClosedByManager.Remove(form);
                }
            }
            else
            {
                TabPage page = uip.ViewPort as TabPage;
                // Nothing is removed if the page is no longer in the tab control.
                if (page != null && mainForm.tabControlMain.TabPages.Contains(page))
                    mainForm.tabControlMain.TabPages.Remove(page);
            }
        }

        private void uipManager_UIPHasChangesChanged(object sender, EventArgs e)
        {
            IUIProcess uip = sender as IUIProcess;
            if (uip == null || uip.IsViewPortForm)
                return;
            TabPage page = uip.ViewPort as TabPage;
            if (page != null)
                page.Text = uip.HasChanges ? uip.OriginalTitle + " *" : uip.OriginalTitle;
        }

        private void viewForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            frmViewBase form = (frmViewBase)sender;
            IUIProcess uip = form.Tag as IUIProcess;
            // Forms with no UIP, forms closing during shutdown and forms already being closed by
            // uipManager_UIPRemoved all close without asking the manager.
            if (uip == null || shuttingDown || formsClosedByManager.Contains(form))
                return;
            // Mono raises this closing as soon as a button sets a modal form's DialogResult to OK,
            // before the button's Click handler (Windows after it), and cancelling here lost what
            // that handler completes (the phrase picker's Vælg). So the close is judged once the
            // handler has run: a function it left open is cancelled, as a close does.
            if (form.Modal && form.DialogResult == DialogResult.OK)
            {
                mainForm.BeginInvoke(new MethodInvoker(delegate
                {
                    // The TaskID lookup shows whether the function is still registered; if the
                    // Click handler has already completed it, nothing more is sent. The form's own
                    // close is not cancelled.
                    if (uipManager.FindUIP(uip.TaskID) != null)
                        completeCanceled(uip);
                }));
                return;
            }
            // Putting the form in the list makes uipManager_UIPRemoved skip closing it again while
            // the manager completes the function; if the manager refuses, the close is cancelled
            // and the form stays open.
            formsClosedByManager.Add(form);
            e.Cancel = !completeCanceled(uip);
            formsClosedByManager.Remove(form);
        }

        private void mainForm_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // The manager decides whether the application may close; once it agrees, shuttingDown
            // stops later form closings from asking it again.
            if (!uipManager.ShutDown())
            {
                e.Cancel = true;
                return;
            }
            shuttingDown = true;
        }

        #endregion

        #region IViewPortProvider Members

        public void FocusViewPort(frmViewBase ViewPort)
        {
            ViewPort.BringToFront();
            ViewPort.Activate();
        }

        public void FocusViewPort(ScrollableControl ViewPort)
        {
            // Only a tab page still in the tab control is focused; anything else is ignored.
            TabPage page = ViewPort as TabPage;
            if (page != null && mainForm.tabControlMain.TabPages.Contains(page))
            {
                mainForm.BringToFront();
                mainForm.tabControlMain.SelectedTab = page;
            }
        }

        public frmViewBase getNewViewPortForm(string title)
        {
            return getNewViewPortForm(title, true, false);
        }

        public frmViewBase getNewViewPortForm(string title, bool focus)
        {
            return getNewViewPortForm(title, focus, false);
        }

        /// <summary>
        /// The title check is exact and applies only when returnNullIfExist is set: an open
        /// frmViewBase with that title is focused if requested, and null is returned. Every new
        /// form routes its closing through viewForm_Closing.
        /// </summary>
        public frmViewBase getNewViewPortForm(string title, bool focus, bool returnNullIfExist)
        {
            foreach (Form open in Application.OpenForms)
            {
                frmViewBase existing = open as frmViewBase;
                if (existing != null && existing.Text == title && returnNullIfExist)
                {
                    if (focus)
                        FocusViewPort(existing);
                    return null;
                }
            }
            frmViewBase form = new frmViewBase(title);
            form.Closing += new System.ComponentModel.CancelEventHandler(viewForm_Closing);
            return form;
        }

        /// <summary>
        /// These overloads default to focusing and to no duplicate check, so only callers that pass
        /// true for returnNullIfExist, such as launchInTab, reuse an open tab.
        /// </summary>
        public ScrollableControl getNewViewPort(string title)
        {
            return getNewViewPort(title, true, false);
        }

        public ScrollableControl getNewViewPort(string title, bool focus)
        {
            return getNewViewPort(title, focus, false);
        }

        public ScrollableControl getNewViewPort(string title, bool focus, bool returnNullIfExist)
        {
            if (returnNullIfExist)
            {
                foreach (TabPage existing in mainForm.tabControlMain.TabPages)
                {
                    if (existing.Text == title)
                    {
                        if (focus)
                            FocusViewPort(existing);
                        return null;
                    }
                }
            }
            // The page is added before the function launches into it, and launchInTab removes it
            // again if the launch throws.
            ObdeRaTabPage page = new ObdeRaTabPage(title);
            mainForm.tabControlMain.TabPages.Add(page);
            if (focus)
                mainForm.tabControlMain.SelectedTab = page;
            return page;
        }

        #endregion
    }
}
