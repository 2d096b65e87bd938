/*
 * Shows one child's introductory schooling schema and saves each edit as a new version.
 * startFunction builds and disables the control, then starts prepareData on a worker thread.
 * prepareData finds or creates the active course, loads the data of its last header and hands off
 * to dataReady on the UI thread, which fills and re-enables the form. Save validates the form,
 * writes a new data object under the course and reloads. It then launches a follow-up activity
 * when the control reports a referral, and asks the host to close.
 */
using System;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.ChildDetails;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling
{
    public class IntroductorySchoolingUIP : BaseUIP
    {
        IntroductorySchoolingControl _ctrl = null;
        ChildObject _objChild = null;
        GenericOneItemManager BM = null;
        JournalSchemaCourseObject course = null;
        /// <summary>
        /// Null until a stored object is loaded; it is passed to the control each time the save
        /// option is configured.
        /// </summary>
        IntroductorySchoolingDataObject obj = null;
        JournalSchemaDataHeaderObject header = null;
        
        public IntroductorySchoolingUIP()
        {

            this.FunctionID = "F11000";

            this.FunctionName = "Indskolingsskema";
        }



        public override void startFunction(FunctionArguments args)
        {
            // Without a "child" entry the function cannot run; the parameterless overload below
            // always ends here.
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call establishing visitaiton schema without a child object");

            _objChild = (ChildObject)args["child"];

            _ctrl = new IntroductorySchoolingControl();

            this.MainControl = _ctrl;
            _ctrl.Save += _ctrl_Save;
            _ctrl.ContentChanged += _ctrl_ContentChanged;

            // Disabled until dataReady has filled the form on the UI thread.
            _ctrl.Enabled = false;

            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            System.Threading.Thread loadThread = new System.Threading.Thread(prepareData);
            loadThread.Start();
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }

        delegate void DataReadyFunc();

        private void prepareData()
        {
            JournalSchemaDataHeaderObject secondheader = null;

            System.ComponentModel.ISynchronizeInvoke syncInvoke = _ctrl;
                
            BM = new IntroductorySchoolingBusinessManager(this._objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();

            // The first active course is reused; when there is none, a new in-progress course is
            // created for the current user.
            if (activeCourses.Length == 0)
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Indskoling");
            else
                course = activeCourses[0];

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);

            if (headers.Length != 0)
            {
                // The last header selects the entry shown, and the first records the schema's
                // creation; a single header fills both.
                header = headers[headers.Length - 1];
                secondheader = headers[0];
            }

            if (header != null)
            {
                obj = (IntroductorySchoolingDataObject)BM.getDataObject(header);

                //Set header on loaded DataObj if present
                if (obj != null)
                {
                    obj.Header = header;
                    obj.SchemaCreatedHeader = secondheader;
                }
                    
            }

            // From the worker thread this blocks until dataReady has run on the UI thread; when
            // prepareData already runs on the control's thread, as from Save, dataReady is called
            // directly.
            if (syncInvoke.InvokeRequired)
            {
                syncInvoke.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
                dataReady();
        }

        private void dataReady()
        {
            _ctrl.initializeGUI();

            if (obj != null)
                _ctrl.fillGUI(obj);


            _ctrl.ConfigureSchemaSaveOption(obj, false);

            _ctrl.Enabled = true;
            // Cleared after filling so the loaded values do not count as user changes.
            HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                // Each save writes a fresh object linked to the same course.
                obj = (IntroductorySchoolingDataObject)BM.newDataObject();
                obj.Course = course;
                // ensure that controls are enabled as next datetime
                // to check for changes is differnt than the only datetime
                obj.hasChanges = true;
                
                obj = _ctrl.fillDataObj(obj);

                BM.save(obj);
                
                // Reloads obj and header from the stored data; IsReferred below still reads the
                // control.
                prepareData();
                
                // The referral state is read from the control after saving, and a new activity for
                // the same child is started before the close request.
                if (_ctrl.IsReferred())
                    InitiateNewActivity();

                Framework.Statics.TMCStatusMessageHandler.Info("Skemaet blev gemt", true);
                this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.Close, new FunctionArguments()));
            }
            else
            {
                Framework.Statics.TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);

                System.Windows.Forms.MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");

                // An incomplete form stays open and nothing is written.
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
            // Passes this UIP and the current child to the helper's LaunchStandardActivity.
            ChildUIHelper.LaunchStandardActivity(this, _objChild);
        }
    }
}
