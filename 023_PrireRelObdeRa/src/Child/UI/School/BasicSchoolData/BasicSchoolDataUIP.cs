/*
 * Shows one child's basic school data schema and saves each edit as a new version. startFunction
 * builds the control, disables it and starts prepareData on a worker thread. prepareData finds or
 * creates the child's active course, loads the data of the last header returned, and passes
 * control back to the UI thread through dataReady, which fills and re-enables the form. Save
 * validates the form, writes a fresh data object under the same course, reloads through
 * prepareData and asks the host to close.
 */
using System;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.ChildDetails;
using PrireRel.ObdeRa.ChildDetails.DL;
using System.Windows.Forms;


namespace PrireRel.ObdeRa.Child.UI.School.BasicSchoolData
{
    public class BasicSchoolDataUIP : BaseUIP
    {
        BasicSchoolDataControl _ctrl = null;
        ChildObject _objChild = null;
        GenericOneItemManager BM = null;
        /// <summary>
        /// Course that every saved object is attached to; prepareData takes the first active
        /// course, or creates one when there is none.
        /// </summary>
        JournalSchemaCourseObject course = null;
        /// <summary>
        /// Object last loaded for display, or null when the course has no headers or no data; Save
        /// replaces it with the object it writes.
        /// </summary>
        BasicSchoolDataObject obj = null;
        /// <summary>
        /// Last header of the current course; prepareData assigns it only when headers exist, so
        /// otherwise an earlier value stays.
        /// </summary>
        JournalSchemaDataHeaderObject header = null;
        

        public BasicSchoolDataUIP()
        {
            this.FunctionID = "F11100";
            this.FunctionName = "Basis skole data";
        }


        public override void startFunction(FunctionArguments args)
        {
            // args must hold a non-null "child" entry; any other call ends here with an exception,
            // including the parameterless overload.
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call Pre-School question schema without a child object");

            _objChild = (ChildObject)args["child"];

            _ctrl = new BasicSchoolDataControl();

            this.MainControl = _ctrl;

            // The four created and changed labels start empty; nothing in this class writes them
            // afterwards.
            _ctrl.LabelSchoolBasicDataCreatedByValue.Text = "";              
            _ctrl.LabelSchoolBasicDataCreatedDateValue.Text = "";            
            _ctrl.LabelSchoolBasicDataChangedByValue.Text = "";              
            _ctrl.LabelSchoolBasicDataChangedDateValue.Text = "";            

            _ctrl.Save += _ctrl_Save;
            _ctrl.ContentChanged += _ctrl_ContentChanged;


            // Stays disabled until dataReady has run, so the user cannot edit or save before the
            // data is loaded.
            _ctrl.Enabled = false;

            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            // prepareData runs off the UI thread and reaches the control only through the Invoke
            // at its end.
            System.Threading.Thread loadThread = new System.Threading.Thread(prepareData);
            loadThread.Start();

        }

        public override void startFunction()
        {
            // Passes null, which the guard in the other overload rejects.
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Any edit reconfigures the save option with true; dataReady passes false right after
            // loading.
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }


        delegate void DataReadyFunc();

        private void prepareData()
        {
            JournalSchemaDataHeaderObject secondheader = null;

            System.ComponentModel.ISynchronizeInvoke syncInvoke = _ctrl;



            BM = new BasicSchoolDataBusinessManager(this._objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            JournalSchemaCourseObject[] activeCourses = BM.getActiveCourses();

            // With no active course, a new in-progress course is created for the current user;
            // otherwise the first active course is reused, so later entries stay under it.
            if (activeCourses.Length == 0)
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Indskoling");
            else
                course = activeCourses[0];

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);


            if (headers.Length != 0)
            {
                // The last header gives the entry to show, and the first is kept as the schema's
                // creation header; with a single header both are the same object.
                header = headers[headers.Length - 1];
                secondheader = headers[0];
            }

            if (header != null)
            {
                obj = (BasicSchoolDataObject)BM.getDataObject(header);

                //Set header on loaded DataObj if present
                if (obj != null)
                {
                    obj.Header = header;
                    obj.SchemaCreatedHeader = secondheader;
                }
            }

            // From the worker started in startFunction, Invoke runs dataReady on the UI thread and
            // blocks until it returns; when prepareData already runs on the control's thread, as
            // from Save through the control's Save event, dataReady is called directly.
            if (syncInvoke.InvokeRequired)
            {
                syncInvoke.Invoke(new DataReadyFunc(dataReady), null);
            }
            else
                dataReady();

        }
        private void dataReady()
        {
            //Get classlevel
            ChildDetailsObject childDetailsObject = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(this._objChild.ChildId.ToString());
            
            //Initialize GUI
            if (obj != null)
                _ctrl.initializeGUI((obj.ClassLevel != null && obj.ClassLevel != "-10") ? obj.ClassLevel : childDetailsObject.SchoolClass);
            else
                _ctrl.initializeGUI(childDetailsObject.SchoolClass);

            //Fill Schema
            if (obj != null)
                _ctrl.fillGUI(obj);


            _ctrl.ConfigureSchemaSaveOption(obj, false);

            _ctrl.Enabled = true;
            // Loading filled the form, so the pending-change flag is reset last.
            HasChanges = false;

        }


        public override bool Save()
        {
            base.Save();

            if (_ctrl.IsValid())
            {
                // Each save writes a new data object rather than modifying the loaded one.
                obj = (BasicSchoolDataObject)BM.newDataObject();
                obj.Course = course;
                // ensure that controls are enabled as next datetime
                // to check for changes is differnt than the only datetime
                obj.hasChanges = true;
                //Fill object with schema data
                obj = _ctrl.fillDataObj(obj);

                BM.save(obj);
                // Reloads so that obj and header point at what was just stored, before the host is
                // asked to close.
                prepareData();

                ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet blev gemt", true); 
                this.OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.Close, new FunctionArguments()));

            }
            else
            {
                ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);

                // Invalid input keeps the form open and returns false without writing anything.
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");

                return false;
            }

            return true;
        }


        private void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }
    }
}
