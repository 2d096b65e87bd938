/*
 * Edits a child's ADBB schema record through a control hosted on a threaded base screen.
 * startFunction checks that the child and business manager were passed in, builds the control,
 * wires its save, content and score events, and keeps it disabled. PrepareData fetches any stored
 * record and DataReady shows it, then enables the control. Save validates, writes the control's
 * values into a record, stores it, raises object-push notifications, reloads the record and may
 * launch a standard activity.
 */
namespace PrireRel.ObdeRa.Child.UI.ADBBSchema
{
    using PrireRel.Journal;
    using System;
    using PrireRel.ObdeRa.Framework;
    using static PrireRel.ObdeRa.Framework.Statics;
    using System.Windows.Forms;
    using PrireRel.ObdeRa.Child.BM.ADBBSchema;
    using PrireRel.ObdeRa.Child.DL;


    public class ADBBSchemaUIP : BaseUIPThreaded
    {
        private ADBBSchemaControl _ctrl;
        private ChildObject childObject;
        private ADBBJournalSchemaBusinessManager BM;

        public ADBBSchemaUIP()
        {
            FunctionID = "F4200";
            FunctionName = "ADBB Schema";
        }

        public override void startFunction(FunctionArguments args)
        {
            // A null or empty argument set, or either required entry missing, stops the screen
            // before any control is created.
            if (args == null
                || args.Count == 0
                || args["childObject"] == null
                || args["businessManager"] == null)
            {
                throw new InvalidOperationException("Cannot call ADBB visitaiton schema without a child and businessManager object");
            }
            childObject = (ChildObject)args["childObject"];
            this.BM = (ADBBJournalSchemaBusinessManager)args["businessManager"];
            _ctrl = new ADBBSchemaControl();
            this.MainControl = _ctrl;
            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            _ctrl.ScoreInvalidated += new EventHandler(_ctrl_ScoreInvalidated);
            // Stays disabled until DataReady has filled it, which keeps the user from editing or
            // saving half-loaded data.
            _ctrl.Enabled = false;
        }


        public override void startFunction()
        {
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Any edit switches the save option on; loading and saving switch it back off.
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }


        private delegate void DataReadyFunc();

        private ADBBJournalSchemaDataObject obj;


        protected override void PrepareData()
        {
            this.obj = (ADBBJournalSchemaDataObject)this.BM.FindObject();
        }

        protected override void DataReady()
        {

            this._ctrl.initializeGUI();
            this._ctrl.labelCprValue.Text = this.childObject.CprMassaged;
            this._ctrl.labelChildNameValue.Text = this.childObject.FirstName + " " + this.childObject.LastName;
            // FindObject may return null when no record exists yet, in which case the control
            // keeps its initialized empty state.
            if (this.obj != null)
            {
                this._ctrl.FillGUI(obj);
            }
            _ctrl.ConfigureSchemaSaveOption(obj, false);

            this._ctrl.Enabled = true;
            // Cleared after filling, so loaded values don't count as unsaved changes.
            this.HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            // Both the control's own check and its validator must pass; otherwise nothing is
            // stored and false is returned.
            if (this._ctrl.IsValid() && this._ctrl.guiValidator1.IsValid(true))
            {
                // Used instead of obj, which is null when PrepareData found no stored record.
                this.obj = (ADBBJournalSchemaDataObject)this.BM.EnsureObject("ADBB");

                obj.hasChanges = true;
                obj = this._ctrl.FillDataObj(obj);

                this.BM.save(obj);

                FunctionArguments taskOpen = new FunctionArguments();
                taskOpen["guid"] = this.TaskID;
                taskOpen["course"] = obj.Course;
                taskOpen["bm"] = this.BM;
                ObjectPushEventArgs taskSupdateOpen = new ObjectPushEventArgs(0x01, taskOpen);
                OnObjectPush(this, taskSupdateOpen);

                // Reloads obj from the business manager, so the save info below shows the stored
                // record.
                this.PrepareData();

                if (this._ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }
                
                this._ctrl.FillSaveInfo(obj);

                TMCStatusMessageHandler.Info("ADBB skemaet blev gemt", true);
                _ctrl.ConfigureSchemaSaveOption(obj, false);
                // A second push, this time with empty arguments, follows the task-specific one.
                OnObjectPush(this, new ObjectPushEventArgs(0x01, new FunctionArguments()));
            }
            else
            {
                TMCStatusMessageHandler.Info("ADBB skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                return false;
            }
            return true;
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            this.Save();

        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, childObject);
        }

        void _ctrl_ScoreInvalidated(object sender, EventArgs e)
        {
            if (_ctrl.guiValidator1.IsValid(true))
            {
                // Fills a fresh data object so the score preview leaves the edited record
                // untouched.
                ADBBJournalSchemaDataObject tmpObj = _ctrl.FillDataObj((ADBBJournalSchemaDataObject)this.BM.newDataObject());
                _ctrl.RefreshADBBScore(tmpObj);
            }
        }
    }
}
