/*
 * Hosts a dynamic questionnaire for one patient and intervention. It loads a schema definition and
 * its XML layout into a questions panel, shows a saved result item's answers, and saves edits as a
 * new result item. startFunction needs a schema, an intervention and a patient. InitUIP then
 * builds the control, wires menu and panel events and calls OnResultItemChange, which picks the
 * schema version through DynamicSchemaHelper and loads the answers. Saving Base64-encodes each
 * answer, splits long ones into numbered chunks, stamps the schema version and commits through the
 * patient's continuation business manager, and loading reverses this. Approval is offered only to
 * dentists and only for the newest result of the intervention.
 */
using log4net;
using System;
using System.Collections;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using static PrireRel.Framework.PrintTools;
using PrireRel.CybeTor.DynamicSchema;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.DynamicSchema.UI.View
{
    public class DynamicSchemaUIP : PatientJournalContextUIPBase
    {
        private ctrlDynamicSchema ctrl;
        private InterventionItem _intervention;
        private PrireRel.Interfaces.IPatient _patient;
        private PrireRel.General.SchemaDefinitionObject _schema;
        private string _schemaSKS;

        /// <summary>
        /// Link commands added as dynamic menu items; they are kept so their menu items and
        /// handlers can be removed when another schema loads.
        /// </summary>
        private ArrayList _links = null;

        /// <summary>
        /// When true, QueryClose skips the unsaved-changes prompt and InitializeUI keeps saving
        /// disabled.
        /// </summary>
        private bool viewOnly = false;


        public DynamicSchemaUIP()
        {

            FunctionID = "M4008";
            FunctionName = "Skema View";
            setWrappingContext(enumUIPContext.PatientJournal);
        }
        /// <summary>
        /// Prompts only when there are unsaved changes in an editable view. Yes saves and then
        /// allows closing, No clears the dirty flag and allows closing, and Cancel returns false so
        /// the view stays open.
        /// </summary>
        public override bool QueryClose()
        {
            if (IsDirty && !viewOnly)
            {
                switch (DisplayUserMessage(Resources.patientDataUIPqueryClose,
                    MessageBoxButtons.YesNoCancel))
                {
                    case DialogResult.Yes:
                        SaveResultItem();
                        break;
                    case DialogResult.No:
                        IsDirty = false;
                        break;
                    case DialogResult.Cancel:
                        return false;
                }
            }

            return true;
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            // Switches the shown item through the "newResultItem" argument; a value that isn't a
            // ResultItem becomes null, which resets the view to an empty form.
            ResultItem ri = args["newResultItem"] as ResultItem;
            OnResultItemChange(ri);
        }


        public override void startFunction()
        {

            base.startFunction();
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            // Direct casts, so values of another type throw here before any check runs.
            _schema = (PrireRel.General.SchemaDefinitionObject)args["schemaDefinitionObject"];
            _intervention = (InterventionItem)args[CONST_INTERVENTION_OBJECT_KEY];
            _patient = (PrireRel.Interfaces.IPatient)args["patientObject"];
            ResultItem ri = args[CONST_RESULT_ITEM_KEY] as ResultItem;
            // Only a bool true makes the view read-only; it is read before InitUIP enables saving.
            viewOnly = (args.Contains("viewOnly") && args["viewOnly"] is bool && (bool)args["viewOnly"]);
            if (_schema != null && _intervention != null && _patient != null)
            {
                // An explicit schemaSKS argument wins; without one, the schema's own SKS code is
                // used.
                string schemaSKS = args["schemaSKS"] as string;
                if (_schema != null && schemaSKS == null)
                {
                    schemaSKS = _schema.SKSKode;
                }
                SchemaSKS = schemaSKS;
                InitUIP(ri);
            }
            else
            {
                throw new UnableToStartUIPException("M4008 cannot start without patient, intervention and a schema");
            }
        }

        #region IDisposable Members
        public override void Dispose()
        {
            // Unhooks the approval handler so the current item no longer holds a reference to this
            // view through the event.
            var ri = CurrentResultItem;
            if (ri != null)
            {
                ri.Status.StatusApproved -= Status_StatusApproved;
            }
            base.Dispose();
        }
        #endregion

        public string SchemaSKS
        {
            get
            {
                return _schemaSKS;
            }
            set
            {
                _schemaSKS = value;
            }
        }

        /// <summary>
        /// Creating and deleting are disabled in this view. OnResultItemChange runs after the panel
        /// events are hooked; any FieldChanged raised while the layout and answers load is cleared
        /// by the IsDirty = false at the end of InitializeUI.
        /// </summary>
        private void InitUIP(ResultItem ri)
        {
            ctrl = new ctrlDynamicSchema();
            MainControl = ctrl;

            MenuItemCancel.Click += OnCancelClick;
            MenuItemClose.Click += OnCloseClick;
            MenuItemSave.Click += OnSaveClick;
            MenuItemPrint.Click += OnPrintClick;
            MenuItemApprove.Click += OnMenuItemApproveClick;

            MenuItemCreate.Enabled = false;
            MenuItemDelete.Enabled = false;
            try
            {

                ctrl.questionsPanel1.FieldChanged += new EventHandler(questionsPanel1_FieldChanged);
                ctrl.questionsPanel1.UIPLaunchEvent += new UIPLaunchEventHandler(questionsPanel1_UIPLaunchEvent);
                ctrl.questionsPanel1.SchemaDataRequest += new SchemaDataRequestEventHandler(questionsPanel1_SchemaDataRequest);

                OnResultItemChange(ri);

                ctrl.questionsPanel1.Dock = DockStyle.Fill;
            }
            catch (Exception ex)
            {
                Console.WriteLine(ex);
                throw;
            }
        }

        public override Size MinimumSize
        {
            get
            {
                // Follows the control created in InitUIP, so reading it before InitUIP fails
                // because ctrl is still null.
                return new Size(ctrl.Width, ctrl.Height);
            }
        }
        private void OnPrintClick(object sender, EventArgs e)
        {
            var window = WrapperWindow;
            if (window != null)
            {
                // Printing needs the wrapper window; without one, the click does nothing.
                PrintDynamicSchema.PrintForm(window, Statics.StyleSheetFileName);
            }
        }
        private void OnCloseClick(object sender, EventArgs e)
        {
            if (QueryClose())
            {
                Close();
            }
        }
        /// <summary>
        /// With no item, it shows an empty form for the SKS code alone and offers no approval.
        /// Otherwise the item becomes current, its approval event is hooked, and Approve is enabled
        /// for a dentist when the item is not yet approved. The form is then rebuilt and marked
        /// clean.
        /// </summary>
        private void OnResultItemChange(ResultItem ri)
        {
            if (ri == null)
            {
                MenuItemApprove.Enabled = false;
                InitializeUI(SchemaSKS, null);
                return;
            }
            CurrentResultItem = ri;
            ri.Status.StatusApproved += Status_StatusApproved;
            if (LoggedUserProfile.IsInRole(enumUserRoles.Dentist))
            {
                MenuItemApprove.Enabled = !ri.Status.isApproved;
            }
            else
            {
                MenuItemApprove.Enabled = false;
            }
            InitializeUI(SchemaSKS, ri);
            IsDirty = false;
        }
        private void OnMenuItemApproveClick(object sender, EventArgs e)
        {
            ResultItem ri = CurrentResultItem;
            // Approves inside an Edit/Commit pair on the continuation manager, then reloads the
            // item so the menu states reflect the new status.
            if (IsLatestSchema(ri))
            {
                var cont = BusinessManagers.continuationBusinessManager(_patient);
                cont.Edit();
                ri.Status.Approve(LoggedUserProfile.UserId);
                cont.Commit();
                OnResultItemChange(ri);
            }
            else
            {
                MessageBox.Show("Du kan kun godkende den seneste version af skemaet", FunctionName);
            }
        }

        /// <summary>
        /// Returns false as soon as any result of the intervention, whatever its SKS code, has a
        /// later Documented.Date than the item. Equal dates, including the item's own, don't block
        /// approval.
        /// </summary>
        private bool IsLatestSchema(ResultItem item)
        {
            foreach (ResultItem other in _intervention.Results)
            {
                if (other.Status.Documented.Date > item.Status.Documented.Date)
                    return false;
            }
            return true;
        }

        private void InitializeUI(string schemaSKS, ResultItem ri)
        {
            // Both values are null when there is no item; GetSchemaDefinition then picks the
            // newest definition.
            DateTime? schemaVersion = DynamicSchemaHelper.GetSchemaVersion(ri);
            DateTime? riDate = null;
            if (ri != null)
            {
                riDate = ri.Status.Documented.Date;
            }
            PrireRel.General.SchemaDefinitionObject sdo = DynamicSchemaHelper.GetSchemaDefinition(schemaSKS, schemaVersion, riDate);
            if (sdo != null)
            {
                // Answers load after the layout because LoadResultItem asks the panel for its
                // answer list to learn which SKS codes to read.
                LoadSchemaDefinition(sdo);
                LoadResultItem(ri);
                PickResultItem(ri);
            }
            IsDirty = false;
            // Saving is enabled only when the item has no version or its version is the newest
            // definition, and the view is not view-only. Items stored under an older schema
            // edition therefore can't be saved from here.
            MenuItemSave.Enabled = DynamicSchemaHelper.IsLatestSchemaDefinition(schemaSKS, schemaVersion) && !viewOnly;

        }
        /// <summary>
        /// Hands the item's documented date to each question on the panel.
        /// </summary>
        private void PickResultItem(ResultItem ri)
        {
            if (ri == null)
                return;

            foreach (QuestionItem q in ctrl.questionsPanel1.QuestionItems)
            {
                q.PickResultItem(ri.Status.Documented.Date);
            }
        }

        public ArrayList Links
        {
            get
            {
                if (_links == null)
                {
                    _links = new ArrayList();
                }
                return _links;
            }
            set { _links = value; }
        }

        private void LoadSchemaDefinition(PrireRel.General.SchemaDefinitionObject schema)
        {
            _schema = schema;
            // The schema data stored under the definition's Id holds the XML layout that the panel
            // loads.
            var sdo = (PrireRel.General.SchemaData.SchemaDataObject)PrireRel.CybeTor.Data.DataManagerFactory.SchemaDataDataManager.GetObjectByID(schema.Id.ToString());
            string configXML = sdo.ConfigData;
            ctrl.questionsPanel1.LoadXML(configXML);
            ArrayList links = ctrl.questionsPanel1.GetLinks();
            // Removes the previous schema's link commands from the menu before the new ones are
            // added.
            ClearLinks();
            foreach (string linkname in links)
            {
                CommandBase cmd = new CommandBase(linkname, linkname, enumCommandState.Approved, OnLinkClick);
                AddDynamicMenuItem(cmd);
                this.Links.Add(cmd);
            }
        }
        private void ClearLinks()
        {
            foreach (CommandBase cmd in this.Links)
            {
                cmd.Click -= OnLinkClick;
                RemoveDynamicMenuItem(cmd);
            }
        }
        private void OnLinkClick(object sender, EventArgs e)
        {
            CommandBase cmd = sender as CommandBase;
            if (cmd != null)
            {
                // The command's Name is the link name read from the XML, which the panel uses to
                // find the link.
                ctrl.questionsPanel1.ActivateLink(cmd.Name);
            }
        }
        private void questionsPanel1_UIPLaunchEvent(object sender, UIPLaunchRequestEventArgs args)
        {
            // Functions launched from the panel receive this view's patient and intervention.
            // After the launch request, the host view and the launched id are written back into
            // args for the panel.
            args.FunctionArgs["patientObject"] = _patient;
            args.FunctionArgs[CONST_INTERVENTION_OBJECT_KEY] = _intervention;
            LaunchFunctionEventAgrs ea = new LaunchFunctionEventAgrs(args.FunctionID, args.FunctionArgs);
            ea.ViewPort = args.ViewPort;
            OnFunctionLaunchRequest(this, ea);
            args.HostUIP = this;
            args.GuidLaunchedUIP = ea.LaunchedGuid;
        }

        private void questionsPanel1_FieldChanged(object sender, EventArgs e)
        {
            // Any edit on the panel marks the view dirty, which QueryClose checks before closing.
            IsDirty = true;
        }

        private void OnSaveClick(object sender, EventArgs e)
        {
            SaveResultItem();
        }

        private void OnCancelClick(object sender, EventArgs e)
        {
            Close();
        }




        /// <summary>
        /// Writes the panel's answers as a new result item rather than changing the shown one; if
        /// the panel returns no answers, nothing is saved. InvokeSave runs on the panel before the
        /// answers are read.
        /// </summary>
        public void SaveResultItem()
        {
            if (_intervention == null)
            {
                throw new System.NullReferenceException("Intervention is null (save)");
            }

            ctrl.questionsPanel1.InvokeSave();

            ArrayList answers = ctrl.questionsPanel1.GetAnswers();

            if (answers.Count > 0)
            {
                var cont = BusinessManagers.continuationBusinessManager(_patient);
                cont.Edit();

                try
                {
                    var ri = cont.createResultItem(_schema.SKSKode);

                    // The version stamp lets a later load pick this exact schema edition.
                    DynamicSchemaHelper.SetSchemaVersion(ri, _schema.Version);
                    string cryptAns = "";

                    foreach (Answer answer in answers)
                    {
                        // The cast requires every Value to be a string. A null value encodes to an
                        // empty string and is then not stored at all.
                        cryptAns = (string)answer.Value;
                        cryptAns = DynamicSchemaHelper.base64Encode(cryptAns);

                        if (cryptAns.Length > 0 && cryptAns.Length <= 4000)
                        {
                            /*
                             * We are gathering a answer which answer length is less than 4000 chars.
                             * Add the answer as we are used to.
                             */
                            ri.addString(answer.SKSCode, cryptAns);
                        }
                        else if (cryptAns.Length > 4000)
                        {
                            /*
                             * We are gathering a answer which answer length is more than 4000 chars.
                             * This however needs to be split into multible 4000 char segments
                             * and stored with a seq tag {seqxxx} and add the other parts with the the rest as well.
                             * We do this because we are suffering from bad sks code design which stores
                             * an answer per sks code. Which means that only 4000 chars are storable in each field.
                             */

                            ArrayList cryptAnsParts = new ArrayList();

                            // Chunks of 3990 leave room for the 10-character "{seqNNNNN}" tag
                            // within 4000. For 9000 encoded characters, parts start at 0, 3990 and
                            // 7980 with lengths 3990, 3990 and 1020, tagged {seq00000} to
                            // {seq00002}.
                            for (uint i = 0; i < cryptAns.Length; i += 3990)
                            {
                                try
                                {
                                    // Substring throws when fewer than 3990 characters remain, and
                                    // the catch then takes the rest.
                                    cryptAnsParts.Add(cryptAns.Substring((int)i, 3990));
                                }
                                catch (System.ArgumentOutOfRangeException)
                                {
                                    // the last part of the string will be less than 3990 chars, which will result in a exception:
                                    cryptAnsParts.Add(cryptAns.Substring((int)i));
                                }
                            }

                            int x = 0;
                            foreach (string cryptAnsPart in cryptAnsParts)
                            {
                                string tagged = "{seq" + String.Format("{0:00000}", x) + "}" + cryptAnsPart;
                                ri.addString(answer.SKSCode, tagged);
                                ++x;
                            }
                        }
                    }
                    // The new item joins the intervention and gets its status code before the
                    // commit.
                    _intervention.Results.Add(ri);
                    ri.Status.SKScode = "TMTABD01";
                    cont.Commit();
                    IsDirty = false;
                    OnResultItemChange(ri);

                }
                catch (System.Exception ex)
                {
                    Console.Write(ex);
                    log.Error("An exception occured while trying to save schema [" + _schema.Name + "]", ex);
                    // On any failure the edit is cancelled if it is still open, and the exception
                    // is rethrown to the caller.
                    if (cont.InEditMode)
                    {
                        cont.Cancel();
                    }
                    throw;
                }
            }

        }

        /// <summary>
        /// Uses the panel's answer list only for its SKS codes and reads each code's stored
        /// strings. A single value is decoded directly, several values are joined in order and then
        /// decoded, and no values give an empty answer.
        /// </summary>
        private void LoadResultItem(ResultItem ri)
        {
            if (ri == null)
                return;

            ArrayList aa = new ArrayList();

            foreach (string sks in GetAllAnsSKSCodes())
            {
                string dryValue = string.Empty;

                string[] cryptArray = ri.getStringValueArray(sks);

                if (cryptArray.Length == 1)
                {
                    dryValue = DynamicSchemaHelper.base64Decode(cryptArray[0]);

                }
                else if (cryptArray.Length > 1)
                {
                    /*
                     * We have an answer with more than 4000 chars. 
                     * (One or more sks codes was generated to make it possible to store the answer)
                     * Load the crypt answer parts and rebuild it, so we can
                     * decrypt it and put it to the answer object.
                     */
                    string cryptAnswer = string.Empty;

                    int x = 0;
                    foreach (string cryptAnswerPart in cryptArray)
                    {
                        // A part is used only when its tag matches its position; a part without
                        // the expected tag is skipped, but the index still advances. For example,
                        // "{seq00001}abc" in second place contributes "abc".
                        if (cryptAnswerPart.StartsWith("{seq" + String.Format("{0:00000}", x) + "}"))
                        {
                            cryptAnswer += cryptAnswerPart.Substring(cryptAnswerPart.IndexOf("}")+1);
                        }
                        ++x;
                    }
                    dryValue = DynamicSchemaHelper.base64Decode(cryptAnswer);
                }

                Console.WriteLine("{0} {1}", sks, dryValue);

                var answer = new Answer();
                answer.SKSCode = sks;
                answer.Key = sks;//hack to do binding
                answer.Value = dryValue;

                aa.Add(answer);
            }
            // The panel controls are set up with the intervention and item before the answers are
            // applied.
            ctrl.questionsPanel1.InitializeUIPControls(_intervention, ri);

            ctrl.questionsPanel1.SetAnswers(aa);
        }

        private ArrayList GetAllAnsSKSCodes()
        {
            ArrayList ans = new ArrayList();

            foreach (Answer a in ctrl.questionsPanel1.GetAnswers())
            {
                ans.Add(a.SKSCode);
            }

            return ans;

        }

        private void Status_StatusApproved(object sender, EventArgs e)
        {
            ResultItem ri = CurrentResultItem;
            // Unhooks first because OnResultItemChange hooks the same handler again.
            ri.Status.StatusApproved -= Status_StatusApproved;
            OnResultItemChange(ri);
        }

        /// <summary>
        /// Serves data the panel asks for by key: the intervention, its department journal, the
        /// patient, or "resultItem:&lt;code&gt;". The last returns the result of that code with the
        /// latest Documented.Date, or null if there is none. Unknown keys and a null argument leave
        /// the data unset.
        /// </summary>
        private void questionsPanel1_SchemaDataRequest(object sender, SchemaDataRequestEventArgs e)
        {
            if (e != null)
            {
                if (e.key.Equals(CONST_INTERVENTION_OBJECT_KEY))
                {
                    e.data = _intervention;
                }
                else if (e.key.Equals("departmentJournal"))
                {
                    e.data = GetDepartmentJournalForIntervention(_intervention);
                }
                else if (e.key.Equals("patientObject"))
                {
                    e.data = _patient;
                }
                else if (e.key.StartsWith("resultItem:"))
                {
                    string resultItemSKSCode = e.key.Substring("resultItem:".Length);
                    ResultItem latestResultItem = null;
                    foreach (ResultItem item in _intervention.Results)
                    {
                        if (item.SKSCode.Equals(resultItemSKSCode))
                        {
                            if (latestResultItem == null)
                            {
                                latestResultItem = item;
                            }
                            if (item.Status.Documented.Date > latestResultItem.Status.Documented.Date)
                            {
                                latestResultItem = item;
                            }
                        }
                    }
                    e.data = latestResultItem;
                }
            }
        }
        /// <summary>
        /// Walks up ParentDiagnose and returns the first ancestor whose SKS code starts with
        /// "TMTJOUR". The diagnose itself is never tested, and null is returned at the top of the
        /// chain.
        /// </summary>
        public static DiagnoseItem GetDepartmentJournalForDiagnose(DiagnoseItem di)
        {
            if (di == null)
            {
                return null;
            }
            if (di.ParentDiagnose != null)
            {
                if (di.ParentDiagnose.SKSCode.StartsWith("TMTJOUR"))
                {
                    return di.ParentDiagnose;
                }
                else
                {
                    return GetDepartmentJournalForDiagnose(di.ParentDiagnose);
                }
            }
            else
            {
                return null;
            }
        }

        public static DiagnoseItem GetDepartmentJournalForIntervention(InterventionItem ii)
        {
            if (ii == null)
            {
                return null;
            }
            // Only the first diagnose of the intervention is followed.
            if (ii.Diagnoses != null && ii.Diagnoses.Count > 0)
            {
                var parentDiagnose = GetDepartmentJournalForDiagnose(ii.Diagnoses[0]);
                return parentDiagnose;
            }
            else
            {
                return null;
            }
        }

        #region logging
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        #endregion
    }
}
