/*
 * Runs the mother-side welfare schema screen for one child and parent. Visit records from the
 * child's course are loaded into five slots, one per visit type, shown in a
 * ParentWelfareMotherSchemaControl, and edited one visit at a time. startFunction must come first
 * to take the child, parent and business manager from its arguments and create the control with
 * all visits locked. PrepareData loads the data, and DataReady displays it and enables the
 * control. The edit, save and cancel handlers coordinate through isEditing and
 * currentEditingVistation, and a saved visit is stored, announced through OnObjectPush, optionally
 * followed by a standard activity, and then reloaded.
 */
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public class ParentWelfareMotherSchemaUIP : BaseUIPThreaded
    {
        #region Overriden Methods

        /// <summary>
        /// Sets only the function identity; the wrapper in this namespace passes the same F4100
        /// value to its base constructor.
        /// </summary>
        public ParentWelfareMotherSchemaUIP()
        {
            //Set the FunctionID and the FunctionName 
            FunctionID   = "F4100";
            FunctionName = "Forældretrivsel Skema Mor";
        }

        /// <summary>
        /// Delegates with null, which the overload rejects with InvalidOperationException, so the
        /// function cannot start without arguments.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // Nothing is assigned unless the child, parent and business manager are all present
            // and non-null; an entry of the wrong type then fails at its cast below.
            if (args == null || args.Count == 0 || args["childObject"] == null || args["parentObject"] == null || args["businessManager"] == null)
            {
                throw new InvalidOperationException("Cannot call parentwelfare schema without a child, parent and businessManager object");
            }
            childObject  = (ChildObject)args["childObject"];
            parentObject = (ParentObject)args["parentObject"];
            BM           = (ParentWelfareMotherJournalSchemaBusinessManager)args["businessManager"];
            ctrl         = new ParentWelfareMotherSchemaControl();
            
            // The control becomes the framework's main control and stays disabled until DataReady
            // runs.
            MainControl                           =  ctrl;
            ctrl.SaveVisitation                   += _ctrl_SaveVisitation;
            ctrl.CancelVisitation                 += Ctrl_CancelVisitation;
            ctrl.Enabled                          =  false;
            ctrl.EditVisitation                   += _ctrl_EditVisitation;
            ctrl.VisitationSelectedForEditing     += Ctrl_VisitationSelectedForEditing;
            // Locks every visit type up front. Casting the loop index assumes the enum values run
            // from 0 to count minus 1, which are also the slot indexes.
            var visitationTypes = Enum.GetNames(typeof(ParentWelfareMotherSchemaVisitationTypes));
            for (var i = 0; i < visitationTypes.Length; i++)
            {
                var visitationType = (ParentWelfareMotherSchemaVisitationTypes)i;
                ctrl.AllowVisitationEdit(visitationType, false);
            }
        }

        /// <summary>
        /// An empty slot reports editable, so a new visit can be started; a filled slot defers to
        /// its IsEditingAllowed.
        /// </summary>
        private void Ctrl_VisitationSelectedForEditing(ParentWelfareMotherSchemaVisitationTypes visitation)
        {
            if (journalSchemaParentWelfareMotherSchemaDataObjects[(int)visitation] == null )
            {
                ctrl.SelectedVisitCanBeEdited = true;
                return;
            }
            ctrl.SelectedVisitCanBeEdited = journalSchemaParentWelfareMotherSchemaDataObjects[(int)visitation].IsEditingAllowed();
        }

        private void AllowVisitationEdit(ParentWelfareMotherSchemaVisitationTypes visTypes, bool allow)
        {
            ctrl.AllowVisitationEdit(visTypes, allow);
        }

        /// <summary>
        /// A request is ignored while a visit is open, which keeps currentEditingVistation on the
        /// one visit that Save will store.
        /// </summary>
        private void _ctrl_EditVisitation(ParentWelfareMotherSchemaVisitationTypes visitation)
        {
            if (!isEditing)
            {
                if (journalSchemaParentWelfareMotherSchemaDataObjects[(int)visitation] == null)
                {
                    // BM.EnsureObject supplies the visit object, so the slot is non-null for the
                    // check below and for Save.
                    journalSchemaParentWelfareMotherSchemaDataObjects[(int)visitation] = BM.EnsureObject(childObject.ChildId, visitation);
                }

                // If editing is granted, the visit is unlocked and recorded, and choosing another
                // visit is disabled because EnableVisitEditing becomes the negation of true. If it
                // is refused, only a debug message is logged.
                if (journalSchemaParentWelfareMotherSchemaDataObjects[(int)visitation].IsEditingAllowed())
                {
                    AllowVisitationEdit(visitation, true);

                    isEditing = true;
                    currentEditingVistation = visitation;
                    ctrl.EnableVisitEditing = !isEditing;
                }
                else
                {
                    Log.Debug("Unable to edit this schema.");
                }
                // Save and cancel are shown only when editing was granted, so Save always has an
                // open visit.
                ctrl.EnableSaveCancel(isEditing);
            }

        }
        #region DataLoading

        /// <summary>
        ///   Data preparation, get information from the database
        /// </summary>
        protected override void PrepareData()
        {
            // Creates the slot arrays that DataReady checks for null before displaying them.
            LoadSchemaData();

        }

        /// <summary>
        ///     Display data
        /// </summary>
        protected override void DataReady()
        {
            // If the arrays were never created, the display step is skipped, but the control is
            // still enabled.
            if (journalSchemaParentWelfareMotherSchemaDataObjects != null)
            {
                DisplaySchemaData();
            }
            ctrl.Enabled = true;
        }

        #endregion DataLoading

        public override bool Save()
        {
            base.Save();

            // Reads the slot for currentEditingVistation directly, so the object must have been
            // placed there by _ctrl_EditVisitation.
            ParentWelfareMotherJournalSchemaDataObject obj = journalSchemaParentWelfareMotherSchemaDataObjects[(int)currentEditingVistation];

            // The control's values are written into the object before IsValid, so a rejected form
            // still leaves them in the in-memory object.
            ctrl.FillDataObj(obj, currentEditingVistation);
            Log.Debug(obj.GenerateContentString());
            
            
            // An invalid form shows a message and returns false, with the visit still unlocked and
            // isEditing still true, so the user can carry on editing.
            if (ctrl.IsValid(currentEditingVistation))
            {
                try
                {
                    // Locking comes before the store call. If BM.save throws, the visit stays
                    // locked, finally clears isEditing, and no reload happens.
                    AllowVisitationEdit(currentEditingVistation, false);
                    BM.save(obj);
                    FunctionArguments argument = new FunctionArguments();
                    argument["guid"] = TaskID;
                    argument["course"] = this.course;
                    argument["bm"] = BM;
                    // The pushed arguments carry the task id, the course from the last load (null
                    // if there was none) and this business manager.
                    ObjectPushEventArgs eventArg = new ObjectPushEventArgs(1, argument);
                    OnObjectPush(this, eventArg);

                    // When the visit is marked as referred, a standard activity for the parent is
                    // launched after the push.
                    if (ctrl.IsReferred(currentEditingVistation))
                    {
                        InitiateNewActivity();
                    }

                    Log.Debug("Object successfuly saved.");
                }
                finally
                {
                    isEditing = false;
                }
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("Skemaet er ikke gemt, da det ikke er komplet udfyldt.");
                return false;
            }


            // The reload replaces both arrays, so the screen shows stored data, and
            // DisplaySchemaData ends editing.
            ReloadAndDisplaySchemaData();
            return true;
        }

        private void _ctrl_SaveVisitation(object sender, EventArgs e)
        {
            // The result is ignored; Save itself reports an incomplete form to the user.
            Save();

        }
        private void InitiateNewActivity()
        {
            ParentUIHelper.LaunchStandardActivity(this, parentObject);
        }
        private void LoadSchemaData()
        {
            // A null course leaves all five slots empty, since the arrays are recreated below
            // regardless.
            course = BM.FindCourse(childObject.ChildId);

            const int LEN = 5;
            
            // New arrays are created on every load, so objects that existed only in the previous
            // array are discarded.
            journalSchemaParentWelfareMotherSchemaDataObjects = new ParentWelfareMotherJournalSchemaDataObject[LEN];
            journalSchemaDataHeaderObjects = new JournalSchemaDataHeaderObject[LEN];

            if (course != null)
            {
                var headers = BM.getHeaders(course);
            
                if (headers.Length != 0)
                {
                    // Both the created pair and the last-changed pair start from the first header
                    // and are widened in the loop.
                    schemaCreated = headers[0].DocumentedDate;
                    schemaCreatedBy = UIHelper.GetPersonInitials(headers[0].DocumentedBy);

                    schemaLastChanged = headers[0].DocumentedDate;
                    schemaLastChangedBy = UIHelper.GetPersonInitials(headers[0].DocumentedBy);
                    
                    foreach (var header in headers)
                    {
                        // Throws InvalidCastException if BM returns anything other than the mother
                        // data object type.
                        ParentWelfareMotherJournalSchemaDataObject dataObject = (ParentWelfareMotherJournalSchemaDataObject)BM.getDataObject(header);
                        dataObject.Header = header;
                        
                        // Each listed visit code has its own slot, including slot 0. An unlisted
                        // code fills no slot but still affects the dates, and a repeated code
                        // keeps the header seen last.
                        switch (dataObject.ControlVisitType.Value)
                        {
                            case "TMSAWB001E":
                                journalSchemaParentWelfareMotherSchemaDataObjects[0] = dataObject;
                                journalSchemaDataHeaderObjects[0] = header;
                                break;
                            case "TMSAWB001A":
                                journalSchemaParentWelfareMotherSchemaDataObjects[1] = dataObject;
                                journalSchemaDataHeaderObjects[1] = header;
                                break;
                            case "TMSAWB001B":
                                journalSchemaParentWelfareMotherSchemaDataObjects[2] = dataObject;
                                journalSchemaDataHeaderObjects[2] = header;
                                break;
                            case "TMSAWB001C":
                                journalSchemaParentWelfareMotherSchemaDataObjects[3] = dataObject;
                                journalSchemaDataHeaderObjects[3] = header;
                                break;
                            case "TMSAWB001D":
                                journalSchemaParentWelfareMotherSchemaDataObjects[4] = dataObject;
                                journalSchemaDataHeaderObjects[4] = header;
                                break;
                        }

                        // Example: header dates 10, 4, 12 give created 4 at the second header and
                        // last changed 12 at the third. Only one branch can apply, as a date under
                        // the minimum cannot exceed the maximum.
                        if (header.DocumentedDate < schemaCreated)
                        {
                            schemaCreated = header.DocumentedDate;
                            schemaCreatedBy = UIHelper.GetPersonInitials(header.DocumentedBy);
                        }
                        else if (header.DocumentedDate > schemaLastChanged)
                        {
                            schemaLastChanged = header.DocumentedDate;
                            schemaLastChangedBy = UIHelper.GetPersonInitials(header.DocumentedBy);
                        }
                        
                    }
                }
            }

        }
        private void DisplaySchemaData()
        {
            // Walks all five slots and fills the control only for visits that were loaded.
            for (var i = 0; i < journalSchemaParentWelfareMotherSchemaDataObjects.Length; i++)
            {
                if (journalSchemaParentWelfareMotherSchemaDataObjects[i] != null)
                {
                    var type = (ParentWelfareMotherSchemaVisitationTypes) i;
                    ctrl.FillGUI(journalSchemaParentWelfareMotherSchemaDataObjects[i], type);
                }
            }

            // When no headers were found, these keep the values of an earlier load, or the
            // DateTime and string defaults on the first load.
            ctrl.CreatedBy = schemaCreatedBy;
            ctrl.CreatedDate = schemaCreated;
            ctrl.LastChangedBy = schemaLastChangedBy;
            ctrl.LastChanged = schemaLastChanged;
            
            SetUIStatuses();

            // Ends any edit, so a reload triggered from NotifyEnvironmentChange also closes an
            // open visit without saving it.
            isEditing = false;
        }

        private void ReloadAndDisplaySchemaData()
        {
            LoadSchemaData();
            DisplaySchemaData();
        }

        private void SetUIStatuses()
        {
            // Becomes true as soon as one slot is empty or editable, and the break stops at that
            // slot. Example: with slots 0 and 1 filled and locked and slot 2 empty, the loop ends
            // at i = 2 with true.
            bool anyEditAllowed = false;

            for (int i = 0, count = journalSchemaParentWelfareMotherSchemaDataObjects.Length; i < count; ++i)
            {
                if ( journalSchemaParentWelfareMotherSchemaDataObjects[i] == null)
                {
                    anyEditAllowed = true;
                }
                else if (journalSchemaParentWelfareMotherSchemaDataObjects[i].IsEditingAllowed())
                {
                    anyEditAllowed = true;
                }
                if (anyEditAllowed)
                {
                    break;
                }
            }
            
            ctrl.EnableVisitEditing = anyEditAllowed;
            // Save and cancel are available only while a visit is open.
            ctrl.EnableSaveCancel(isEditing);
        }

        private void Ctrl_CancelVisitation(object sender, EventArgs e)
        {
            // Discards the edit without storing or reloading, so values that a failed Save copied
            // into the slot object remain there.
            isEditing = false;
            // If no visit was ever opened, currentEditingVistation holds the enum's zero value,
            // and that visit is the one locked.
            AllowVisitationEdit(currentEditingVistation, false);
            ctrl.ClearErrors();
            SetUIStatuses();
        }


        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            // Only the mother data-saved notice for the same child and parent, compared by
            // EntityId, triggers a reload.
            if (args != null && args.Contains("ParentWelfareMotherDataSaved"))
            {
                ParentObject parent = (ParentObject)args["ParentObject"];
                ChildObject child = (ChildObject) args["ChildObject"];

                if ( childObject.EntityId == child.EntityId && parentObject.EntityId == parent.EntityId)
                {
                    ReloadAndDisplaySchemaData();
                }
            }
        }

        /// <summary>
        /// The logger is named after this class through the declaring type of the static
        /// initializer.
        /// </summary>
        private static readonly log4net.ILog Log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);
        private ParentWelfareMotherSchemaControl ctrl;
        private ParentObject parentObject;
        private ChildObject childObject;
        private ParentWelfareMotherJournalSchemaBusinessManager BM;
        private JournalSchemaCourseObject course;
        private DateTime schemaCreated;
        private DateTime schemaLastChanged;
        private string schemaCreatedBy;
        private string schemaLastChangedBy;
        /// <summary>
        /// Meaningful only while isEditing is true; its default is the enum value 0.
        /// </summary>
        private ParentWelfareMotherSchemaVisitationTypes currentEditingVistation;
        private bool isEditing = false;
        /// <summary>
        /// Indexed by visit type value with length 5 and rebuilt on each load; the header array is
        /// filled in step with it.
        /// </summary>
        private ParentWelfareMotherJournalSchemaDataObject[] journalSchemaParentWelfareMotherSchemaDataObjects;
        private JournalSchemaDataHeaderObject[] journalSchemaDataHeaderObjects;

        #endregion Overriden Methods
    }
}
