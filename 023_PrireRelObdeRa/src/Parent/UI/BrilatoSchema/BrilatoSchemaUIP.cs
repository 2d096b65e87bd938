/*
 * Hosts the schema control for one child and parent, and moves data between the control and
 * BrilatoJournalSchemaBusinessManager. startFunction wires the control's events and keeps it
 * disabled. PrepareData loads any stored schema by child id, and DataReady fills and enables the
 * control. Save validates the form, writes it through the manager, raises object-push
 * notifications, reloads the stored object, and launches a new activity when a referral is marked.
 */
using Microsoft.VisualBasic;
using System;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.BM.BrilatoSchema;

namespace PrireRel.ObdeRa.Parent.UI.BrilatoSchema
{
    public class BrilatoSchemaUIP : BaseUIPThreaded
    {
        private BrilatoSchemaControl _ctrl;
        private PrireRel.ObdeRa.Parent.DL.ParentObject parentObject;
        private PrireRel.ObdeRa.Child.DL.ChildObject childObject;
        private BrilatoJournalSchemaBusinessManager BM;
        private BrilatoJournalSchemaDataObject obj;

        public BrilatoSchemaUIP()
        {
            FunctionID = "F3600";
            FunctionName = "Brilato Skema";
        }

        public override void startFunction(FunctionArguments args)
        {
            // All three arguments are required. A missing one stops the function before any
            // control is created.
            if (args == null || args.Count == 0 || args["childObject"] == null || args["parentObject"] == null || args["businessManager"] == null)
            {
                throw new InvalidOperationException("Cannot call establishing visitaiton schema without a child, parent and businessManager object");
            }

            this.childObject = (ChildObject)(args["childObject"]);
            this.parentObject = (ParentObject)(args["parentObject"]);
            this.BM = (BrilatoJournalSchemaBusinessManager)(args["businessManager"]);

            this._ctrl = new BrilatoSchemaControl();

            this.MainControl = this._ctrl;

            this._ctrl.Save += new EventHandler(_ctrl_Save);
            this._ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            this._ctrl.ScoreInvalidated += new EventHandler(_ctrl_ScoreInvalidated);

            // The control stays disabled until DataReady has filled it.
            this._ctrl.Enabled = false;
        }

        public override void startFunction()
        {
            // Passing null always fails the check in startFunction(args) with
            // InvalidOperationException.
            this.startFunction(null);
        }

        /// <summary>
        /// Any edit enables the save button, subject to the journal-edit rule in
        /// ConfigureSchemaSaveOption.
        /// </summary>
        void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            this._ctrl.ConfigureSchemaSaveOption(obj, true);
        }

        protected override void PrepareData()
        {
            // A null result means the child has no stored schema. DataReady then skips fillGUI and
            // the form keeps its defaults.
            this.obj = (BrilatoJournalSchemaDataObject) BM.FindObject(this.childObject.ChildId);
        }

        protected override void DataReady()
        {
            this._ctrl.initializeGUI();
            this._ctrl.labelCprValue.Text = childObject.CprMassaged;
            this._ctrl.labelChildNameValue.Text = childObject.FirstName + " " + childObject.LastName;

            if (this.obj != null)
            {
                this._ctrl.fillGUI(this.obj);
            }
            // Save starts disabled after loading and becomes enabled only after a ContentChanged
            // event.
            this._ctrl.ConfigureSchemaSaveOption(obj, false);

            this._ctrl.Enabled = true;

            this.HasChanges = false;
        }

        #region Saving

        /// <summary>
        /// Both the control's own rules and guiValidator1 must pass before anything is stored;
        /// otherwise the user sees a message and false is returned.
        /// </summary>
        public override bool Save()
        {
            base.Save();

            if (this._ctrl.IsValid() && this._ctrl.guiValidator1.IsValid(true))
            {
                // EnsureObject supplies the object to write into for this child, which may differ
                // from the object loaded in PrepareData.
                this.obj = (BrilatoJournalSchemaDataObject)this.BM.EnsureObject(this.childObject.ChildId);
                this.obj.hasChanges = true;
                this.obj = this._ctrl.fillDataObj(this.obj);

                this.BM.save(obj);

                FunctionArguments args = new FunctionArguments();
                args["guid"] = this.TaskID;
                args["course"] = this.obj.Course;
                args["bm"] = this.BM;
                ObjectPushEventArgs e = new ObjectPushEventArgs((int)ObjectPushEventEnum.EstablishingVisitationJournalAdded, args);

                OnObjectPush(this, e);

                // Reloads obj from the manager, so the save info and the save-button rule use the
                // stored object.
                PrepareData();

                if (_ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }
                _ctrl.FillSaveInfo(obj);
                Framework.Statics.TMCStatusMessageHandler.Info("Brilato skemaet blev gemt", true);
                _ctrl.ConfigureSchemaSaveOption(obj, false);

                // A second notification with empty arguments follows the first one, which carried
                // the task id, course and manager.
                OnObjectPush(this, new ObjectPushEventArgs((int)ObjectPushEventEnum.EstablishingVisitationJournalAdded, new FunctionArguments()));
            }
            else
            {
                Framework.Statics.TMCStatusMessageHandler.Info("Brilato skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }


        #endregion

        private void _ctrl_Save(object sender, EventArgs e)
        {
            this.Save();
        }

        #region New visitation

        private void InitiateNewActivity()
        {
            ParentUIHelper.LaunchStandardActivity(this, parentObject);
        }


        #endregion

        /// <summary>
        /// Fills a new, unsaved data object from the current form and shows its scores. this.obj is
        /// left unchanged. Runs only when guiValidator1 passes, since fillDataObj parses the age
        /// boxes.
        /// </summary>
        private void _ctrl_ScoreInvalidated(object sender, EventArgs e)
        {
            if (_ctrl.guiValidator1.IsValid(true))
            {
                _ctrl.RefreshBrilatoScore(_ctrl.fillDataObj((BrilatoJournalSchemaDataObject) this.BM.newDataObject()));
            }
        }

    }
}
