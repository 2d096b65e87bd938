/*
 * Opens a schema on an intervention, optionally pre-filled from an existing result, and tracks
 * edits through the control's ControlChanged event. The first change enables Save and disables
 * Approve. Save commits a fresh result and makes it current, and Approve commits the approval of
 * that current item.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Orto;

namespace PrireRel.CybeTor.Journal.UI.Orto.OrtoSchema
{
    /// <summary>
    /// Form for one orthodontic schema on an intervention. Every save adds a new result item
    /// instead of editing the shown one, and approval is offered only to dentists.
    /// </summary>
    internal class OrtoSchemaUIP : PatientJournalContextUIPBase
    {
        private ctrlOrtoSchema _ctrl;
        private InterventionItem _intervention;
        private ResultItem _resultItem;

        private const string RESULT_TYPE = "TMTDC";

        public OrtoSchemaUIP()
        {
            FunctionID = "M10320";
            FunctionName = "OrtoSchema";
            setWrappingContext(enumUIPContext.PatientJournal);
        }

        public override void startFunction()
        {
            throw new UnableToStartUIPException("M10320 requires arguments");
        }

        /// <summary>
        /// Arguments: "patientObject" and the intervention are required. The result item is
        /// optional.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            if (PatientObject == null)
            {
                throw new UnableToStartUIPException("M10320 requires a patientObject");
            }

            // A missing or wrongly typed intervention reads as null through the as-cast and stops
            // the start.
            _intervention = args[CONST_INTERVENTION_OBJECT_KEY] as InterventionItem;
            if (_intervention == null)
                throw new NotSupportedException("Ortoschema cannot be invoked without an Intervention");

            _resultItem = args[CONST_RESULT_ITEM_KEY] as ResultItem;

            _ctrl = new ctrlOrtoSchema();
            MainControl = _ctrl;
            MenuItemSave.Click += new EventHandler(SaveOrtoSchema);
            MenuItemClose.Click += new EventHandler(MenuItemClose_Click);
            MenuItemApprove.Click += new EventHandler(MenuItemApprove_Click);
            _ctrl.ControlChanged += new EventHandler(_ctrl_ControlChanged);

            if (_resultItem != null)
            {
                // The existing result is converted to the schema type, and setFromResult loads its
                // fields before the control is filled from it.
                OrtoSchemaDataObject dataObject = (OrtoSchemaDataObject)_resultItem;
                dataObject.setFromResult();
                _ctrl.FillGUI(dataObject);
                // Approve is offered only to a dentist and only while the shown result is
                // unapproved.
                MenuItemApprove.Enabled = LoggedUserProfile.IsInRole(enumUserRoles.Dentist) && !_resultItem.Status.isApproved;
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }

            // Filling the control raises ControlChanged, so the dirty state is reset afterwards.
            MenuItemSave.Enabled = false;
            IsDirty = false;
        }

        private void _ctrl_ControlChanged(object sender, EventArgs e)
        {
            // Only the first change after a clean state toggles the menus. Approve stays off until
            // a save, because the shown result no longer matches the form.
            if (!IsDirty)
            {
                IsDirty = true;
                MenuItemSave.Enabled = true;
                MenuItemApprove.Enabled = false;
            }
        }

        private void SaveOrtoSchema(object sender, EventArgs e)
        {
            // Edit is entered before the try, so a failure in Edit itself skips the cancel in the
            // catch.
            CBM.Edit();
            try
            {
                Cursor.Current = Cursors.WaitCursor;

                OrtoSchemaDataObject newObj = (OrtoSchemaDataObject)CBM.createResultItem(RESULT_TYPE);
                _ctrl.FillDataObject(newObj);
                newObj.prepareForSave();

                // The new result is attached to the intervention and given its status inside the
                // same edit as its creation.
                _intervention.Results.Add(newObj);
                newObj.Status.SKScode = "TMTAB01";

                CBM.Commit();

                // Both the current result and the local field now point at the new item, so
                // Approve acts on it.
                CurrentResultItem = newObj;
                _resultItem = newObj;
                MenuItemApprove.Enabled = LoggedUserProfile.IsInRole(enumUserRoles.Dentist) && !newObj.Status.isApproved;
                MenuItemSave.Enabled = false;
                IsDirty = false;
            }
            catch (Exception)
            {
                // The edit is rolled back and the exception rethrown, so a failed save leaves the
                // form dirty and Save enabled.
                if (CBM.InEditMode) CBM.Cancel();
                throw;
            }
            finally
            {
                Cursor.Current = Cursors.Arrow;
            }
        }

        private void MenuItemClose_Click(object sender, EventArgs e)
        {
            if (IsDirty)
            {
                // Answering No drops the dirty flag before QueryClose is asked, and a save that
                // throws stops the close.
                if (MessageBox.Show("Skal ændringerne gemmes?", "", MessageBoxButtons.YesNo) == DialogResult.Yes)
                    SaveOrtoSchema(sender, e);
                else
                    IsDirty = false;
            }

            if (QueryClose())
            {
                Close();
            }
        }

        private void MenuItemApprove_Click(object sender, EventArgs e)
        {
            // The role is checked again on click; a non-dentist only gets the menu item disabled.
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                CBM.Edit();
                _resultItem.Status.Approve(LoggedUserProfile.UserId);
                CBM.Commit();
                MenuItemApprove.Enabled = false;

                OnApproveSatusChanged(sender, e);
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }
        }
    }
}
