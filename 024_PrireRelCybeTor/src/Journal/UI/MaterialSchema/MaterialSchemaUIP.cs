/*
 * Shows a material schema for one patient intervention in the patient journal and stores each save
 * as a new result item on that intervention. The function must be started through
 * startFunction(args), which checks the patient and intervention, gets the continuation business
 * manager, creates ctrlMaterialSchema and wires the menu items. Data goes from a ResultItem cast
 * to MaterialSchemaDataObject, through setFromResult into the control, and back through
 * FillDataObject and PrepareForSave inside an Edit/Commit pair. IsDirty, set by the control's
 * ControlChanged event, drives the save and approve menu states and the save prompts before
 * reload, print and close.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.Interfaces;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.MaterialSchema;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Util;
using PrireRel.CybeTor.Printing;
using PrireRel.Framework;

namespace PrireRel.CybeTor.Journal.UI.MaterialSchema
{
    internal class MaterialSchemaUIP : PatientJournalContextUIPBase, IDynamicSchemaUIP
    {
        /// <summary>
        /// The schema control becomes MainControl, and Print reads its grpQuestions area.
        /// </summary>
        private ctrlMaterialSchema _ctrl;
        private IPatient _iPatient;
        private InterventionItem _intervention;
        private ResultItem _resultItem;
        /// <summary>
        /// Obtained for the patient in startFunction; Edit/Commit (or Cancel) brackets every save
        /// and approval.
        /// </summary>
        private ContinuationBusinessManager _CBM;
        /// <summary>
        /// The data object last passed to the control, replaced by each PopulateObject call.
        /// </summary>
        private MaterialSchemaDataObject _dataObject;

        /// <summary>
        /// Only the function identity and context are set here; the working fields remain null
        /// until startFunction(args) runs.
        /// </summary>
        public MaterialSchemaUIP()
        {
            FunctionID = "M7650";
            FunctionName = "MaterialSchema";
            setWrappingContext(enumUIPContext.PatientJournal);
            
            _intervention = null;
            _iPatient = null;
            _resultItem = null;
            _ctrl = null;
        }

        #region IDynamicSchemaUIP Members

        public bool DynamicIsValid()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        public void DynamicDataLoad(InterventionItem ii, ResultItem ri, string state)
        {
            throw new Exception("The method or operation is not implemented.");
        }

        public string DynamicDataSave(InterventionItem ii)
        {
            throw new Exception("The method or operation is not implemented.");
        }

        #endregion

        public override bool QueryClose()
        {
            return base.QueryClose();
        }

        /// <summary>
        /// Starting without arguments always throws, so callers must pass FunctionArguments.
        /// </summary>
        public override void startFunction()
        {
            throw new UnableToStartUIPException("M10320 requires arguments");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            
            if (PatientObject == null)
            {
                throw new UnableToStartUIPException("M7650 requires a patientObject");
            }

            
            // A "patientObject" value of another type fails this direct cast with
            // InvalidCastException, and a null value gives NotSupportedException.
            IPatient pat = (IPatient)args["patientObject"];
            if (pat == null)
                throw new NotSupportedException("Materialschema cannot be invoked without a PatientObject");
            _iPatient = pat;

            // The as-cast treats a value of the wrong type the same as a missing intervention.
            _intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
            if (_intervention == null)
                throw new NotSupportedException("Materialschema cannot be invoked without an Intervention");

            // Optional: when no result item is passed, nothing is populated and Approve stays
            // disabled.
            _resultItem = args[CONST_RESULT_ITEM_KEY] as ResultItem;

            _CBM = BusinessManagers.continuationBusinessManager(pat);

            _ctrl = new ctrlMaterialSchema();

            this.MainControl = _ctrl;
            MenuItemSave.Click += new EventHandler(SaveMaterialSchema);
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);
            MenuItemApprove.Click += new EventHandler(MenuItemApprove_Click);
            _ctrl.ControlChanged += new EventHandler(_ctrl_ControlChanged);

            // Locate the resultitem if any
            if (_resultItem != null)
            {
                // The passed result item must be a MaterialSchemaDataObject, because
                // PopulateObject calls setFromResult on the cast result.
                PopulateObject(_resultItem as MaterialSchemaDataObject);

                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = !_resultItem.Status.isApproved;
                }
                else
                {
                    MenuItemApprove.Enabled = false;
                }
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }

            //Disable save button, there is nothing to save yet.
            MenuItemSave.Enabled = false;
            // Cleared after populating so the freshly loaded schema starts as unchanged.
            IsDirty = false;

            //Print skema hvis parametren er indsat
            if (args.Contains("print"))
            {
                // The print handler is attached only after this, and Print does nothing while
                // CurrentResultItem is null.
                Print(false);
            }

            MenuItemPrint.Click += MenuItemPrint_Click;
        }

        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            Print(false);
        }

        /// <summary>
        /// Print Skemaet
        /// </summary>
        /// <param name="preview"></param>
        private void Print(bool preview)
        {
            if (CurrentResultItem == null) return;

            // Unsaved edits are offered for saving first, so the result reloaded below is the
            // latest stored one.
            if (IsDirty)
            {
                if (MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    SaveMaterialSchema(this, new EventArgs());
                // Cleared even when the answer is No, so the NotifyEnvironmentChange call below
                // does not ask a second time.
                IsDirty = false;
            }

            var args = new FunctionArguments();  //Create agrument list
            args["newResultItem"] = CurrentResultItem;  //Place new resultitem in the list.
            // This reloads the current result. The printout then matches the stored schema, not
            // unsaved input.
            this.NotifyEnvironmentChange(args);  //Name the environment change function with the list


            var printer = PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, CurrentResultItem, PatientObject);  //Create Printhandle.

            // Only the control's grpQuestions area is printed, in landscape.
            printer.AddControl(_ctrl.grpQuestions); //Create printable area

            if (preview)
            {
                printer.PrintPreviewLandscape(); //Print the scheme
            }
            else
            {
                printer.PrintLandscape(); //Print the scheme
            }

        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            //If any changes have been maden REQUEST to save scheme, if YES then save.
            if (IsDirty)
            {
                if (MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    SaveMaterialSchema(this, new EventArgs());
            }

            //Recive the scheme to display
            base.NotifyEnvironmentChange(args);
            // args must hold a ResultItem under "newResultItem", which is then cast to
            // MaterialSchemaDataObject and populated.
            _resultItem = args["newResultItem"] as ResultItem;

            PopulateObject(_resultItem as MaterialSchemaDataObject); //Display new scheme

            // Kept equal to _resultItem so that Print and the approve menu act on the schema
            // currently shown.
            CurrentResultItem = _resultItem;

            //Reset the save button for the new scheme.
            MenuItemSave.Enabled = false;
            IsDirty = false;


            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                MenuItemApprove.Enabled = !_resultItem.Status.isApproved;
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }
        }

        private void _ctrl_ControlChanged(object sender, EventArgs e)
        {

            // Only the first change after a load or save touches the menus. Approve is turned off
            // while edits are unsaved and is set again by a save or reload.
            if (!IsDirty)
            {
                IsDirty = true;
                MenuItemSave.Enabled = true;

                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = false;
                }
            }
        }

        /// <summary>
        /// Minimum and maximum are both 850x600, which fixes the window size.
        /// </summary>
        public override System.Drawing.Size MinimumSize
        {
            get
            {
                return new System.Drawing.Size(850, 600);
            }
        }

        public override System.Drawing.Size MaximumSize
        {
            get
            {
                return new System.Drawing.Size(850, 600);
            }
        }

        private void PopulateObject(MaterialSchemaDataObject resultitem)
        {
            _dataObject = resultitem;
            // setFromResult runs before the control reads the object.
            _dataObject.setFromResult();
            _ctrl.PopulateObject(_dataObject);
        }

        private void CollectAndPrepareSave(MaterialSchemaDataObject objMaterial)
        {
            // The control writes its values into the object first; PrepareForSave then runs on
            // those values.
            _ctrl.FillDataObject(objMaterial);
            objMaterial.PrepareForSave();
        }

        /// <summary>
        /// The SKS code used both to find this schema's earlier results and to create a new one.
        /// </summary>
        private const string RESULT_TYPE = "TMTDD";

        private void SaveMaterialSchema(object sender, EventArgs e)
        {
            // Edit is called before the try block, so an exception thrown by Edit itself skips the
            // Cancel in the catch.
            _CBM.Edit();
            try
            {
                Cursor.Current = Cursors.WaitCursor;

                MaterialSchemaDataObject working = null;
                MaterialSchemaDataObject newObj;

                // Keeps the result whose last status entry has the latest Documented date. Because
                // only .Date is compared, of two results saved on the same day the one listed
                // first wins. Each matching result needs at least one status entry.
                foreach (ResultItem ri in this._intervention.Results)
                {
                    if (ri.SKSCode == RESULT_TYPE)
                    {
                        if (working == null || ri.statusHistory[ri.statusHistory.Count - 1].Documented.Date > working.statusHistory[working.statusHistory.Count - 1].Documented.Date)
                        {
                            working = (MaterialSchemaDataObject)ri;
                        }

                    }
                }
                if (working == null) working = new MaterialSchemaDataObject();

                // Every save creates and adds a new result item; earlier results stay in the
                // intervention's Results.
                newObj = (MaterialSchemaDataObject)CBM.createResultItem(RESULT_TYPE);
                this.CollectAndPrepareSave(newObj);

                _intervention.Results.Add(newObj);
                // The status code is set after the item is added and before Commit.
                newObj.Status.SKScode = "TMTAB01";

                _CBM.Commit();

                // The new item becomes current, so print and approve act on it.
                this.CurrentResultItem = newObj;
                _resultItem = newObj;

                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = !newObj.Status.isApproved;
                }
                else
                {
                    MenuItemApprove.Enabled = false;
                }

                //Reset save button to signal that scheme has been saved
                MenuItemSave.Enabled = false;
                IsDirty = false;
            }
            catch (Exception)
            {
                // On failure the pending edit is cancelled, and the exception is rethrown to the
                // caller; the finally block still restores the cursor.
                if (_CBM.InEditMode) _CBM.Cancel();
                throw;
            }
            finally
            {
                Cursor.Current = Cursors.Arrow;
            }
        }

        public override void  Close()
        {
 	        base.Close();
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            if (IsDirty)
            {
                // A failed save throws out of this handler, so the window does not close.
                if (MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    SaveMaterialSchema(sender, e);
                else
                    IsDirty = false;
            }
            
            // Answering No clears IsDirty before QueryClose runs.
            if (this.QueryClose())
            {
                this.Close();
            }
        }

        private void MenuItemApprove_Click(object sender, EventArgs e)
        {
            // The role is checked again at click time, because the menu state alone does not guard
            // approval.
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                _CBM.Edit();
                // Approves the currently shown result under the logged-in user's id, then notifies
                // listeners through OnApproveSatusChanged.
                _resultItem.Status.Approve(LoggedUserProfile.UserId);
                _CBM.Commit();
                MenuItemApprove.Enabled = false;

                OnApproveSatusChanged(sender, e);
            }
            else
            {
                if (MenuItemApprove.Enabled)
                    MenuItemApprove.Enabled = false;
            }
        }
    }
}
