/*
 * Drives the alcohol schema screen for one child. startFunction takes the child, the parent and
 * the schema business manager from its arguments and builds a disabled control. PrepareData loads
 * any stored schema, and DataReady fills the control and enables it. Save validates the form,
 * writes the schema, pushes the course to listeners and reloads it, then may launch a follow-up
 * activity. Events from the control route edits, save requests and score recalculation back into
 * this class.
 */
#region

using System;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM.AlcoholSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.AlcoholSchema;

#endregion

namespace PrireRel.ObdeRa.Parent.UI.AlcoholSchema
{
    /// <summary>
    /// Groups the score box, the validation label and the answer checkboxes of one question on the
    /// schema.
    /// </summary>
    public class QuestionContainer
    {
        #region Properties

        public Controls.TextBox ScoreTextBox { get; set; }

        public Controls.Label ValidateLabel { get; set; }

        public Controls.CheckBox[] Checkboxes { get; set; }

        #endregion
    }

    public class AlcoholSchemaUIP : BaseUIPThreaded
    {
        #region Private Fields

        private AlcoholSchemaControl ctrl;
        private ParentObject parentObject;
        private ChildObject childObject;
        private AlcoholJournalSchemaBusinessManager BM;
        /// <summary>
        /// The stored schema for the child, or null when FindObject finds none; DataReady and the
        /// save-option calls pass it on as is.
        /// </summary>
        private AlcoholJournalSchemaDataObject obj;

        #endregion

        #region Construction

        public AlcoholSchemaUIP()
        {
            FunctionID = "F3900";
            FunctionName = "Alkoholskema";
        }

        #endregion

        #region Methods

        public override void startFunction(FunctionArguments args)
        {
            // All three named arguments are required; a null or empty argument set, or any missing
            // one, throws instead of building the control.
            if (args == null || args.Count == 0 || args["childObject"] == null || args["parentObject"] == null ||
                args["businessManager"] == null)
            {
                throw new InvalidOperationException(
                    "Cannot call establishing visitaiton schema without a child, parent and businessManager object");
            }
            else
            {
                childObject = (ChildObject)args["childObject"];
                parentObject = (ParentObject)args["parentObject"];
                BM = (AlcoholJournalSchemaBusinessManager)args["businessManager"];
                ctrl = new AlcoholSchemaControl();
                MainControl = ctrl;

                ctrl.Save += _ctrl_Save;
                ctrl.ContentChanged += _ctrl_ContentChanged;
                ctrl.ScoreInvalidated += _ctrl_ScoreInvalidated;

                // Stays disabled until DataReady has filled it, so no input reaches a half-loaded
                // form.
                ctrl.Enabled = false;
            }
        }

        public override void startFunction()
        {
            // Passes null, so the guard in the argument overload always throws
            // InvalidOperationException.
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Any edit marks the schema as savable; the false flag is passed after loading and
            // after a successful save.
            ctrl.ConfigureSchemaSaveOption(obj, true);
        }

        protected override void PrepareData()
        {
            obj = (AlcoholJournalSchemaDataObject)BM.FindObject(childObject.ChildId);
        }

        protected override void DataReady()
        {
            ctrl.initializeGUI();
            ctrl.labelCprValue.Text = childObject.CprMassaged;
            ctrl.labelChildNameValue.Text = childObject.FirstName + " " + childObject.LastName;

            if (obj != null) ctrl.fillGUI(obj);
            
            ctrl.ConfigureSchemaSaveOption(obj, false);

            ctrl.Enabled = true;
            // Filling the controls counts as change, so the flag is reset here to leave a freshly
            // loaded form clean.
            HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            // Both the control's own check and its validator must pass; if either fails, a message
            // is shown and false is returned without touching stored data.
            if (ctrl.IsValid() && ctrl.guiValidator1.IsValid(true))
            {
                // EnsureObject, unlike the FindObject call in PrepareData, also gives a first save
                // an object to fill.
                obj = (AlcoholJournalSchemaDataObject)BM.EnsureObject(childObject.ChildId);
                obj.hasChanges = true;
                obj = ctrl.fillDataObj(obj);


                BM.save(obj);

                var args = new FunctionArguments();
                args["guid"] = TaskID;
                args["course"] = obj.Course;
                args["bm"] = BM;
                // Tells listeners about the saved course and passes along this task's id and the
                // business manager.
                var evt = new ObjectPushEventArgs((int)ObjectPushRole.InitiateChild, args);
                OnObjectPush(this, evt);

                // Reloads obj so that the save info and save option below reflect what was stored.
                PrepareData();

                if (ctrl.IsReferred())
                    InitiateNewActivity();

                ctrl.FillSaveInfo(obj);

                TMCStatusMessageHandler.Info("Alkoholskemaet blev gemt", true);
                ctrl.ConfigureSchemaSaveOption(obj, false);

                //clear task pane
                OnObjectPush(this, new ObjectPushEventArgs((int)ObjectPushRole.InitiateChild, new FunctionArguments()));
            }
            else
            {
                TMCStatusMessageHandler.Info("Alkoholskemaet er IKKE gemt", true);
                MessageBox.Show(@"Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }


        private void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        private void InitiateNewActivity()
        {
            ParentUIHelper.LaunchStandardActivity(this, parentObject);
        }


        private void _ctrl_ScoreInvalidated(object sender, EventArgs e)
        {
            // Only when the validator passes, recomputes the shown score from a fresh data object
            // filled from the form; the stored schema is not changed.
            if (ctrl.guiValidator1.IsValid(true))
                ctrl.RefreshAlcoholScore(ctrl.fillDataObj((AlcoholJournalSchemaDataObject)BM.newDataObject()));
        }

        #endregion
    }
}
