/*
 * Runs a single PUF schema screen for one child and one diagnosis. startFunction reads the child,
 * a business manager and a diagnosis id from the arguments, builds the control, wires its Save and
 * ContentChanged events and leaves it disabled. PrepareData and DataReady both use childObject,
 * and DataReady also uses _ctrl, so both depend on startFunction having run first. PrepareData
 * builds a fresh manager, resolves the course and loads the data object of that course's latest
 * header. DataReady fills and enables the control. Save validates, stores a new data object,
 * pushes the course and manager to listeners, then reruns PrepareData to reload.
 */
using System;
using System.Windows.Forms;

using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    public class PUFSchemaUIP : BaseUIPThreaded
    {

        private PUFSchemaControl _ctrl;

        private Child.DL.ChildObject childObject;

        /// <summary>
        /// Static, so every instance shares the last value set by startFunction; ResolveCourse
        /// reads the instance's own copy instead.
        /// </summary>
        public static int diagnosisGepjId = 0;

        private int _diagnosisGepjId;

        private PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaBusinessManager BM;
        PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject obj;

        PrireRel.ObdeRa.Child.BM.BirthInformation.BirthInformationBusinessManager bmBirth;
        PrireRel.ObdeRa.Child.BM.BirthInformation.JournalSchemaBirthInformationDataObject journalSchemaBirthInformationDataObject;

        private JournalSchemaCourseObject course;
        private JournalSchemaDataHeaderObject header;

        public PUFSchemaUIP()
        {
            this.FunctionID = "F4300";
            this.FunctionName = "PUF Schema";
        }


        public override void startFunction(FunctionArguments args)
        {

            if (args == null || args.Count == 0 || args["childObject"] == null || args["businessManager"] == null || args["diagnosisGepjId"] == null)
                throw new InvalidOperationException("Cannot call PUF schema without a child, businessManager object and diagnosisGepjId");

            childObject = (PrireRel.ObdeRa.Child.DL.ChildObject)args["childObject"];

            diagnosisGepjId = (Int32)args["diagnosisGepjId"];
            _diagnosisGepjId = diagnosisGepjId;

            // This manager only serves until PrepareData, which replaces it with a new one built
            // from the child id.
            BM = (PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaBusinessManager)args["businessManager"];

            this._ctrl = new PUFSchemaControl();

            this.MainControl = this._ctrl;

            this._ctrl.Save += new EventHandler(_ctrl_Save);

            this._ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            // The control stays disabled until DataReady has filled it and enables it again.
            this._ctrl.Enabled = false;
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        void _ctrl_ContentChanged(object sender, EventArgs e)
        {

            // Only a change in the visitation date picker recomputes the calculated info, reusing
            // the birth information loaded in DataReady.
            if (sender == this._ctrl.simpleDateTimePickerVisitationonDate)
                this._ctrl.FillCalculatedInfo(this.childObject, this.journalSchemaBirthInformationDataObject);

            this._ctrl.ConfigureCommentOption();
            // Passes true for a user edit, where DataReady and Save pass false.
            this._ctrl.ConfigureSchemaSaveOption(obj, true);

        }

        protected override void PrepareData()
        {

            BM = new PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaBusinessManager(this.childObject.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);

            this.course = ResolveCourse(BM);

            var headers = BM.getHeaders(this.course);

            // header is not cleared here, so when the course has no headers it keeps its earlier
            // value, which is null on the first call but the previous header on a reload after
            // Save.
            if (headers.Length > 0)
                header = headers[headers.Length - 1];

            if (header != null)
            {
                // obj is only replaced when a header exists; otherwise it keeps its previous
                // value.
                this.obj = (PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject)BM.getDataObject(header);

                if (this.obj != null)
                    this.obj.Header = this.header;
            }
        }

        protected override void DataReady()
        {

            this._ctrl.initializeGUI();


            this.bmBirth = new PrireRel.ObdeRa.Child.BM.BirthInformation.BirthInformationBusinessManager(this.childObject.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);

            this.journalSchemaBirthInformationDataObject = bmBirth.GetExistingJournalSchemaBirthInformationDataObject();

            this._ctrl.FillCalculatedInfo(this.childObject, this.journalSchemaBirthInformationDataObject);

            if (this.obj != null)
                this._ctrl.FillGUI(this.obj);

            this._ctrl.ConfigureCommentOption();
            this._ctrl.ConfigureSchemaSaveOption(this.obj, false);

            this._ctrl.Enabled = true;
            // Filling the control is not counted as an unsaved change.
            this.HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            // Both the control's own check and its validator must pass; otherwise nothing is
            // stored and the method returns false.
            if (this._ctrl.IsValid() && this._ctrl.guiValidator1.IsValid(true))
            {

                // Each save builds a new data object instead of updating the loaded one, ties it
                // to the resolved course and takes the object FillDataObj returns.
                this.obj = (PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject)this.BM.newDataObject();

                this.obj.Course = this.course;
                this.obj.hasChanges = true;
                this.obj = this._ctrl.FillDataObj(this.obj);

                BM.save(this.obj);

                var args = new FunctionArguments();
                args["guid"] = this.TaskID;
                args["course"] = this.obj.Course;
                args["bm"] = this.BM;
                // Listeners receive code 1 together with the task id, the course and the manager
                // used for this save.
                var e = new ObjectPushEventArgs(1, args);
                this.OnObjectPush(this, e);

                // PrepareData builds another manager and reloads obj from the course's last
                // header, so the manager pushed above is no longer the one this screen holds, and
                // FillSaveInfo gets the reloaded object.
                this.PrepareData();
                this._ctrl.FillSaveInfo(obj);
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("PUF skemaet blev gemt", true);
                this._ctrl.ConfigureSchemaSaveOption(obj, false);
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("PUF skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }

        void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        /// <summary>
        /// Returns the first active course whose journal entry carries the diagnosis id from this
        /// instance, else a new in-progress course for the current user. Example: active courses
        /// with ids 5 and 7 and _diagnosisGepjId 7 return the second; an id of 9 yields a new
        /// course.
        /// </summary>
        private JournalSchemaCourseObject ResolveCourse(PrireRel.ObdeRa.Journal.BM.GenericOneItemManager BM)
        {
            var entry = BM.getActiveCourses();
            if (entry.Length != 0)
            {
                foreach (var item in entry)
                    if (item.getJournalEntryObject().DiagnosisGepjId.Equals(_diagnosisGepjId))
                        return item;
            }

            // The new course is only created here; Save is where a data object gets attached to
            // it.
            var course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "PUF Skema");

            return course;
        }

        private delegate void DataReadyFunc();

        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);

    }

}
