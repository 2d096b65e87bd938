/*
 * Runs the pre-school health schema screen for one child. startFunction builds the
 * ctrlPreSchoolHealth control, wires its events, disables it and starts prepareData on a worker
 * thread. prepareData picks or creates the active course and loads the newest record. It then
 * hands over to dataReady on the control's thread, which fills and re-enables the control. Save
 * stores a new record through BM, reruns prepareData and asks to close, so it relies on the fields
 * that loading set.
 */
using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolHealth
{
    public class PreSchoolHealthUIP : BaseUIP
    {
        /// <summary>
        /// Serves both as the screen's MainControl and as the ISynchronizeInvoke target that
        /// dataReady is marshalled to.
        /// </summary>
        private ctrlPreSchoolHealth _ctrl;
        private ChildObject         _objChild;
        private GenericOneItemManager                       BM;
        private JournalSchemaCourseObject                   course;
       
        /// <summary>
        /// Latest loaded record; null when the course has no headers or the manager returns none,
        /// and the form is then shown empty.
        /// </summary>
        private PreSchoolHealthDataObject                   obj;
        private JournalSchemaDataHeaderObject               header;

        private delegate void DataReadyFunc();
        
        public PreSchoolHealthUIP()
        {
            this.FunctionID = "F11200";
            this.FunctionName = "Indskolingssamtalen";
        }

        public override void startFunction(FunctionArguments args)
        {
            // A null map, an empty one or a null child entry each stop the function before any
            // control is built.
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call Pre-School question schema without a child object");

            _objChild = (ChildObject)args["child"];
            _ctrl = new ctrlPreSchoolHealth();
            this.MainControl = _ctrl;

            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            // Stays disabled until dataReady has filled it, so the user cannot edit or save
            // half-loaded state.
            _ctrl.Enabled = false;

            // Loading runs off the UI thread. dataReady is marshalled back to the control's
            // thread.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            Thread thread = new Thread(new ThreadStart(this.prepareData));
            thread.Start();
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }
      
        private void prepareData()
        {
            JournalSchemaDataHeaderObject previousHeader = null;
            ISynchronizeInvoke window = this._ctrl;

            BM = new PreSchoolHealthBusinessManager(_objChild.ChildId,
                                                    DataManagerFactory.journalInterventionResultManager,
                                                    DataManagerFactory.journalEntryManager);

            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();
            // With no active course, a new in-progress course is made for the current user; with
            // several, only the first is used.
            if (activeCourses.Length == 0)
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Indskoling");
            else course = activeCourses[0];

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);
            if (headers.Length > 0)
            {
                // For headers [h0, h1, h2], header becomes h2 and previousHeader h0; with one
                // header both refer to the same object.
                header = headers[headers.Length - 1];
                previousHeader = headers[0];
            }

            if (header != null)
            {
                obj = (PreSchoolHealthDataObject)BM.getDataObject(header);

                if (obj != null)
                {
                    obj.Header = header;
                    obj.SchemaCreatedHeader = previousHeader;
                }
            }

            // From the worker thread this blocks until dataReady has run on the UI thread; when
            // called on the UI thread, as from Save, it runs directly.
            if (window.InvokeRequired)
                window.Invoke(new DataReadyFunc(this.dataReady), new object[] { });
            else this.dataReady();
        }

        private void dataReady()
        {
            ChildDetailsObject child = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(_objChild.ChildId.ToString());

            _ctrl.initializeGUI(child.SchoolClass);

            if (obj != null)
                _ctrl.fillGUI(obj);

            // dataReady passes false, while _ctrl_ContentChanged passes true after an edit; obj
            // may be null here.
            _ctrl.ConfigureSchemaSaveOption(obj, false);
            _ctrl.Enabled = true;
            // Reset after filling, so the freshly loaded state does not count as unsaved changes.
            this.HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                // Every save builds a new data object on the current course instead of editing the
                // loaded one.
                obj = (PreSchoolHealthDataObject)this.BM.newDataObject();
                obj.Course = course;
                obj.hasChanges = true; 
                
                obj = _ctrl.fillDataObj(obj);
                this.BM.save(obj);

                // Reloads synchronously, so obj, header and the control reflect the record just
                // saved.
                prepareData();

                if (_ctrl.IsReferred())
                   this.InitiateNewActivity();

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet blev gemt", true);
                this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.Close, new FunctionArguments()));
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                // The form stays open with its entries intact, so the user can complete them.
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
            ChildUIHelper.LaunchStandardActivity(this, this._objChild);
        }
    }
}
