/*
 * Runs a schema designer: groups and questions are edited as a tree, turned into XML, saved as a
 * schema definition, and loaded back into the tree. startFunction must run first, because InitUIP
 * builds the control and wires every handler to it. The tree holds a root node with a null Tag;
 * its children carry Group or DQObject tags, and a group's children carry DQObject tags.
 * GenerateXML walks that tree into DQGenerator, while OpenSchema rebuilds it from stored XML.
 * Dialogs and pickers are other functions launched through OnFunctionLaunchRequest, and their
 * callbacks write results back into the schema or the property grid.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General.SchemaData;
using PrireRel.CybeTor.DynamicSchema.BM;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer;
using PrireRel.CybeTor.Framework;
using static PrireRel.CybeTor.Framework.Delegates;
using PrireRel.CybeTor.Properties;

namespace PrireRel.CybeTor.DynamicSchema.UI.Designer
{
    /// <summary>
    /// Host for the designer control. Handlers use the tree node Tag to tell nodes apart: a null
    /// Tag is the root, a Group is a group, and any other object is treated as a question.
    /// </summary>
    public class DesignerUIP : ToolContextUIPBase
    {
        /// <summary>
        /// Print command. It is enabled only while the preview tab is selected.
        /// </summary>
        PrireRel.CybeTor.Framework.CommandBase Print;
        /// <summary>
        /// Replaced with a new control on every startFunction call; all handlers read it.
        /// </summary>
        ctrlDesigner ctrl;
        static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Only sets the function identity here. The designer control is not built until
        /// startFunction runs.
        /// </summary>
        public DesignerUIP()
        {
            FunctionID   = "M4040";
            FunctionName = "Schema Designer";
        }

        #region UIPBase members overriden
        /// <summary>
        /// Calls base first, then builds the designer, so the base start logic runs before the
        /// control exists.
        /// </summary>
        public override void startFunction()
        {
            base.startFunction();

            InitUIP();
        }

        /// <summary>
        /// Same order as the parameterless overload. The arguments are only passed to the base.
        /// </summary>
        public override void startFunction(PrireRel.CybeTor.Framework.FunctionArguments args)
        {
            base.startFunction(args);

            InitUIP();
        }

        public override void OnUIPActivated()
        {
            base.OnUIPActivated();
        }

        public override System.Drawing.Size MinimumSize
        {
            get { return new System.Drawing.Size(100, 100); }
        }

        public override System.Drawing.Size MaximumSize
        {
            get { return System.Drawing.Size.Empty; }
        }

        /// <summary>
        /// Returns true at once when nothing changed. When dirty, Cancel keeps the function open by
        /// returning false. OK clears IsDirty, so a second call (OnCancelClick followed by the
        /// host's own close check) does not ask again.
        /// </summary>
        public override bool QueryClose()
        {
            if (this.IsDirty)
            {
                if (this.DisplayUserMessage(Resources.M4040QueryClose, MessageBoxButtons.OKCancel) == DialogResult.Cancel)
                {
                    return false;
                }
                else
                {
                    this.IsDirty = false;
                }
            }

            return true;
        }
        #endregion

        /// <summary>
        /// Every call replaces the control, so handlers from an earlier control are not reused. The
        /// root node is created before the dirty state is reset and the listeners are attached.
        /// </summary>
        private void InitUIP()
        {
            ctrl = new ctrlDesigner();
            this.MainControl = ctrl;

            // Registers this instance so that property-grid editors can call EditGridItemSKSCode,
            // EditGridItemSchemaPicker and EditGridItemIcons on it.
            DesignerUIPSingleton.UIP = this;
            
            // button event
            ctrl.buttonAddGroup.Click += new System.EventHandler(this.buttonAddGroup_Click);
            ctrl.buttonAddQuestion.Click += new System.EventHandler(this.buttonAddQuestion_Click);
            ctrl.buttonAddAnswer.Click += new System.EventHandler(this.buttonAddAnswer_Click);
            ctrl.buttonUpdateGroup.Click += new System.EventHandler(this.buttonUpdateGroup_Click);
            ctrl.buttonUpdateQuestion.Click += new System.EventHandler(this.buttonUpdateQuestion_Click);
            ctrl.buttonUP.Click += new System.EventHandler(this.buttonUP_Click);
            ctrl.buttonDn.Click += new System.EventHandler(this.buttonDn_Click);
            ctrl.buttonTestDQ.Click += new System.EventHandler(this.buttonTestDQ_Click);
            ctrl.buttonTestBack.Click += new System.EventHandler(this.buttonTestBack_Click);

            // design tree view event
            ctrl.mnuAddGroup.Click += new System.EventHandler(this.mnuAddGroup_Click);
            ctrl.mnuAddQuestion.Click += new System.EventHandler(this.mnuAddQuestion_Click);
            ctrl.mnuDelete.Click += new System.EventHandler(this.mnuDelete_Click);
            ctrl.lvAnswers.SelectedIndexChanged += new System.EventHandler(this.lvAnswers_SelectedIndexChanged);
            ctrl.lvAnswers.KeyUp += new KeyEventHandler(lvAnswers_KeyUp);
            ctrl.tv.AfterSelect += new TreeViewEventHandler(this.tv_AfterSelect);
            ctrl.tv.MouseUp += new System.Windows.Forms.MouseEventHandler(this.tv_MouseUp);
            ctrl.contextMenuTV.Popup += new System.EventHandler(this.contextMenuTV_Popup);

            // tab control
            ctrl.tabControl1.SelectedIndexChanged += new System.EventHandler(this.tabControl1_SelectedIndexChanged);

            // fill question type into cmbAnswerType
            ctrl.cmbAnswerType.Items.Clear();
            // The items are plain enum-name strings, so buttonAddAnswer_Click can cast
            // SelectedItem to string.
            ctrl.cmbAnswerType.Items.AddRange(Enum.GetNames(typeof(enumAnswerControlTypes)));

            this.MenuItemCancel.Click += new EventHandler(OnCancelClick);
            // Cancel skips validation, so the user can leave even while validated text boxes hold
            // invalid input.
            this.MenuItemCancel.CausesValidation = false;
            this.MenuItemOK = null;

            // Apply acts as Save: it saves under the current schema's name, or asks for a name
            // when none is open.
            this.MenuItemApply.Click += new EventHandler(OnSaveClick);

            Print = new CommandBase("&Udskriv");
            this.AddDynamicMenuItem(Print);
            // Starts disabled; tabControl1_SelectedIndexChanged turns it on only on the preview
            // tab.
            Print.Enabled = false;
            Print.Click += new EventHandler(buttonPrint_Click);

            CommandBase mnuExport = new CommandBase("&Export");
            mnuExport.Click += new EventHandler(Export_Click);
            this.AddDynamicMenuItem(mnuExport);

            CommandBase mnuImport = new CommandBase("&Import");
            mnuImport.Click += new EventHandler(Import_Click);
            this.AddDynamicMenuItem(mnuImport);

            CommandBase mnuOpen = new CommandBase("&Open");
            mnuOpen.Click += new EventHandler(OnOpenClick);
            this.AddDynamicMenuItem(mnuOpen);

            // give answer control list view column index column a type of integer (for sortering)
            ctrl.lvAnswers.SetColumnType(ctrl.lvAnswers.Columns[0], typeof(int));

            // Must run before anything is added or opened: AddGroupToTree needs a selected node,
            // and GenerateXML and OpenSchema read Nodes[0].
            ClearChanges();

            ctrl.questionsPanel1.FieldChanged += new EventHandler(questionsPanel1_FieldChanged);
            ctrl.questionsPanel1.UIPLaunchEvent += new PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.UIPLaunchEventHandler(this.questionsPanel1_UIPLaunchEvent);
            this.IsDirty = false;
            // there are no changes to apply when the UIP is initialized.
            MenuItemApply.Enabled = false;
            // Attached after the reset, so only later text and property-grid edits mark the
            // designer dirty.
            AddDirtyStateListeners();
        }

        /// <summary>
        /// Starts function M4040_2 with empty arguments and no callback, so nothing it does is read
        /// back here.
        /// </summary>
        private void Import_Click(object sender, EventArgs e)
        {
            FunctionArguments arg = new PrireRel.CybeTor.Framework.FunctionArguments();
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M4040_2", arg);
            this.OnFunctionLaunchRequest(this, launchArg);
        }

        /// <summary>
        /// Starts function M4040_1 with null arguments and no callback.
        /// </summary>
        private void Export_Click(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M4040_1", null);
            this.OnFunctionLaunchRequest(this, launchArg);
        }

        /// <summary>
        /// One shared handler marks the designer dirty when the group, question or width text
        /// changes. The property grid routes through its own handler to the same method.
        /// </summary>
        private void AddDirtyStateListeners()
        {
            EventHandler handler = new EventHandler(OnDirtyStateChanged);
            ctrl.txtGroupName.TextChanged += handler;
            ctrl.txtQuestion.TextChanged += handler;
            ctrl.txtwidth.TextChanged += handler;
            ctrl.pgAnswerProperties.PropertyValueChanged += new PropertyValueChangedEventHandler(pgAnswerProperties_PropertyValueChanged);
        }

        /// <summary>
        /// Starts the M571 picker in open-schema mode. The chosen schema comes back through
        /// OnM571return.
        /// </summary>
        private void OnOpenClick(object sender, EventArgs e)
        {
            FunctionArguments args = new FunctionArguments();
            args["openSchemaMode"] = true;
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M571", true, new UIPCallBackDelegate(OnM571return), args);
            this.OnFunctionLaunchRequest(this, launchArg);
        }

        /// <summary>
        /// A non-successful completion (for example a cancelled picker) leaves the current tree and
        /// SchemaObject unchanged.
        /// </summary>
        private void OnM571return(FunctionCompleteEventArgs args)
        {
            if (args.CompletionStatus != enumFunctionCompletionStatus.Successful)
            {
                return;
            }
            PrireRel.General.SchemaDefinitionObject o = (PrireRel.General.SchemaDefinitionObject)args.ReturnValues["schemaDefinitionObject"];
            this.OpenSchema(o);

            // After a load the designer tab is shown, whatever tab was active before.
            this.ctrl.tabControl1.SelectedTab = this.ctrl.tabDesigner;
        }

        /// <summary>
        /// Null means the tree has not been saved or opened yet. OnSaveClick uses this to pick Save
        /// As instead of re-saving.
        /// </summary>
        public PrireRel.General.SchemaDefinitionObject SchemaObject { get; set; }

        /// <summary>
        /// Only a non-null, dynamic, active definition is loaded; any other input leaves everything
        /// unchanged. The XML comes from the schema data object with the same Id. It is encoded as
        /// UTF-8 into a stream for the stream overload.
        /// </summary>
        private void OpenSchema(PrireRel.General.SchemaDefinitionObject sdo)
        {
            try
            {
                if (sdo != null && sdo.IsDynamic && sdo.IsActive)
                {
                    // Set before loading. The catch block resets it, so a failed load leaves no
                    // schema open.
                    SchemaObject = sdo;

                    SchemaDataManager dataManager = PrireRel.CybeTor.Data.DataManagerFactory.SchemaDataDataManager;
                    SchemaDataObject dataObject = (SchemaDataObject)dataManager.GetObjectByID(sdo.Id.ToString());
                    string sConfigData = dataObject.ConfigData;

                    MemoryStream stream = new MemoryStream(Encoding.UTF8.GetBytes(sConfigData));
                    OpenSchema(stream);
                }
            }
            catch (Exception e)
            {
                // Any failure, including a non-numeric group id in the XML, ends with an empty
                // root-only tree, blank edit fields and no open schema.
                SchemaObject = null;
                Console.Write(e);
                log.Error("openschema failed", e);
                ClearChanges();
                ClearEditView();
                MessageBox.Show(this.WrapperWindow, "Corrupted data");
            }
        }

        /// <summary>
        /// Completes with Canceled only when QueryClose allows it. Answering Cancel in that prompt
        /// keeps the designer open.
        /// </summary>
        private void OnCancelClick(object sender, EventArgs e)
        {
            // ask for confirmation when changes has been done:
            if (QueryClose())
            {
                // ok to cancel
                FunctionCompleteEventArgs completeArgs = new FunctionCompleteEventArgs();
                completeArgs.CompletionStatus = enumFunctionCompletionStatus.Canceled;
                this.OnFunctionCompletion(this, completeArgs);
            }
        }

        /// <summary>
        /// Looks definitions up by name. When at least one exists, the first is reused and its
        /// fields overwritten; otherwise a new object is filled in and SKSKode set to "". In both
        /// cases Version is set to the current time and the object goes through Create. The object
        /// Create returns is what callers reopen.
        /// </summary>
        private PrireRel.General.SchemaDefinitionObject SaveSchema(string name, int stypeid)
        {
            PrireRel.General.SchemaDefinitionManager dataManager = PrireRel.CybeTor.Data.DataManagerFactory.SchemaDefinitionDataManager;

            DataList dl = dataManager.GetDataList(new SingleFieldFilter("name",name)); // can be many, ids are irrelevant

            PrireRel.General.SchemaDefinitionObject sdo = new PrireRel.General.SchemaDefinitionObject();
            bool fHasValue = false;
            if(dl.Count>0)
            {
                sdo = (PrireRel.General.SchemaDefinitionObject) dl.ToArrayList()[0];
                fHasValue = true;
            }
            sdo.Name = name;
            sdo.TypeId = stypeid;

            // The stored configuration is the XML of the tree as it is right now, including
            // unsaved edits.
            string sConfig = GenerateXML();
            sdo.ConfigData = sConfig;

            sdo.IsActive = true;
            sdo.IsDynamic = true;
            if (!fHasValue)
                sdo.SKSKode = "";

            sdo.Version = DateTime.Now;
            sdo.ModuleNumber = "";

            sdo = (PrireRel.General.SchemaDefinitionObject)dataManager.Create(sdo);

            return sdo;
        }

        /// <summary>
        /// Re-saving reuses the open schema's name and type. Reopening the result rebuilds the tree
        /// from the saved XML and clears IsDirty.
        /// </summary>
        private void OnSaveClick(object sender, EventArgs e)
        {
            try
            {
                if(SchemaObject == null)
                {
                    //Create a new schema, ask for name.

                    OnSaveAsClick();
                }
                else
                {
                    PrireRel.General.SchemaDefinitionObject sdo = SaveSchema(SchemaObject.Name,SchemaObject.TypeId);
                    OpenSchema(sdo);
                }
            }
            catch (Exception saveException)
            {
                    // Failures here come from re-saving. Save As failures are caught inside
                    // OnSaveAsClick and shown with a resource message instead.
                    Console.Write(saveException);
                log.Error("Save failed on dynamic schema designer ( M4040)", saveException);
                MessageBox.Show(WrapperWindow, saveException.Message);
            }
        }

        /// <summary>
        /// Prints the hosting form with the shared style sheet; does nothing while there is no
        /// wrapper window.
        /// </summary>
        private void buttonPrint_Click(object sender, EventArgs e)
        {
            Form hostForm = this.WrapperWindow;
            if (hostForm != null)
            {
                PrireRel.Framework.PrintTools.PrintForm(hostForm, PrireRel.CybeTor.Framework.Statics.StyleSheetFileName);
            }
        }

        /// <summary>
        /// Nothing is saved when the dialog is not closed with OK. The chosen name and the type's
        /// Id go to SaveSchema, and the result is reopened so SchemaObject points at it.
        /// </summary>
        private void OnSaveAsClick()
        {
            try
            {
                dlgSaveSchema dlg = new dlgSaveSchema();
                if(dlg.ShowDialog(WrapperWindow)==DialogResult.OK)
                {
                    PrireRel.General.SchemaDefinitionObject sdo = SaveSchema(dlg.SchemaName, dlg.SchemaType.Id);
                    OpenSchema(sdo);
                }
            }
            catch (Exception saveException)
            {
                log.Error("Save failed on dynamic schema designer (M4040)", saveException);
                this.DisplayUserMessage(Resources.M4040SaveFailed);
            }
        }

        /// <summary>
        /// Called only from the definition overload, so its exceptions reach that method's catch
        /// block.
        /// </summary>
        private void OpenSchema(Stream _stream)
        {
            // Leaves only the root, selected, so every AddGroupToTree call below lands under the
            // root.
            this.ClearChanges();
            DQGenerator generator = new DQGenerator(true);
            List<DQObject> _loQuestions = generator.GetAllObjects(_stream);
            List<Group> groupsFile = new List<Group>(generator.GetAllGroups().Values);

            // Groups and ungrouped questions share one list, sorted with their own comparison, so
            // they are added in one interleaved order. Grouped questions are added later, under
            // their group.
            List<XMLConvertibleObject> insertionOrder = new List<XMLConvertibleObject>();
            foreach (Group g in groupsFile) { insertionOrder.Add(g); }
            foreach (DQObject q in _loQuestions) { if (q.groupid == "") insertionOrder.Add(q); }
            insertionOrder.Sort();

            foreach (XMLConvertibleObject xo in insertionOrder)
            {
                Group g;
                DQObject q;
                if ((g = xo as Group) != null)
                {
                    // Saved before the add: AddGroupToTree renumbers GroupId to the group's
                    // position. For example, a group stored with id 5 that becomes the root's 2nd
                    // child gets GroupId 2, but its questions still say "5" and are matched
                    // through scan_id.
                    int scan_id = g.GroupId;
                    DQTreeNode tn = AddGroupToTree(g);

                    // Find group's questions
                    if (tn != null)
                    {
                        // Grouped questions are appended in list order. AddQuestionToTree sets
                        // each one's SortOrder to its 1-based position in the group.
                        foreach (DQObject o in _loQuestions)
                        {
                            // A non-empty groupid must parse as an int; otherwise int.Parse throws
                            // and the load fails as corrupted data.
                            if (o.groupid != "" && int.Parse(o.groupid) == scan_id)
                            {
                                AddQuestionToTree(o, tn);
                            }
                        }
                    }
                }
                else if ((q = xo as DQObject) != null)
                {
                    // Question without a group
                    // q.groupid must be empty
                    AddQuestionToTree(q, (DQTreeNode)ctrl.tv.Nodes[0]);
                }
            }
            // A freshly loaded schema counts as unchanged.
            IsDirty = false;
        }

        /// <summary>
        /// The root gets no Tag. IsGroup and IsQuestion rely on that null to report it as neither,
        /// which keeps it from being moved or deleted.
        /// </summary>
        private void ClearChanges()
        {
            ctrl.tv.Nodes.Clear();
            DQTreeNode n = new DQTreeNode("My Schema");
            ctrl.tv.Nodes.Add(n);
            ctrl.tv.SelectedNode = n;
        }

        private void ClearEditView()
        {
            ctrl.txtGroupName.Text = "";
            ctrl.txtQuestion.Text = "";
            ctrl.txtwidth.Text = "";
            ctrl.pgAnswerProperties.SelectedObject = null;
            ctrl.lvAnswers.Items.Clear();
            ctrl.cmbAnswerType.SelectedIndex = -1;
            ctrl.chkBold.Checked = false;
        }

        /// <summary>
        /// Orders nodes by SortOrder, and compares groups and questions with each other on the same
        /// scale. Tags must be non-null, since GetType is called on them; other tag types compare
        /// equal (0).
        /// </summary>
        internal class DQTreeNodeComparer : IComparer
        {
            private bool IsQuestion(Object tag)
            {
                return typeof(DQObject).IsAssignableFrom(tag.GetType());
            }

            private bool IsGroup(Object tag)
            {
                return typeof(Group).IsAssignableFrom(tag.GetType());
            }

            #region IComparer Members
            public int Compare(Object x, Object y)
            {
                DQTreeNode xn = (DQTreeNode)x;
                DQTreeNode yn = (DQTreeNode)y;

                if (IsQuestion(xn.Tag))
                {
                    if(IsQuestion(yn.Tag))
                    {
                        DQObject xo = (DQObject)xn.Tag;
                        DQObject yo = (DQObject)yn.Tag;
                        return xo.SortOrder.CompareTo(yo.SortOrder);
                    }
                    else if(IsGroup(yn.Tag))
                    {
                        DQObject xo = (DQObject)xn.Tag;
                        Group yo = (Group)yn.Tag;
                        return xo.SortOrder.CompareTo(yo.SortOrder);
                    }
                }
                else if(IsGroup(xn.Tag))
                {
                    if(IsQuestion(yn.Tag))
                    {
                        Group xo = (Group)xn.Tag;
                        DQObject yo = (DQObject)yn.Tag;
                            return xo.SortOrder.CompareTo(yo.SortOrder);
                    }
                    else if(IsGroup(yn.Tag))
                    {
                        Group xo = (Group)xn.Tag;
                        Group yo = (Group)yn.Tag;
                        return xo.SortOrder.CompareTo(yo.SortOrder);
                    }
                }

                return 0;
            }
            #endregion
        }

        /// <summary>
        /// The nodes are copied, sorted, and re-added, because TreeNodeCollection cannot be sorted
        /// in place. Every node in the collection must be a DQTreeNode, or the cast in the loop
        /// throws.
        /// </summary>
        private void SortTree(TreeNodeCollection nodes, IComparer comparer)
        {
            ArrayList sorted = new ArrayList(nodes.Count);
            foreach (DQTreeNode tn in nodes)
            {
                sorted.Add(tn);
            }
            sorted.Sort(comparer);
            nodes.Clear();
            foreach (DQTreeNode tn in sorted)
            {
                nodes.Add(tn);
            }
        }

        /// <summary>
        /// Returns true for any node whose Tag is neither null nor a Group. Callers then cast the
        /// Tag to DQObject.
        /// </summary>
        private bool IsQuestion(DQTreeNode tn)
        {
            if (tn != null)
            {
                Object tag = tn.Tag;
                if ((tag != null && typeof(Group).IsAssignableFrom(tag.GetType())) || tag == null)
                    return false;
                else
                    return true;
            }

            return false;
        }

        private bool IsQuestionSelectedOnTreeView()
        {
            return IsQuestion((DQTreeNode)ctrl.tv.SelectedNode);
        }

        /// <summary>
        /// Null nodes and the root (null Tag) both give false.
        /// </summary>
        private bool IsGroup(DQTreeNode tn)
        {
            if (tn != null)
            {
                Object tag = tn.Tag;
                if (tag != null && typeof(Group).IsAssignableFrom(tag.GetType()))
                    return true;
            }

            return false;
        }

        private bool IsGroupSelectedOnTreeView()
        {
            return IsGroup((DQTreeNode)ctrl.tv.SelectedNode);
        }

        /// <summary>
        /// Only the root (a node with a null Tag) accepts groups, so groups never nest. The group's
        /// SortOrder and GroupId become its 1-based position: with two children already under the
        /// root, the new group gets 3 for both. On refusal it returns null and shows a message.
        /// </summary>
        private DQTreeNode AddGroupToTree(Group g)
        {
            DQTreeNode tnChild = new DQTreeNode(g.Text);
            tnChild.Tag = g;
            if (ctrl.tv.SelectedNode != null)
            {
                if (ctrl.tv.SelectedNode.Tag == null)
                {
                    ctrl.tv.SelectedNode.Nodes.Add(tnChild);
                    g.SortOrder = ctrl.tv.SelectedNode.Nodes.Count;
                    g.GroupId = g.SortOrder; // base class?
                    ctrl.tv.SelectedNode.ExpandAll();
                    return tnChild;
                }
                else
                {
                    MessageBox.Show("cannot add here");
                }
            }
            else
            {
                MessageBox.Show("select a node first");
            }
            return null;
        }

        /// <summary>
        /// A null tnGroup means the selected node is used. The root and groups accept questions; a
        /// question node refuses them, so questions are never nested. SortOrder becomes the new
        /// 1-based child count, for example 4 when three nodes were already there.
        /// </summary>
        private void AddQuestionToTree(DQObject dq, DQTreeNode tnGroup)
        {
            if(tnGroup==null)
            {
                tnGroup = (DQTreeNode)ctrl.tv.SelectedNode;
            }

            DQTreeNode tnChild = new DQTreeNode(dq.QuestionText);
            tnChild.Tag = dq;
            if(tnGroup!=null)
            {
                Object tag = tnGroup.Tag;
                if ((tag != null && typeof(Group).IsAssignableFrom(tag.GetType())) || tag == null)
                {
                    tnGroup.Nodes.Add(tnChild);
                    dq.SortOrder = tnGroup.Nodes.Count;
                    tnGroup.ExpandAll();
                }
                else
                {
                    MessageBox.Show("cannot add here");
                }
            }
            else
            {
                MessageBox.Show("select a node first");
            }
        }

        /// <summary>
        /// Moves a group or question one place within its parent. The root is neither, so it is
        /// never moved. Moving the node at index 2 up gives i = 1: it is removed and inserted at 1,
        /// ending up before the node that was there.
        /// </summary>
        private void MoveSelectedDQTreeNode(bool bDirectionUP)
        {
            if (this.IsQuestionSelectedOnTreeView() || this.IsGroupSelectedOnTreeView())
            {
                DQTreeNode tn = (DQTreeNode)ctrl.tv.SelectedNode;
                DQTreeNode tnParent = (DQTreeNode)ctrl.tv.SelectedNode.Parent;
                int _nIndex = tnParent.Nodes.IndexOf(tn);

                int i = bDirectionUP ? _nIndex - 1 : _nIndex + 1;

                if (i >= 0 && i <= tnParent.Nodes.Count - 1)
                {
                    ctrl.tv.BeginUpdate();
                    tnParent.Nodes.Remove(tn);
                    tnParent.Nodes.Insert(i, tn);
                    ctrl.tv.SelectedNode = tn;
                    ctrl.tv.EndUpdate();
                }

                // SortOrder (and for groups, GroupId) is set to the 0-based target index.
                // GetQuestionsFromDQTreeNode recomputes both from tree positions when XML is made.
                if (this.IsQuestionSelectedOnTreeView())
                {
                    ((DQObject)ctrl.tv.SelectedNode.Tag).SortOrder = i;
                }
                if(this.IsGroupSelectedOnTreeView())
                {
                    Group groupobj = (Group)ctrl.tv.SelectedNode.Tag;
                    groupobj.SortOrder = i;
                    groupobj.GroupId = i;
                }
            }
        }

        /// <summary>
        /// Selecting the new item raises SelectedIndexChanged, which puts the answer's designer
        /// object into the property grid.
        /// </summary>
        private void AddAnswerToListView(DQAnswer ans)
        {
            ListViewItem li = new ListViewItem(GetNextAnswerIndex().ToString());
            li.Tag = ans;
            li.SubItems.Add(ans.AnswerControlType);
            ctrl.lvAnswers.Items.Add(li);
            li.Selected = true;
        }

        /// <summary>
        /// Returns one more than the largest number in the first column, so gaps do not cause
        /// duplicates: items numbered 1 and 3 give 4, and an empty list gives 1. A non-numeric
        /// entry makes Int32.Parse throw.
        /// </summary>
        private int GetNextAnswerIndex()
        {
            int n = 0;

            foreach (ListViewItem li in ctrl.lvAnswers.Items)
            {
                if (Int32.Parse(li.SubItems[0].Text) > n)
                {
                    n = Int32.Parse(li.SubItems[0].Text);
                }
            }

            return n + 1;
        }

        /// <summary>
        /// Renumbers from 1 in the current list order. After deleting the middle of three answers,
        /// the remaining two read 1 and 2.
        /// </summary>
        private void UpdateAnswerListViewIndex()
        {
            int n = 1;

            foreach (ListViewItem li in ctrl.lvAnswers.Items)
            {
                li.SubItems[0].Text = n.ToString();
                n++;
            }
        }

        /// <summary>
        /// Runs only when the first validator accepts the input. The zero SortOrder and GroupId are
        /// replaced by AddGroupToTree.
        /// </summary>
        private void buttonAddGroup_Click(object sender, EventArgs e)
        {
            if (this.ctrl.guiValidator1.IsValid(true, true))
            {
                Group g = new Group();
                g.Text = ctrl.txtGroupName.Text;
                g.SortOrder = 0;
                g.GroupId = 0; // base class?
                AddGroupToTree(g);
                OnDirtyStateChanged(null, null);
            }
        }

        /// <summary>
        /// Updates both the Group model and the node caption, so the tree and the XML show the same
        /// text.
        /// </summary>
        private void buttonUpdateGroup_Click(object sender, EventArgs e)
        {
            if (this.IsGroupSelectedOnTreeView())
            {
                DQTreeNode tn = (DQTreeNode)ctrl.tv.SelectedNode;
                Group g = (Group)tn.Tag;
                g.Text = ctrl.txtGroupName.Text;
                tn.Text = g.Text;
                OnDirtyStateChanged(null, null);
            }
        }

        /// <summary>
        /// Only runs when the second validator accepts the input. A new GUID is used as the
        /// question's SKSCode.
        /// </summary>
        private void buttonAddQuestion_Click(object sender, EventArgs e)
        {
            if (this.ctrl.guiValidator2.IsValid(true, true))
            {
                DQObject dq = new DQObject();
                dq.IsDesignMode = true;
                dq.SKSCode = System.Guid.NewGuid().ToString();

                dq.QuestionText = ctrl.txtQuestion.Text;
                try
                {
                    // Text that does not parse, such as "" or "abc", falls back to a width of 100.
                    dq.Width = Int32.Parse(ctrl.txtwidth.Text);
                }
                catch (Exception ex)
                {
                    dq.Width = 100;
                }

                if (ctrl.chkBold.Checked)
                {
                    dq.SetFont("bold");
                }
                else
                {
                    dq.SetFont("regular");
                }

                // Passing null adds the question under whatever node is selected: the root, or a
                // group.
                AddQuestionToTree(dq, null);
                OnDirtyStateChanged(null, null);
            }
        }

        /// <summary>
        /// Applies the same width fallback and font choice as buttonAddQuestion_Click, and keeps
        /// the node caption in line with QuestionText.
        /// </summary>
        private void buttonUpdateQuestion_Click(object sender, EventArgs e)
        {
            if (this.IsQuestionSelectedOnTreeView())
            {
                DQTreeNode tn = (DQTreeNode)ctrl.tv.SelectedNode;
                DQObject dq = (DQObject)tn.Tag;
                dq.QuestionText = ctrl.txtQuestion.Text;
                try
                {
                    dq.Width = Int32.Parse(ctrl.txtwidth.Text);
                }
                catch (Exception ex)
                {
                    dq.Width = 100;
                }

                if (ctrl.chkBold.Checked)
                {
                    dq.SetFont("bold");
                }
                else
                {
                    dq.SetFont("regular");
                }

                tn.Text = dq.QuestionText;
                OnDirtyStateChanged(null, null);
            }
        }

        /// <summary>
        /// Needs both a chosen answer type and a selected question node. The answer comes from the
        /// question's AddAnswer, and its empty value and property strings are then set here.
        /// </summary>
        private void buttonAddAnswer_Click(object sender, EventArgs e)
        {
            if (ctrl.cmbAnswerType.SelectedItem == null)
            {
                return;
            }

            if (this.IsQuestionSelectedOnTreeView() && ctrl.cmbAnswerType.SelectedItem.ToString() != "")
            {
                string sControlType = (string)ctrl.cmbAnswerType.SelectedItem;
                DQObject dqo = (DQObject)ctrl.tv.SelectedNode.Tag;
                DQAnswer ans = dqo.AddAnswer();
                ans.AnswerControlType = sControlType;
                ans.AnswerValue = "";
                ans.AnswerProperty = "";
                ctrl.pgAnswerProperties.SelectedObject = ans.PropertiesDesigner;
                AddAnswerToListView(ans);
                OnDirtyStateChanged(null, null);
            }
        }

        /// <summary>
        /// Marks dirty even when the node is already first, or when nothing movable is selected.
        /// </summary>
        private void buttonUP_Click(object sender, EventArgs e)
        {
            MoveSelectedDQTreeNode(true);
            OnDirtyStateChanged(null, null);
        }

        private void buttonDn_Click(object sender, EventArgs e)
        {
            MoveSelectedDQTreeNode(false);
            OnDirtyStateChanged(null, null);
        }

        private void mnuAddGroup_Click(object sender, EventArgs e)
        {
        }

        private void mnuAddQuestion_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// With several items selected, only the first one's designer object is shown.
        /// </summary>
        private void lvAnswers_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (ctrl.lvAnswers.SelectedItems.Count > 0)
            {
                ListViewItem li = ctrl.lvAnswers.SelectedItems[0];
                ctrl.pgAnswerProperties.SelectedObject = ((DQAnswer)li.Tag).PropertiesDesigner;
            }
        }

        /// <summary>
        /// Loads the edit fields for the new selection. Groups: group name, with group and question
        /// editing enabled. Questions: text, width, bold and answers. Root: group and question
        /// editing, with answers disabled.
        /// </summary>
        private void tv_AfterSelect(Object sender, TreeViewEventArgs e)
        {
            bool wasDirty = this.IsDirty;
            bool applyWasEnabled = this.MenuItemApply.Enabled;
            ClearEditView();
            ctrl.grpAnswers.Enabled = false;
            ctrl.grpQuestion.Enabled = false;
            ctrl.grpGroups.Enabled = false;

            if (this.IsGroupSelectedOnTreeView())
            {
                Group groupobj = (Group)ctrl.tv.SelectedNode.Tag;
                ctrl.txtGroupName.Text = groupobj.Text;
                ctrl.grpGroups.Enabled = true;
                ctrl.grpQuestion.Enabled = true;
            }
            else if (this.IsQuestionSelectedOnTreeView())
            {
                DQObject dqo = (DQObject)ctrl.tv.SelectedNode.Tag;
                ctrl.txtQuestion.Text = dqo.QuestionText;
                ctrl.txtwidth.Text = dqo.Width.ToString();
                ctrl.chkBold.Checked = dqo.font.Bold;

                // Each answer is numbered by GetNextAnswerIndex in collection order. Adding them
                // selects them, so the selection is cleared afterwards.
                foreach (DQAnswer ans in dqo.AnswerControlCollection)
                {
                    AddAnswerToListView(ans);
                }
                ctrl.grpQuestion.Enabled = true;
                ctrl.grpAnswers.Enabled = true;
                ctrl.lvAnswers.SelectedItems.Clear();
            }
            else
            {
                ctrl.grpAnswers.Enabled = false;
                ctrl.grpQuestion.Enabled = true;
                ctrl.grpGroups.Enabled = true;
            }

            // Filling the edit fields from the selection is not an edit.
            this.IsDirty = wasDirty;
            // The fields changed above fire TextChanged, which marks dirty and may enable Apply.
            // Both flags are put back to their values from before the selection.
            this.MenuItemApply.Enabled = applyWasEnabled;
        }

        /// <summary>
        /// Rebuilds the preview from the current tree each time. Clear runs before LoadXML, so
        /// controls from an earlier preview are not kept.
        /// </summary>
        private void buttonGeneratePreview_Click(object sender, EventArgs e)
        {
            ctrl.questionsPanel1.IsDesignMode = true;
            string strXML = GenerateXML();
            ctrl.questionsPanel1.Clear();
            ctrl.questionsPanel1.LoadXML(strXML);
        }

        /// <summary>
        /// Depth-first walk that fills both lists. Each node's SortOrder becomes its 0-based index
        /// in its parent. A group's GroupId becomes that index before its children are visited, so
        /// a group at index 1 gives its questions groupid "1".
        /// </summary>
        private void GetQuestionsFromDQTreeNode(DQTreeNode root, List<DQObject> alQuestions,List<Group> alGroups)
        {
            foreach (DQTreeNode tn in root.Nodes)
            {
                if (IsQuestion(tn))
                {
                    DQObject dqo = (DQObject)tn.Tag;
                    dqo.SortOrder = tn.Parent.Nodes.IndexOf(tn); // making sure order is ok
                    // Only questions under a group get a groupid here. Questions directly under
                    // the root keep whatever groupid they already hold.
                    if (this.IsGroup((DQTreeNode)tn.Parent))
                    {
                        Group g = (Group)tn.Parent.Tag;
                        dqo.groupid = g.GroupId.ToString();
                    }
                    alQuestions.Add(dqo);
                }
                else if (IsGroup(tn)) // group
                {
                    Group groupobj = (Group)tn.Tag;
                    groupobj.SortOrder = tn.Parent.Nodes.IndexOf(tn); // making sure order is ok
                    groupobj.GroupId = groupobj.SortOrder; //quick fix...

                    alGroups.Add(groupobj);
                    GetQuestionsFromDQTreeNode(tn, alQuestions,alGroups);
                }
            }
        }

        /// <summary>
        /// Nodes[0] is the root made by ClearChanges. The walk also rewrites SortOrder and GroupId
        /// on the model objects, not just the XML.
        /// </summary>
        private string GenerateXML()
        {
            List<DQObject> alQuestions = new List<DQObject>();
            List<Group> alGroups = new List<Group>();
            DQTreeNode root = (DQTreeNode)ctrl.tv.Nodes[0];
            GetQuestionsFromDQTreeNode(root, alQuestions,alGroups);
            return DQGenerator.GenerateXML(alQuestions,alGroups);
        }

        private void buttonGenerateXML_Click(object sender, EventArgs e)
        {
            // Called when the XML tab is selected, so the text always reflects the current tree.
            ctrl.richTextBoxXML.Text = GenerateXML();
        }

        /// <summary>
        /// Lists each answer's SKSCode and value from the preview panel. Any exception, including
        /// one from ValidateAnswer or a null Value, is logged and shown as a message box.
        /// </summary>
        private void buttonTestDQ_Click(object sender, EventArgs e)
        {
            try
            {
                ctrl.lvTest.Items.Clear();

                this.ctrl.questionsPanel1.ValidateAnswer();

                ArrayList alAnswers = ctrl.questionsPanel1.GetAnswers();
                foreach (Answer ans in alAnswers)
                {
                    ListViewItem li = new ListViewItem(ans.SKSCode);
                    li.SubItems.Add(ans.Value.ToString());
                    ctrl.lvTest.Items.Add(li);

                }
            }
            catch (Exception ex)
            {
                log.Error("Test Dynamic Schema failed", ex);
                MessageBox.Show(this.WrapperWindow, "You must set all nessary properties before testing!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Only a group or question is removed, together with its child nodes; the root cannot be
        /// deleted. The designer is marked dirty in every case.
        /// </summary>
        private void mnuDelete_Click(object sender, EventArgs e)
        {
            if (IsQuestionSelectedOnTreeView() || IsGroupSelectedOnTreeView())
            {
                DQTreeNode tn = (DQTreeNode)ctrl.tv.SelectedNode;
                ctrl.tv.Nodes.Remove(tn);
            }
            OnDirtyStateChanged(null, null);
        }

        /// <summary>
        /// A question allows only Delete, a group allows adding questions and Delete, and the root
        /// allows both adds but not Delete.
        /// </summary>
        private void contextMenuTV_Popup(object sender, EventArgs e)
        {
            if (IsQuestionSelectedOnTreeView())
            {
                ctrl.mnuAddGroup.Enabled = false;
                ctrl.mnuAddQuestion.Enabled = false;
                ctrl.mnuDelete.Enabled = true;
            }
            else if (IsGroupSelectedOnTreeView())
            {
                ctrl.mnuAddGroup.Enabled = false;
                ctrl.mnuAddQuestion.Enabled = true;
                ctrl.mnuDelete.Enabled = true;
            }
            else
            {
                ctrl.mnuAddGroup.Enabled = true;
                ctrl.mnuAddQuestion.Enabled = true;
                ctrl.mnuDelete.Enabled = false;
            }
        }

        /// <summary>
        /// A right click first selects the node under the pointer, so Popup and Delete act on that
        /// node. A click on empty space shows no menu.
        /// </summary>
        private void tv_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Right)
            {
                return;
            }

            DQTreeNode noderaramon = (DQTreeNode)ctrl.tv.GetNodeAt(e.X, e.Y);
            if (noderaramon != null)
            {
                ctrl.tv.SelectedNode = noderaramon;
                ctrl.contextMenuTV.Show(ctrl.tv, new System.Drawing.Point(e.X, e.Y));
            }
        }

        private void lvAnswers_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Delete)
            {
                if (IsQuestionSelectedOnTreeView())
                {
                    if (ctrl.lvAnswers.SelectedItems.Count > 0)
                    {
                        // Goes from the last selected item to the first, because removing an item
                        // shrinks SelectedItems. With two selected, index 1 is removed before
                        // index 0.
                        for (int i = ctrl.lvAnswers.SelectedItems.Count - 1; i >= 0; i--)
                        {
                            ListViewItem li = ctrl.lvAnswers.SelectedItems[i];
                            DQAnswer ans = (DQAnswer)li.Tag;
                            ((DQObject)ctrl.tv.SelectedNode.Tag).AnswerControlCollection.Remove(ans);
                            ctrl.lvAnswers.Items.Remove(li);
                            UpdateAnswerListViewIndex();
                        }
                    }

                    // Clears the property grid once nothing is selected, so it does not keep
                    // showing a deleted answer.
                    if (ctrl.lvAnswers.SelectedItems.Count == 0)
                    {
                        ctrl.pgAnswerProperties.SelectedObject = null;
                    }
                }
            }
        }

        /// <summary>
        /// Shows the text of the changed field's sender in the label, or a fixed text when no
        /// sender is given.
        /// </summary>
        void questionsPanel1_FieldChanged(object sender, EventArgs e)
        {
            if (sender != null)
            {
                ctrl.lblDirtyState.Text = sender.ToString();
            }
            else
            {
                ctrl.lblDirtyState.Text = "dirty flag set";
            }
        }

        /// <summary>
        /// Forwards a launch request from the preview panel to the host. The launched Guid is read
        /// after OnFunctionLaunchRequest returns, and the panel gets this UIP as the host.
        /// </summary>
        private void questionsPanel1_UIPLaunchEvent(object sender, PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View.UIPLaunchRequestEventArgs args)
        {
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs(args.FunctionID, args.FunctionArgs);
            launchArg.ViewPort = args.ViewPort;
            this.OnFunctionLaunchRequest(this, launchArg);
            args.HostUIP = this;  // report back the UIP that started the UIP
            args.GuidLaunchedUIP = launchArg.LaunchedGuid; // return Guid of created UIP
        }

        #region Dirty State Notification

        /// <summary>
        /// Always sets IsDirty, but Apply is enabled only when the root has at least one child.
        /// Edits to an empty tree leave Apply disabled.
        /// </summary>
        private void OnDirtyStateChanged(Object sender, EventArgs e)
        {
            this.IsDirty = true;
            // apply is enabled when it is dirty and the schema has questions
            this.MenuItemApply.Enabled = this.IsDirty && ctrl.tv.Nodes[0].Nodes.Count > 0;
        }

        private void pgAnswerProperties_PropertyValueChanged(object s, PropertyValueChangedEventArgs e)
        {
            OnDirtyStateChanged(s, e);
        }

        #endregion

        /// <summary>
        /// Selecting a tab regenerates that tab's view. Any tab other than preview disables Print.
        /// </summary>
        private void tabControl1_SelectedIndexChanged(object sender, EventArgs e)
        {
            TabPage sel = ctrl.tabControl1.SelectedTab;

            if (ctrl.tabXMLView.Equals(sel))
            {
                buttonGenerateXML_Click(null, null);
            }

            if (ctrl.tabPreview.Equals(sel))
            {
                buttonGeneratePreview_Click(null, null);
                Print.Enabled = true; // enable print only on preview tab
            }
            else
            { 
                Print.Enabled = false;
            }
        }

        /// <summary>
        /// Test function - simulates loading/moving answers around on view
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void buttonTestBack_Click(object sender, EventArgs e)
        {
            // Builds Answer objects from the test list: the first column becomes both SKSCode and
            // Key, and the second becomes Value. Each row needs at least two columns.
            ArrayList alAnswers = new ArrayList();

            foreach (ListViewItem li in ctrl.lvTest.Items)
            {
                Answer a = new Answer();
                a.SKSCode = li.Text;
                a.Key = a.SKSCode;
                a.Value = li.SubItems[1].Text;
                alAnswers.Add(a);
            }

            ctrl.questionsPanel1.SetAnswers(alAnswers);

            MessageBox.Show("Values from listview is set back to the questions");
        }

        #region Designer grid interface methods
        /// <summary>
        /// Starts M72 with the filter "results". The callback writes the returned SKS code into the
        /// grid property held in the shared context.
        /// </summary>
        public void EditGridItemSKSCode()
        {
            FunctionArguments args = new FunctionArguments();
            args["filter"] = "results";
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M72", true, new UIPCallBackDelegate(OnM72ReturnWithSKS), args);
            this.OnFunctionLaunchRequest(this, launchArg);
        }
        /// <summary>
        /// A missing or non-string SKSCode is written as "". Nothing is written when no grid
        /// context is registered.
        /// </summary>
        private void OnM72ReturnWithSKS(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                String sksCode = returnValues.ReturnValues["SKSCode"] as String;
                sksCode = sksCode == null ? "" : sksCode;
                if (DesignerUIPSingleton._gi != null)
                {
                    ITypeDescriptorContext context = DesignerUIPSingleton._gi;
                    DynamicSchemaHelper.SetProperty(DesignerUIPSingleton._gi.Instance, context.PropertyDescriptor.Name, sksCode);
                }
            }
        }

        /// <summary>
        /// Starts the M571 picker in open-schema mode, as OnOpenClick does, but the result goes
        /// into a grid property instead of opening the schema.
        /// </summary>
        public void EditGridItemSchemaPicker()
        {
            FunctionArguments args = new FunctionArguments();
            args["openSchemaMode"] = true;
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M571", true, new UIPCallBackDelegate(OnM571ReturnWithSchema), args);
            this.OnFunctionLaunchRequest(this, launchArg);
        }

        /// <summary>
        /// Writes the chosen definition object into the property named by the registered context.
        /// Then it refreshes the grid, when one is registered, so the new value shows.
        /// </summary>
        private void OnM571ReturnWithSchema(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                PrireRel.General.SchemaDefinitionObject schema = returnValues.ReturnValues["schemaDefinitionObject"] as PrireRel.General.SchemaDefinitionObject;
                if (DesignerUIPSingleton._gi != null && schema!=null)
                {
                    ITypeDescriptorContext context = DesignerUIPSingleton._gi;
                    DynamicSchemaHelper.SetProperty(DesignerUIPSingleton._gi.Instance, context.PropertyDescriptor.Name, schema);
                    if (DesignerUIPSingleton._grid != null)
                        DesignerUIPSingleton._grid.Refresh();
                }
            }
        }

        /// <summary>
        /// Starts M4040A with no arguments. The returned "Icons" string goes into the grid
        /// property.
        /// </summary>
        public void EditGridItemIcons()
        {
            LaunchFunctionEventAgrs launchArg = new LaunchFunctionEventAgrs("M4040A", true, new UIPCallBackDelegate(OnM4040AReturnWithIcons));
            this.OnFunctionLaunchRequest(this, launchArg);
        }
        /// <summary>
        /// A missing or non-string result is stored as "". The grid is not refreshed here, unlike
        /// the schema picker.
        /// </summary>
        private void OnM4040AReturnWithIcons(FunctionCompleteEventArgs returnValues)
        {
            if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                string  iconCode = returnValues.ReturnValues["Icons"] as string;
                iconCode = iconCode == null ? "" : iconCode;
                if (DesignerUIPSingleton._gi != null)
                {
                    ITypeDescriptorContext context = DesignerUIPSingleton._gi;
                    DynamicSchemaHelper.SetProperty(DesignerUIPSingleton._gi.Instance, context.PropertyDescriptor.Name, iconCode);
                }
            }
        }
        #endregion
    }
}
