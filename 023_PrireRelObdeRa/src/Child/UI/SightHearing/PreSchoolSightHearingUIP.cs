using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    /// <summary>
    /// Presenter for the school sight and hearing form of one child. It loads the child's course
    /// and latest entry on a worker thread, then fills and enables the control; hearing
    /// measurements can be made in, or shown by, the audiometer program.
    /// </summary>
    public class PreSchoolSightHearingUIP : BaseUIP
    {
        private PreSchoolSightHearingControl _ctrl;
        private ChildObject _objChild;
        private PreSchoolSightHearingBusinessManager BM;
        private JournalSchemaCourseObject course;
        private PreSchoolSightHearingDataObject obj;
        private JournalSchemaDataHeaderObject header;

        private delegate void DataReadyFunc();

        public PreSchoolSightHearingUIP()
        {
            this.FunctionID = "F11300";
            this.FunctionName = "Syn og hørelse";
        }

        /// <summary>
        /// The "child" entry is required.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call the sight/hearing schema without a child object");

            _objChild = (ChildObject)args["child"];
            _ctrl = new PreSchoolSightHearingControl();
            _ctrl._objChild = _objChild;
            this.MainControl = _ctrl;

            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.Cancel += new EventHandler(_ctrl_Cancel);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            _ctrl.CreateAudioConsoleMeasurement += new EventHandler(_ctrl_CreateAudioConsoleMeasurement);
            _ctrl.ShowAudioConsoleMeasurements += new EventHandler<DisplayAudioConsoleMeasurementEventArgs>(_ctrl_ShowAudioConsoleMeasurements);
            // Disabled until dataReady has filled it.
            _ctrl.Enabled = false;

            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            Thread thread = new Thread(new ThreadStart(this.prepareData));
            thread.Start();
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            _ctrl.ConfigureSchemaSaveOption(obj, true);
            this.HasChanges = true;
        }

        private void prepareData()
        {
            JournalSchemaDataHeaderObject firstHeader = null;
            ISynchronizeInvoke window = this._ctrl;

            BM = new PreSchoolSightHearingBusinessManager(_objChild.ChildId,
                                                          DataManagerFactory.journalInterventionResultManager,
                                                          DataManagerFactory.journalEntryManager);

            // Without an active course a new one is made; otherwise the first active course is used.
            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();
            if (activeCourses.Length == 0)
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Syn og hørelse");
            else course = activeCourses[0];

            // The last header is the latest entry, the first the one the form was created with.
            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);
            if (headers.Length > 0)
            {
                header = headers[headers.Length - 1];
                firstHeader = headers[0];
            }

            if (header != null)
            {
                obj = (PreSchoolSightHearingDataObject)BM.getDataObject(header);

                if (obj != null)
                {
                    obj.Header = header;
                    obj.SchemaCreatedHeader = firstHeader;
                }
            }

            if (window.InvokeRequired)
                window.Invoke(new DataReadyFunc(this.dataReady), new object[] { });
            else this.dataReady();
        }

        private void dataReady()
        {
            if (obj != null)
                _ctrl.fillGUI(obj);

            // false: the freshly loaded form has no unsaved changes yet.
            _ctrl.ConfigureSchemaSaveOption(obj, false);
            _ctrl.Enabled = true;
            this.HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                // Every save adds a new data object to the course instead of changing the loaded one.
                obj = (PreSchoolSightHearingDataObject)this.BM.newDataObject();
                obj.Course = course;
                obj.hasChanges = true;

                obj = _ctrl.fillDataObj(obj);
                this.BM.save(obj);

                // Reloads so obj and header refer to the entry just saved.
                prepareData();

                // A referral starts the follow-up activity only after the form is saved.
                if (_ctrl.IsReferred())
                    ChildUIHelper.LaunchStandardActivity(this, this._objChild);

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet blev gemt", true);
                this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.Close, new FunctionArguments()));
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            this.Save();
        }

        /// <summary>
        /// Drops the edits by loading the latest saved entry again.
        /// </summary>
        private void _ctrl_Cancel(object sender, EventArgs e)
        {
            _ctrl.Enabled = false;
            prepareData();
        }

        /// <summary>
        /// Starts the audiometer program for a new measurement and adds what it measured as
        /// hearing entries once it has closed.
        /// </summary>
        private async void _ctrl_CreateAudioConsoleMeasurement(object sender, EventArgs e)
        {
            AudioApplicationBase audioApplication = new LunaSuiteApplication(_objChild);
            PreSchoolHearingEntry[] entries = await audioApplication.PerformNewMeasurement();
            if (entries.Length > 0)
                _ctrl.AddHearingEntries(entries);
        }

        private void _ctrl_ShowAudioConsoleMeasurements(object sender, DisplayAudioConsoleMeasurementEventArgs e)
        {
            AudioApplicationBase audioApplication = new LunaSuiteApplication(_objChild);
            audioApplication.DisplayExistingMeasurements(e.PreSchoolHearingEntries);
        }
    }
}
