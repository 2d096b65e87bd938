/*
 * Shows a health schema for one intervention in the patient journal context. Starting it requires
 * a patient and an intervention; it builds ctrlHealthSchema and embeds an M70 child configured
 * with the intervention's department journal. An optional result item fills the form. Edits mark
 * the screen dirty and enable Save. Each save creates a new result item, adds it to the
 * intervention and commits the business manager, and that new item becomes the one that Approve
 * acts on. Closing or an environment change with unsaved edits asks whether to save.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Health;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;
using PrireRel.CybeTor.Printing;

namespace PrireRel.CybeTor.Journal.UI.HealthSchema
{
    /// <summary>
    /// The compiler warns at every use of this type and points to the replacement class named in
    /// the message.
    /// </summary>
    [Obsolete("This is the old HealthSchema. Use PrireRel.CybeTor.WebSchema.HealthSchema.UI.HealthSchemaUIP instead")]
    class HealthSchemaUIP : PatientJournalContextUIPBase, IDynamicSchemaUIP
    {
        private ctrlHealthSchema _ctrl;
        private InterventionItem _intervention;
        private ResultItem _resultItem;
        /// <summary>
        /// _dataObject holds the data object that was last loaded into the control.
        /// </summary>
        private HealthSchemaDataObject _dataObject;
        /// <summary>
        /// guidM70 holds the identifier returned when the embedded M70 child is launched.
        /// </summary>
        private Guid guidM70;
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

        /// <summary>
        /// The fields stay null until startFunction(args) fills them.
        /// </summary>
        public HealthSchemaUIP()
            : base()
        {
            FunctionID = "M7640";
            FunctionName = "Helbredsskema";

            setWrappingContext(enumUIPContext.PatientJournal);

            _intervention = null;
            _resultItem = null;
            _ctrl = null;
        }

        /// <summary>
        /// If the screen is clean, closing goes ahead without a prompt. Yes saves first, No drops
        /// the dirty flag, and Cancel keeps the screen open. A failing save rethrows out of here.
        /// </summary>
        public override bool QueryClose()
        {
            if (this.IsDirty)
            {
                switch (this.DisplayUserMessage(Resources.patientDataUIPqueryClose, MessageBoxButtons.YesNoCancel))
                {
                    case DialogResult.Yes:
                        SaveHealthSchema(this, null);
                        break;
                    case DialogResult.No:
                        this.IsDirty = false;
                        break;
                    case DialogResult.Cancel:
                        return false;
                }
            }
            return true;
        }

        public override void startFunction()
        {
            // Only the start with arguments is supported.
            throw new UnableToStartUIPException("M7640 requires arguments");
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // PatientObject is set by the base start from the arguments.
            if (this.PatientObject == null)
            {
                throw new UnableToStartUIPException("M7640 requires a patientObject");
            }

            this._ctrl = new ctrlHealthSchema();
            this.MainControl = this._ctrl;

            // Because of the as cast, a value of the wrong type becomes null and leads to the same
            // NotSupportedException.
            this._intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;

            if (this._intervention == null)
            {
                throw new NotSupportedException("Healthschema cannot be invoked without an Intervention");
            }

            // diagnoseItem can be null, in which case M70 is launched with enabled set to false.
            DiagnoseItem diagnoseItem = JournalHelper.GetDepartmentJournalObjectForIntervention(this._intervention);

            guidM70 = this.loadChildUIP(_ctrl.panelM70, "M70", new object[] { "departmentJournal",
                diagnoseItem,
                "enabled", diagnoseItem != null});

            // A missing result item means a blank schema, so Approve stays disabled.
            this._resultItem = args[CONST_RESULT_ITEM_KEY] as ResultItem;

            // Handlers are attached before PopulateObject, so filling the form can mark it dirty.
            // The reset further down clears that again.
            this._ctrl.guiWatcher1.ContentChanged += _ctrl_ControlChanged;
            this.MenuItemSave.Click += SaveHealthSchema;
            this.MenuItemClose.Click += this.MenuItemClose_Click;
            this.MenuItemApprove.Click += MenuItemApprove_Click;
            this._ctrl.ControlChanged += _ctrl_ControlChanged;
            if (this._resultItem != null)
            {
                this.PopulateObject(this._resultItem as HealthSchemaDataObject);
                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    // A dentist can approve only a result that is not yet approved.
                    this.MenuItemApprove.Enabled = !this._resultItem.Status.isApproved;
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
            // Loading data does not count as an edit, so Save starts disabled and the screen
            // starts clean.
            this.MenuItemSave.Enabled = false;
            this.IsDirty = false;

            // A print argument prints the schema once at start, without a preview.
            if (args.Contains("print"))
            {
                Print(false);
            }

            MenuItemPrint.Click += MenuItemPrint_Click;
        }

        private void MenuItemPrint_Click(object sender, EventArgs e)
        {
            this.Print(false);
        }

        /// <summary>
        /// Nothing is printed without a current result item. Three text boxes are switched to
        /// multiline only while printing and then set back to single-line.
        /// </summary>
        private void Print(bool preview)
        {
            if (CurrentResultItem == null)
            {
                return;
            }

            var printer = PrintHelper.GetControlPrinterForNonDynamicSchema(FunctionName, this, CurrentResultItem, PatientObject);

            printer.AddControl(this._ctrl.grpQuestions);

            this._ctrl.textBoxDummyDippedIn.Multiline =
                this._ctrl.textBoxDummyHowLong.Multiline =
                    this._ctrl.textBoxFingerHowLong.Multiline = true;

            printer.AddControl(this._ctrl.groupBoxSuttevaner);
            printer.AddControl(this._ctrl.groupBoxBørstevaner);
            printer.AddControl(this._ctrl.groupBoxForsikring);
            printer.AddControl(this._ctrl.grpNotes);

            if (preview)
            {
                printer.PrintPreviewLandscape();
            }
            else
            {
                printer.PrintLandscape();
            }

            this._ctrl.textBoxDummyDippedIn.Multiline =
                this._ctrl.textBoxDummyHowLong.Multiline =
                    this._ctrl.textBoxFingerHowLong.Multiline = false;

        }

        /// <summary>
        /// The params array is read as key/value pairs: an even index holds the key and the next
        /// index holds its value. For example, {"departmentJournal", d, "enabled", true} adds two
        /// entries. patientObject is set first, so a pair with the same key overrides it.
        /// </summary>
        private Guid loadChildUIP(ScrollableControl viewPort, string funcId, params object[] args)
        {
            LaunchFunctionEventAgrs launchArgs = new LaunchFunctionEventAgrs(funcId, false, null, null);
            launchArgs.ViewPort = viewPort;
            launchArgs.FuncArgs["patientObject"] = this.PatientObject;

            for (int i = 0; i < args.Length; i += 2)
            {
                launchArgs.FuncArgs[(string)args[i]] = args[i + 1];
            }
            base.OnFunctionLaunchRequest(this, launchArgs);

            return launchArgs.LaunchedGuid;
        }

        /// <summary>
        /// Unsaved edits can be saved first. The screen then reloads from newResultItem and resets
        /// Save, the dirty flag and Approve.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            if (this.IsDirty)
            {
                if (MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    SaveHealthSchema(this, new EventArgs());
            }
            base.NotifyEnvironmentChange(args);

            this._resultItem = args["newResultItem"] as ResultItem;

            this.PopulateObject(this._resultItem as HealthSchemaDataObject);
            this.CurrentResultItem = this._resultItem;
            this.MenuItemSave.Enabled = false;
            this.IsDirty = false;

            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                MenuItemApprove.Enabled = !this._resultItem.Status.isApproved;
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }

        }

        #region Event handlers

        /// <summary>
        /// Only the first change after a clean state does anything: it marks the screen dirty,
        /// enables Save and disables Approve for dentists, because the edits are not saved yet.
        /// </summary>
        private void _ctrl_ControlChanged(object sender, EventArgs e)
        {
            if (!IsDirty)
            {
                this.IsDirty = true;
                this.MenuItemSave.Enabled = true;
                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    this.MenuItemApprove.Enabled = false;
                }
            }
        }

        public override System.Drawing.Size MinimumSize
        {
            get
            {
                return PrireRel.CybeTor.Framework.Statics.DefaultMinimumSize;
            }
        }

        /// <summary>
        /// setFromResult runs before the control reads the object.
        /// </summary>
        private void PopulateObject(HealthSchemaDataObject resultitem)
        {
            this._dataObject = resultitem;
            this._dataObject.setFromResult();

            _ctrl.PopulateObject(this._dataObject);
        }

        /// <summary>
        /// The control's values are written into the object before PrepareForSave runs on it.
        /// </summary>
        private void CollectAndPrepareSave(HealthSchemaDataObject objHealth)
        {
            this._ctrl.FillDataObject(objHealth);
            objHealth.PrepareForSave();
        }

        private void SaveHealthSchema(object sender, EventArgs e)
        {
            // The manager enters edit mode before anything else. Any failure cancels that edit and
            // rethrows, and the cursor is restored in every case.
            CBM.Edit();

            try
            {

                Cursor.Current = Cursors.WaitCursor;

                HealthSchemaDataObject dataobjLast = null;
                HealthSchemaDataObject dataobj;

                //Find seneste Reult...
                foreach (ResultItem r in this._intervention.Results)
                {
                    if (r.SKSCode == "TMTDA")
                    {
                        if (dataobjLast == null || r.statusHistory[r.statusHistory.Count - 1].Documented.Date > dataobjLast.statusHistory[dataobjLast.statusHistory.Count - 1].Documented.Date)
                        {
                            dataobjLast = (HealthSchemaDataObject)r;
                        }
                    }
                }

                if (dataobjLast == null) dataobjLast = new HealthSchemaDataObject();

                // A fresh result item is created for every save, and the loaded _resultItem is
                // not edited.
                dataobj = (HealthSchemaDataObject)CBM.createResultItem("TMTDA");

                // The form values go into the newly created item, not into the loaded result.
                this.CollectAndPrepareSave(dataobj);

                // The new item is added to the intervention and given its status code before the
                // single commit.
                this._intervention.Results.Add(dataobj);
                dataobj.Status.SKScode = "TMTAB01";

                CBM.Commit();
                // After the commit, both the current result and the loaded result point to the new
                // item, so Approve acts on the saved data.
                this.CurrentResultItem = dataobj;
                this._resultItem = dataobj;
                if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
                {
                    MenuItemApprove.Enabled = !dataobj.Status.isApproved;
                }
                else
                {
                    MenuItemApprove.Enabled = false;
                }
                this.MenuItemSave.Enabled = false;
                this.IsDirty = false;
            }
            catch (Exception)
            {
                if (CBM.InEditMode)
                {
                    CBM.Cancel();
                }

                throw;
            }
            finally
            {
                Cursor.Current = Cursors.Arrow;
            }
        }

        /// <summary>
        /// When a callback is required, the manager, the intervention and its first diagnosis are
        /// returned. The intervention is therefore expected to have at least one diagnosis.
        /// </summary>
        public override void Close()
        {
            if (this.QueryClose())
            {
                if (this.IsCallbackRequired)
                {
                    FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
                    fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    fcea.ReturnValues["cbm"] = this.CBM;
                    fcea.ReturnValues[CONST_INTERVENTION_OBJECT_KEY] = this._intervention;
                    fcea.ReturnValues["diagnoseItem"] = _intervention.Diagnoses[0];

                    this.OnFunctionCompletion(this, fcea);
                }
                base.Close();
            }
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// A dentist's approval is committed with their user id, which disables the button and
        /// raises the status change event. For other users the button is only disabled.
        /// </summary>
        private void MenuItemApprove_Click(object sender, EventArgs e)
        {
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {

                CBM.Edit();

                // This approves _resultItem, which a save replaces with the newly saved result.
                this._resultItem.Status.Approve(this.LoggedUserProfile.UserId);

                CBM.Commit();

                MenuItemApprove.Enabled = false;
                OnApproveSatusChanged(sender, e);
            }
            else
            {
                if (MenuItemApprove.Enabled)
                {
                    MenuItemApprove.Enabled = false;
                }
            }
        }
        #endregion
    }
}
