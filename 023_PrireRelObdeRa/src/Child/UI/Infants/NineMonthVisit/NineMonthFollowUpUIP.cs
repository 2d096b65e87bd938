/*
 * Drives the nine-month interview form. startFunction takes a child, and optionally a business
 * manager, from the arguments, then builds the control and wires its Save and ContentChanged
 * events. It disables the control while prepareData loads on a worker thread. prepareData picks
 * the first active course or creates one, then loads the data object of that course's last header.
 * It then runs dataReady on the UI thread, which fills and re-enables the control. Save checks the
 * control, saves a new data object bound to the current course, reloads through prepareData and
 * pushes a result to the caller.
 */
using System;
using PrireRel.ObdeRa.Framework;
using System.ComponentModel;
using PrireRel.ObdeRa.Child.BM.NineMonthFollowUpSchema;
using System.Threading;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using Enums = PrireRel.Journal.JournalSchemaCourseObject;

using System.Reflection;

namespace PrireRel.ObdeRa.Child.UI.Infants.NineMonthVisit
{
    public class NineMonthFollowUpUIP : BaseUIP
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        NineMonthVisitControl _ctrl;

        private ChildObject _objChild;
        private NineMonthFollowUpBusinessManager _BM;

        private JournalSchemaCourseObject _theCourse;
        private JournalSchemaDataHeaderObject _theHeader;
        private JournalSchemaNineMonthFollowUpDataObject _obj;

        public NineMonthFollowUpUIP()
        {
            FunctionID = "F4000";
            FunctionName = "9-10 Month Interview";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Gets or sets the Business Manager relating to this function
        /// </summary>
        NineMonthFollowUpBusinessManager BM
        {
            get
            {
                if (_BM == null)
                {
                    // Created lazily from _objChild, so it must not be read before startFunction
                    // has set the child; a manager passed in the arguments is used instead.
                    _BM = new NineMonthFollowUpBusinessManager(this._objChild.ChildId, Data.DataManagerFactory.journalInterventionResultManager, Data.DataManagerFactory.journalEntryManager);
                }
                return _BM;
            }
            set { _BM = value; }
        }

        public override void startFunction(FunctionArguments args)
        {
            // A missing or empty argument set, or a null "child" entry, stops the function before
            // any control is built.
            if (args == null || args.Count == 0 || args["child"] == null) throw new InvalidOperationException("Cannot call establishing visitation schema without a child object");

            _objChild = (ChildObject)args["child"];
            if (args.Contains("businessManager") && args["businessManager"] != null) { this.BM = (NineMonthFollowUpBusinessManager)args["businessManager"]; }
            //create main - and add events
            _ctrl = new NineMonthVisitControl();
            MainControl = _ctrl;
            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);

            //wait until data is loaded
            _ctrl.Enabled = false;
            // Loading runs on a new thread with the control disabled, so nothing can be edited
            // until dataReady re-enables it on the UI thread.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            new Thread(prepareData).Start();
        }

        private delegate void DataReadyFunc();
        private void prepareData()
        {
            ISynchronizeInvoke synINV = _ctrl;

            // Going through the BM property here guarantees _BM exists, which is why the following
            // calls can use the field directly.
            JournalSchemaCourseObject[] courses = BM.getActiveCourses();
            if (courses.Length == 0)
            {
                _theCourse = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, FunctionName);
            }
            else
            {
                _theCourse = courses[0];
            }

            var headers = _BM.getHeaders(_theCourse);
            // With several headers the last one in the array becomes current; with none,
            // _theHeader keeps its earlier value, which is null on the first load, so no data
            // object is read.
            if (headers.Length > 0) _theHeader = headers[headers.Length - 1];

            if (_theHeader != null)
            {
                _obj = (JournalSchemaNineMonthFollowUpDataObject)_BM.getDataObject(_theHeader);
                if (_obj != null) _obj.Header = _theHeader;
            }

            // On the worker thread this marshals dataReady to the UI thread; when Save calls
            // prepareData on the UI thread, dataReady runs directly.
            if (synINV.InvokeRequired)
            {
                synINV.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
            {
                dataReady();
            }
        }

        private void dataReady()
        {
            _ctrl.initializeGUI();
            // A null _obj, meaning no saved data yet, leaves the freshly initialized empty form.
            if (_obj != null) _ctrl.fillGUI(_obj);
            _ctrl.ConfigureSchemaSaveOption(_obj, false);
            _ctrl.Enabled = true;

            // Cleared after the control is filled, so the loaded state starts with no pending
            // changes.
            this.HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                // Each save builds a new data object rather than updating _obj, tied to the course
                // chosen in prepareData.
                JournalSchemaNineMonthFollowUpDataObject newObj = (JournalSchemaNineMonthFollowUpDataObject)_BM.newDataObject();
                newObj.Course = this._theCourse;
                newObj.hasChanges = true;

                newObj = _ctrl.fillDataObj(newObj);

                _BM.save(newObj);
                // Reloads synchronously on the UI thread so _theHeader, _obj and the form are
                // refreshed from the latest header.
                prepareData();

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("SUS skemaet blev gemt", true);

                // Tell caller that we have finished and there is a result
                OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("SUS skemaet er IKKE gemt", true);

                System.Windows.Forms.MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                // An incomplete form returns false and pushes no result, although base.Save has
                // already run.
                return false;
            }

            return true;
        }
        void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        private void InitiateNewActivity()
        {
            ChildUIHelper.LaunchStandardActivity(this, _objChild);

            return;
        }

        void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Any edit reconfigures the save option with true, against the false set when data is
            // loaded.
            _ctrl.ConfigureSchemaSaveOption(_obj, true);
        }

        public override void NotifyEnvironmentChange(PrireRel.ObdeRa.Framework.FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
        }
    }
}
