/*
 * Runs a generic administration screen that lists data objects in a list view and edits the
 * selected one in a supplied edit control. startFunction takes an IGenericEditable from the
 * arguments and builds the editor around it. It then fills and sorts the list from the editable's
 * data manager, filtered when the editable supplies filters. Finally it starts a background thread
 * that marshals to the UI thread to attach event handlers, select the first row and enable the
 * control. Selecting a row loads its object into the editor, watcher changes enable the save
 * button, and that button's enabled state drives HasChanges. Save updates or creates the object
 * through the data manager, and delete removes the selected objects after confirmation.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using System.Windows.Forms;
using PrireRel.Data;
using System.Threading;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Data;
using PrireRel.Framework;
using System.Diagnostics.CodeAnalysis;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.General;
using PrireRel.ObdeRa.Person.UI;
using PrireRel.ObdeRa.Person.DL;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.ObdeRa.Administration.UI.Generic
{
    public class GenericEditorUIP : BaseUIP
    {
        /// <summary>
        /// Hides the base class logger with one named after this type.
        /// </summary>
        private static new ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private ctrlGenericEditor ctrl;
        private IGenericEditable ctrlEdit;
        private DataManager dm;
        private GUIWatcher watcher;
        /// <summary>
        /// Tag of the row last loaded into the editor. It is compared by reference so that
        /// selecting the same row again does not reload it or prompt.
        /// </summary>
        private object LastTag;

        public GenericEditorUIP()
        {
            FunctionID = "F13202";
            FunctionName = "Dataobject Adminstration";
        }

        private delegate void DataReadyFunc();

        /// <summary>
        /// Runs on the background thread started by startFunction. Because DataReady touches
        /// controls, it is invoked synchronously on the control's thread when called from
        /// elsewhere.
        /// </summary>
        private void PrepareData()
        {
            ISynchronizeInvoke it = ctrl; // Thanks to Control's implementation of ISynchronizeInvoke, we can marshall calls to the UI thread.
            if (it.InvokeRequired) // This is true if we're not on the UI thread.
                it.Invoke(new DataReadyFunc(DataReady), new object[] { }); // Example of marshalling a call to the UI/Control thread.
            else
                DataReady(); // Assume that we are indeed on the UI thread, so just do what ever you need to do in the GUI.
        }

        #region internal

        /// <summary>
        /// Handlers are attached only here, after startFunction has filled and sorted the list, so
        /// list events raised during loading do not reach them. Selecting item 0 after
        /// CLV_SelectedIndexChanged is attached lets that handler load the first row into the
        /// editor.
        /// </summary>
        private void DataReady()
        {
            ctrl.buttonSave.Click += new EventHandler(buttonSave_Click);
            ctrl.menuItemDelete.Click += new EventHandler(menuItemDelete_Click);
            ctrl.menuItemNew.Click += new EventHandler(menuItemNew_Click);
            ctrl.contextMenuList.Popup += new EventHandler(contextMenuList_Popup);
            ctrl.buttonSave.EnabledChanged += new EventHandler(buttonSave_EnabledChanged);
            ctrl.CLV.SelectedIndexChanged += CLV_SelectedIndexChanged;

            // The count is read through the thread-safe helper. With an empty list nothing is
            // selected, but the control is still enabled.
            int count = ctrl.CLV.GetPropertyThreadSafe(p => p.Items.Count);

            if (count > 0)
            {
                ctrl.CLV.SetPropertyThreadSafe((f) =>
                {
                    ctrl.CLV.SelectItem(0);
                });
            }
            ctrl.Enabled = true;
        }

        /// <summary>
        /// The "ctrl" argument must be an IGenericEditable. A missing value throws
        /// ArgumentException, and a value of another type throws InvalidCastException at the cast.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            // 1 check required arguments
            if (args["ctrl"] == null)
            {
                throw new ArgumentException("Missing argument", "ctrl");
            }
            ctrlEdit = ((IGenericEditable)args["ctrl"]);
            watcher = ctrlEdit.GUIWatcher;
            if (watcher != null)
            {
                // Without a watcher, edits never enable the save button, and contextMenuList_Popup
                // disables New and Delete.
                watcher.ContentChanged += GUIWatcher_ContentChanged;
            }

            // 2 prepare the UI for optimal performance
            ctrl = new ctrlGenericEditor(ctrlEdit);
            // Kept disabled while loading, and enabled by DataReady once the handlers are in
            // place.
            ctrl.Enabled = false;
            MainControl = ctrl;

            dm = ctrlEdit.DataManager;

            // Layout is suspended while the list is assigned, sorted and sized, then resumed once
            // at the end.
            ctrl.CLV.SuspendLayout();

            if (typeof(IGenericEditableWithFilters).IsAssignableFrom(ctrlEdit.GetType()))
            {
                var filterList = ((IGenericEditableWithFilters)ctrlEdit).DataFilterList;

                // After the view's DataList is set, the editable is handed that list so it works
                // with what the view shows.
                ctrl.CLV.DataList = dm.GetDataList(filterList);

                ((IGenericEditableWithFilters)ctrlEdit).DataList = ctrl.CLV.DataList;
            }
            else
            {
                ctrl.CLV.DataList = dm.GetDataList();
            }

            if (typeof(IGenericEditableWithCustomDefaultSortColumn).IsAssignableFrom(ctrlEdit.GetType()))
            {
                // Set before the Sort call below so that the first sort can use this column.
                ctrl.CLV.DefaultSortedColumnIndex = ((IGenericEditableWithCustomDefaultSortColumn)ctrlEdit).DefaultSortColumnIndex;
            }

            ctrl.CLV.Sort();
            ctrl.CLV.AutoSizeColumns();
            ctrl.CLV.ResumeLayout();

            // 3 start a thread that prepares the data before the UI is updated
            Thread thread = new Thread(new ThreadStart(PrepareData));
            // The thread is not joined, so startFunction returns while DataReady may still be
            // pending.
            thread.Start();
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Saves the current dataobject from editcontrol into igenericeditable
        /// </summary>
        public override bool Save()
        {
            // Returns false when the editable has no object, or when Update or Create returns
            // null. Otherwise it returns true, even if reselecting a row afterwards fails and is
            // only logged.
            bool ret = true;
            DataObject dobject = ctrlEdit.DataObject;
            if (dobject == null)
            {
                log.Debug("not valid!");
                return false;
            }
            else
            {
                if (dobject != null)
                {
                    // Selection handling is detached so that selecting the saved row below does
                    // not trigger the unsaved-changes prompt or reload the editor. It is
                    // reattached just before returning.
                    ctrl.CLV.SelectedIndexChanged -= CLV_SelectedIndexChanged;

                    // Opdatering eller oprettelse?
                    SetStatusMessage("Gemmer...", true);
                    
                    DataObject saveObject = null;
                    // Objects already in the view are updated. dobject is passed by ref, so
                    // HasDataObject can change which reference is then updated.
                    if (ctrl.CLV.HasDataObject(ref dobject))
                    {
                        saveObject = this.dm.Update(dobject);
                    }
                    else if (dobject.GetType().ToString() == "PrireRel.ObdeRa.Person.DL.PersonObject")
                    {
                        if (ctrl.CLV.DataList.ContainsDataObjectWithKey(dobject.UniqueKey))
                        {
                            saveObject = this.dm.Update(dobject);
                        }
                        else
                        {
                            saveObject = this.dm.Create(dobject);
                            // After a person is created, clinic relations held in
                            // ctrlPersonAdmin.PersonClinicRelations are saved through the person
                            // data manager. The collection is then cleared so they are not saved
                            // again with the next person, and the view's list is refreshed.
                            if (ctrlPersonAdmin.PersonClinicRelations.Any())
                            {
                                PersonDataManager pdm = (PersonDataManager)DataManagerFactory.personDataManager;

                                foreach (var item in ctrlPersonAdmin.PersonClinicRelations)
                                {
                                    pdm.SaveDentistClinicRelations(item);
                                }
                                ctrlPersonAdmin.PersonClinicRelations.Clear();

                                pdm.RefreshDataList(ctrl.CLV.DataList);
                            }
                        }
                    }
                    else
                    {
                        saveObject = this.dm.Create(dobject);
                    }
                    if (saveObject != null)
                    {
                        SetStatusMessage("Gemt.", true);
                        try{
                            // If the saved object is still in the view, it is reselected and the
                            // editor gets the object returned by the data manager. Otherwise the
                            // first row is selected, and an empty list disables the editor.
                            if (ctrl.CLV.HasObject(dobject))
                            {
                                ctrl.CLV.SelectObject(dobject, true);
                                ctrlEdit.DataObject = saveObject;
                            }
                            else if (ctrl.CLV.Items.Count > 0)
                            {
                                DataObject o = (DataObject) ctrl.CLV.Objects[0];
                                ctrl.CLV.SelectObject(o, true);
                                ctrlEdit.DataObject = o;
                            }
                            else
                            {
                                ctrlEdit.editControl.Enabled = false;
                            }
                        }catch(Exception lex)
                        {
                            log.Warn("failed to select correct one after save", lex);
                        }

                        // Disabling save also clears HasChanges through buttonSave_EnabledChanged.
                        ctrl.buttonSave.Enabled = false;
                    }
                    else
                    {
                        // On failure the save button stays enabled, so the unsaved-changes loop in
                        // CLV_SelectedIndexChanged asks again.
                        SetStatusMessage("Der opstod en fejl, elementet er ikke gemt.", true);
                        log.Error("FAILED TO SAVE DATAOBJECT IN GENERIC ADMIN");
                        ret = false;
                    }

                    ctrl.CLV.SelectedIndexChanged += CLV_SelectedIndexChanged;
                }
            }
            return ret;
        }

        private void buttonSave_Click(object sender, EventArgs e)
        {
            Save();
        }

        private void SetStatusMessage(string message, bool keep)
        {
            TMCStatusMessageHandler.Info(message, keep);
        }

        /// <summary>
        /// Called when the menuitem "delete" is clicked.
        /// Asks for confirmation and removes the selected dataobjects.
        /// </summary>
        private void menuItemDelete_Click(object sender, EventArgs e)
        {
            log.Debug("handle menuitem delete"); //prompt if user really wants to delete.
            // Nothing happens without a selection. The prompt uses the singular for one item and
            // the plural for more.
            int selectedCount = ctrl.CLV.SelectedItems.Count;
            if (selectedCount == 0)
                return;
            string msg;
            if (selectedCount == 1)
            {
                msg = "Er du sikker på at du vil slette " + selectedCount.ToString() + " element?";
            }
            else
            {
                msg = "Er du sikker på at du vil slette " + selectedCount.ToString() + " elementer?";
            }

            // Button2 (No) is the default, so pressing Enter cancels the delete.
            DialogResult result = MessageBox.Show(MainControl, msg, "Slet", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2);
            if (result == System.Windows.Forms.DialogResult.Yes)
            {
                log.Debug("deleting objects");

                TMCStatusMessageHandler.Info("Sletter...", true);
                //delete the dataobjects form the datalist and database
                foreach (DataObject dataobject in ctrl.CLV.SelectedObjects)
                {
                    // Each selected object is passed to the editable's DataManager.Remove one at a
                    // time.
                    ctrlEdit.DataManager.Remove(dataobject);
                }

                log.Debug("done deleting objects");

                TMCStatusMessageHandler.Info("Sletning færdig", true);
            }
        }

        private void menuItemNew_Click(object sender, EventArgs e)
        {
            // Clearing DataObject and disabling save leaves the editor waiting for input. The
            // first watcher change then enables save, and Save creates the object if the list does
            // not hold it.
            ctrlEdit.DataObject = null;
            ctrlEdit.editControl.Enabled = true;
            ctrl.buttonSave.Enabled = false;
            ctrlEdit.editControl.Select();
        }

        /// <summary>
        /// Called when the contextmenu is opened. 
        /// Set the visibility of the menuitem "delete" according to the selected row.
        /// If one or more rows are selected; make it visible.
        /// </summary>
        private void contextMenuList_Popup(object sender, EventArgs e)
        {
            ctrl.menuItemNew.Text = "&Opret";
            // Delete is enabled only when rows are selected. Both items are then disabled when
            // there is no watcher, since without it edits could never enable saving.
            if (ctrl.CLV.SelectedItems.Count == 0)
                ctrl.menuItemDelete.Enabled = false;
            else
                ctrl.menuItemDelete.Enabled = true;


            if (watcher == null)
            {
                ctrl.menuItemNew.Enabled = false;
                ctrl.menuItemDelete.Enabled = false;
            }
        }

        private void CLV_SelectedIndexChanged(object sender, EventArgs e)
        {
            //ignore this event due to the error message
            if (ctrl.CLV.SelectedItems.Count == 0)
                return;

            // Reselecting the row already loaded only re-enables the editor, without reloading the
            // object or prompting.
            if ((ctrl.CLV.SelectedItems.Count != 0) && (ctrl.CLV.SelectedItems[0].Tag == LastTag)) //already selected row.
            {
                ctrlEdit.editControl.Enabled = true;
                return;
            }
            
            // An enabled save button means unsaved changes. Yes saves and repeats the question
            // until a save disables the button; No discards the changes by clearing the status and
            // disabling save.
            if (ctrl.buttonSave.Enabled)
            {
                bool loop = false;
                while (loop == false)
                {
                    if (MessageBox.Show("Der er ændringer der ikke er gemt, vil du gemme først?", "Administration",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question) == DialogResult.Yes)
                    {
                        Save();
                        if (ctrl.buttonSave.Enabled == false)
                        {
                            loop = true;
                        }
                    }
                    else
                    {
                        SetStatusMessage("", false);
                        ctrl.buttonSave.Enabled = false;
                        loop = true;
                    }
                }
            }

            // With several rows selected the editor is disabled and LastTag is left unchanged.
            if (ctrl.CLV.SelectedItems.Count != 1)
            {
                ctrlEdit.editControl.Enabled = false;
            }
            else
            { //single selection
              // get the dataobject on the row.
                DataObject dataobject = (DataObject)ctrl.CLV.SelectedItems[0].Tag;
                if (watcher != null)
                {
                    // The watcher handler is detached while the object is loaded, so filling the
                    // editor does not count as a change and enable save.
                    watcher.ContentChanged -= GUIWatcher_ContentChanged;
                }
                ctrlEdit.DataObject = dataobject;
                LastTag = dataobject;
                if (watcher != null)
                {
                    watcher.ContentChanged += GUIWatcher_ContentChanged;
                }
                ctrlEdit.editControl.Enabled = true;
                ctrl.buttonSave.BringToFront();
                // Disabled after loading so that a freshly shown object starts with no pending
                // changes.
                ctrl.buttonSave.Enabled = false;
            }
        }

        /// <summary>
        /// HasChanges follows the save button, so any code that toggles the button also sets it.
        /// </summary>
        private void buttonSave_EnabledChanged(object sender, EventArgs e)
        {
            if (ctrl.buttonSave.Enabled)
            {
                HasChanges = true; ;
            }
            else
            {
                HasChanges = false;
            }
        }

        private void GUIWatcher_ContentChanged(object sender, EventArgs e)
        {
            // Only the first change after a load or save has an effect, because later changes find
            // the button already enabled.
            if (ctrl.buttonSave.Enabled == false)
            {
                HasChanges = true;
                ctrl.buttonSave.Enabled = true;
            }
        }

        #endregion internal
    }
}
