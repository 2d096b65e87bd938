/*
 * Drives the well-being schema screen for one parent object and one diagnosis id. startFunction
 * checks the arguments, builds the control disabled and wires its save, change and score events.
 * PrepareData finds the course whose journal entry matches the diagnosis id, or creates one, and
 * loads the data object of the newest header. DataReady, which runs after the worker, fills the
 * control and enables it. Save writes a new data object from the control, pushes the course to
 * listeners, reloads state through PrepareData and may launch a follow-up activity.
 */
using System;
using System.Windows.Forms;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;
using PrireRel.ObdeRa.Parent.BM.WHOFiveWellBeingSchemaSchema;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Parent.UI.WHOFiveWellBeingSchema
{
    public class WHOFiveUIP : BaseUIPThreaded
    {
        #region Private Fields
        private ctrlWHOFiveSchema _ctrl;
        private ParentObject parentObject;

        private GenericOneItemManager BM;

        private JournalSchemaCourseObject course;
        private WellBeingJournalSchemaDataObject obj;
        private JournalSchemaDataHeaderObject header;
        /// <summary>
        /// Static, so every WHOFiveUIP instance shares the last value set by startFunction;
        /// ResolveWHOFiveCourse reads the instance's own copy instead.
        /// </summary>
        public static int diagnosisGepjId; //holds the id of a story that must be associated with the WHO-5 schema
        private int _diagnosisGepjId;

        #endregion

        public WHOFiveUIP()
        {
            FunctionID = "F3800";
            FunctionName = "Trivselsskema";
        }

        public override void startFunction(FunctionArguments args)
        {
            // Every failed check throws the same exception, and args is tested for null first; the
            // parameterless overload passes null, so it always throws here.
            if (args == null || args.Count == 0 || args["parentObject"] == null || args["diagnosisGepjId"] == null)
            {
                throw new InvalidOperationException("Cannot call establishing WHO visitaiton schema without a parent object and a diagnosisGepjId");
            }

            parentObject = (ParentObject) args["parentObject"];
            diagnosisGepjId=(int) args["diagnosisGepjId"];
            _diagnosisGepjId = diagnosisGepjId;

            if (args["businessManager"] != null)
            {
                GenericOneItemManager man = (GenericOneItemManager) args["businessManager"];
            }

            _ctrl = new ctrlWHOFiveSchema();

            MainControl = _ctrl;
            _ctrl.Save += _ctrl_Save;

            _ctrl.ContentChanged += _ctrl_ContentChanged;
            _ctrl.ScoreInvalidated += _ctrl_ScoreInvalidated;
            // The control stays disabled until DataReady has loaded data, so the user cannot edit
            // or save before course and obj are resolved.
            _ctrl.Enabled = false;
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Passing true re-evaluates the save option after edited content, whereas DataReady
            // and Save pass false after loading or saving.
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }
        /// <summary>
        /// Gathers data from business layer and links it to a course and a data-object.
        /// </summary>
        protected override void PrepareData()
        {
            BM = new WellBeingSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            course = ResolveWHOFiveCourse(BM);

            //vi vil om muligt editere på allerede udfyldte skemaer
            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);
            // Only the last header is used, so the most recent filled-in schema is the one edited;
            // with no headers the header field keeps its prior value, which is null on the first
            // load, and obj is not loaded.
            if (headers.Length > 0)
            {
                header = headers[headers.Length - 1];
            }

            if (header != null)
            {
                obj = (WellBeingJournalSchemaDataObject)BM.getDataObject(header);
                if (obj != null)
                {
                    obj.Header = header;
                }
            }
        }


        private JournalSchemaCourseObject ResolveWHOFiveCourse(GenericOneItemManager BM)
        {
            // Returns the first active course whose journal entry carries this instance's
            // diagnosis id; when there are no active courses or none matches, a new in-progress
            // course is created for the current user.
            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();
            if (activeCourses.Length > 0)
            {
                foreach (JournalSchemaCourseObject jsco in activeCourses)
                {
                    if (jsco.getJournalEntryObject().DiagnosisGepjId.Equals(_diagnosisGepjId))
                    {
                        return jsco;
                    }
                }
            }
            return BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId,
                JournalSchemaCourseObject.CourseStatus.InProgress,
                "Trivselsskema");
        }

        /// <summary>
        /// Configures the GUI and additional GUI fields and dependencies.
        /// This method is called when the worker is done.
        /// </summary>
        protected override void DataReady()
        {
            _ctrl.initializeGUI();

            if (obj != null)
                _ctrl.fillGUI(obj);

            _ctrl.ConfigureSchemaSaveOption(obj, false);
            _ctrl.Enabled = true;
            HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            // The control's own check and the validator must both pass; otherwise nothing is
            // saved, a status message and dialog are shown and false is returned.
            if (_ctrl.IsValid() && _ctrl.guiValidator1.IsValid(true))
            {
                // A new data object is built on every save instead of updating the loaded obj, and
                // it is tied to the resolved course.
                obj = (WellBeingJournalSchemaDataObject)BM.newDataObject();
                obj.Course = course;
                obj.hasChanges = true;

                obj = _ctrl.fillDataObj(obj);

                BM.save(obj);

                FunctionArguments fargs = new FunctionArguments();
                fargs["guid"] = TaskID;
                fargs["course"] = course;
                fargs["bm"] = BM;

                // Listeners receive the task id, course and manager before PrepareData reloads
                // state.
                ObjectPushEventArgs e = new ObjectPushEventArgs(1, fargs);
                OnObjectPush(this, e);

                //refresh BM, header, course and obj
                PrepareData();

                //check if outzoned
                if (_ctrl.IsReferred())
                {
                    //initiate new debriefing activity
                    InitiateNewActivity();
                }

                // After PrepareData, obj is normally the object reloaded from the newest header
                // rather than the one just built.
                _ctrl.FillSaveInfo(obj);

                Framework.Statics.TMCStatusMessageHandler.Info("Trivselsskemaet blev gemt");
                _ctrl.ConfigureSchemaSaveOption(obj, false);

                OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
            }
            else
            {
                Framework.Statics.TMCStatusMessageHandler.Info("Trivselsskemaet er IKKE gemt");
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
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
            // The score is recomputed only when the validator passes, from a throwaway data object
            // filled from the control; nothing is saved.
            if (_ctrl.guiValidator1.IsValid(true))
                _ctrl.RefreshWHOFiveScore(_ctrl.fillDataObj((WellBeingJournalSchemaDataObject)BM.newDataObject()));
        }
    }
}
