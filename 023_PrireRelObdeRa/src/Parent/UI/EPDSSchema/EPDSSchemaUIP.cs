/*
 * Drives the EPDS form screen. startFunction checks its arguments, builds the control, subscribes
 * to its save, content-change and score events, and leaves it disabled. PrepareData loads the
 * child's stored form into obj through the business manager; DataReady fills the control from obj
 * and enables it. Saving validates the GUI, writes the form, announces it through OnObjectPush,
 * reloads obj and may launch a follow-up activity. The change-CPR button moves a form from the
 * unborn-child placeholder to a real child and then runs the same reload steps.
 */
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Journal;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
    public class EPDSSchemaUIP : BaseUIPThreaded
    {
        private EPDSSchemaControl _ctrl;
        private ParentObject parentObject;
        private ChildObject childObject;
        private EPDSJournalSchemaBusinessManager BM;
        /// <summary>
        /// The stored form for the current child; it can be null, and it is reread by PrepareData
        /// after each save or child change.
        /// </summary>
        private EPDSJournalSchemaDataObject obj;

        public EPDSSchemaUIP()
        {
            this.FunctionID = "F3500";
            this.FunctionName = "EPDS Skema";
        }

        /// <summary>
        /// Requires the argument entries childObject, parentObject and businessManager. The control
        /// is created here but stays disabled until DataReady has filled it.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            if (args == null || args.Count == 0 || args["childObject"] == null || args["parentObject"] == null || args["businessManager"] == null)
            {
                throw new InvalidOperationException("Cannot call establishing visitaiton schema without a child, parent and businessManager object");
            }
            this.childObject = (ChildObject)args["childObject"];
            this.parentObject = (ParentObject)args["parentObject"];
            this.BM = (EPDSJournalSchemaBusinessManager)args["businessManager"];

            _ctrl = new EPDSSchemaControl();
            this.MainControl = _ctrl;

            _ctrl.Save += new EventHandler(this._ctrl_Save);
            _ctrl.ContentChanged += new System.EventHandler(this._ctrl_ContentChanged);
            _ctrl.ScoreInvalidated += new System.EventHandler(this._ctrl_ScoreInvalidated);
            _ctrl.Enabled = false;
            // Only a form for the unborn-child placeholder offers the button for choosing a real
            // child.
            if (childObject.Cpr == ParentSchemaWrapper.UnbornChild.Ubc)
            {
                _ctrl.btnChangeCpr.Visible = true;
                _ctrl.btnChangeCpr.Click += BtnChangeCpr_Click;
            }
        }

        /// <summary>
        /// Lists the parent's children in a dialog. On OK with a row selected, the chosen child
        /// replaces childObject. If a form is already stored, a journal note with the new ChildId
        /// is added to its course, and then the same notify, reload and refresh steps as Save run.
        /// </summary>
        private void BtnChangeCpr_Click(object sender, EventArgs e)
        {
            Controls.frmGenericList frm = new Controls.frmGenericList(new string[] { "Cpr", "Navn", "Efternavn" });
            frm.Text = "Børneliste";
            foreach (var item in parentObject.ChildrenObjects)
            {
                System.Windows.Forms.ListViewItem lvi = new System.Windows.Forms.ListViewItem(new string[] { item.Cpr, item.FirstName, item.LastName });
                lvi.Tag = item;
                frm.listViewMain.Items.Add(lvi);
            }
            if (frm.ShowDialog(_ctrl) == System.Windows.Forms.DialogResult.OK && frm.listViewMain.SelectedItems.Count > 0)
            {
                var newChild = (ChildObject)frm.listViewMain.SelectedItems[0].Tag;
                this.childObject = newChild;
                _ctrl.labelCprValue.Text = this.childObject.CprMassaged;
                // With no stored form yet there is nothing to move; a later save stores it on the
                // chosen child.
                if (this.obj == null)
                {
                    return;
                }
                ContinuationBusinessManager continuationBM = new ContinuationBusinessManager(parentObject.EntityId);
                JournalEntryObject entry = this.obj.Course.getJournalEntryObject();
                // The note is the text of BM.EpdsCourseTitleNoteChildId followed directly by the
                // ChildId, with no separator.
                entry.Note = $"{BM.EpdsCourseTitleNoteChildId}{newChild.ChildId}";
                continuationBM.AddJournalNoteToDiagnose(entry);
                FunctionArguments args = new FunctionArguments();
                args["guid"] = this.TaskID;
                args["course"] = this.obj.Course;
                args["bm"] = this.BM;
                args["childObject"] = newChild;
                ObjectPushEventArgs PushEventArgs = new ObjectPushEventArgs(1, args);
                this.OnObjectPush(this, PushEventArgs);
                // PrepareData now looks up by the new child's ChildId, so obj reflects whatever
                // the manager finds for that child.
                this.PrepareData();
                if (_ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }
                _ctrl.FillSaveInfo(obj);
                TMCStatusMessageHandler.Info("EPDS skemaet blev gemt", true);
                _ctrl.ConfigureSchemaSaveOption(this.obj, false);
                this.OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
            }
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        /// <summary>
        /// Any edit passes true so the save option reflects unsaved content; loading and saving
        /// pass false.
        /// </summary>
        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            _ctrl.ConfigureSchemaSaveOption(this.obj, true);
        }

        protected override void PrepareData()
        {
            obj = (PrireRel.ObdeRa.Parent.BM.EPDSSchema.EPDSJournalSchemaDataObject)this.BM.FindObject(childObject.ChildId);
        }

        /// <summary>
        /// initializeGUI runs before fillGUI, so today's date is only a default for an empty form.
        /// HasChanges is reset last, so the screen starts unchanged even after filling.
        /// </summary>
        protected override void DataReady()
        {
            _ctrl.initializeGUI();
            _ctrl.labelCprValue.Text = childObject.CprMassaged;
            _ctrl.labelChildNameValue.Text = $"{childObject.FirstName} {childObject.LastName}";
            if (obj != null)
            {
                _ctrl.fillGUI(obj);
            }
            _ctrl.ConfigureSchemaSaveOption(this.obj, false);
            _ctrl.Enabled = true;
            this.HasChanges = false;
        }

        /// <summary>
        /// Both the control's own IsValid and guiValidator1 must pass; either failure shows a
        /// message and returns false without touching the stored form. On success the form comes
        /// from EnsureObject, is marked changed, filled from the GUI and saved. obj is then reread
        /// with FindObject, so the later steps use what the manager now returns.
        /// </summary>
        public override bool Save()
        {
            base.Save();
            if (_ctrl.IsValid())
            {
                if (_ctrl.guiValidator1.IsValid(true))
                {
                    obj = (PrireRel.ObdeRa.Parent.BM.EPDSSchema.EPDSJournalSchemaDataObject)this.BM.EnsureObject(childObject.ChildId);
                    // hasChanges is set before fillDataObj, so it is true whether or not any field
                    // differs.
                    obj.hasChanges = true;
                    obj = _ctrl.fillDataObj(obj);
                    this.BM.save(obj);
                    FunctionArguments args = new FunctionArguments();
                    args["guid"] = this.TaskID;
                    args["course"] = this.obj.Course;
                    args["bm"] = this.BM;
                    ObjectPushEventArgs PushEventArgs = new ObjectPushEventArgs(1, args);
                    this.OnObjectPush(this, PushEventArgs);
                    this.PrepareData();
                    // Referral is read from the control after saving; when it is set, a standard
                    // activity is started for the parent.
                    if (_ctrl.IsReferred())
                    {
                        InitiateNewActivity();
                    }
                    _ctrl.FillSaveInfo(obj);
                    TMCStatusMessageHandler.Info("EPDS skemaet blev gemt", true);
                    _ctrl.ConfigureSchemaSaveOption(this.obj, false);
                    this.OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
                }
                else
                {
                    TMCStatusMessageHandler.Info("EPDS skemaet er IKKE gemt", true);
                    System.Windows.Forms.MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                    return false;
                }
            }
            else
            {
                TMCStatusMessageHandler.Info("EPDS skemaet er IKKE gemt", true);
                    System.Windows.Forms.MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                    return false;
            }
            return true;
        }

        /// <summary>
        /// The result of Save is dropped here; the message boxes inside Save give the failure
        /// feedback.
        /// </summary>
        private void _ctrl_Save(object sender, EventArgs e)
        {
            this.Save();
        }

        private void InitiateNewActivity()
        {
            ParentUIHelper.LaunchStandardActivity(this, parentObject);
        }

        /// <summary>
        /// Scores are recomputed on a fresh object from newDataObject, so the stored obj is not
        /// altered. When the GUI is invalid, the score boxes keep their old values.
        /// </summary>
        private void _ctrl_ScoreInvalidated(object sender, EventArgs e)
        {
            if(_ctrl.guiValidator1.IsValid(true))
            {
                _ctrl.RefreshEDPSScore(_ctrl.fillDataObj((EPDSJournalSchemaDataObject)this.BM.newDataObject()));
            }
            
        }
    }
}
