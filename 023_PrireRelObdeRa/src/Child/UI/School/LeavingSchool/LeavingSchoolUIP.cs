/*
 * Runs the leaving-school schema screen for one child. It loads the newest saved schema through a
 * LeavingSchoolSchemaBusinessManager, shows it in a LeavingSchoolControl, and saves edits as new
 * data objects. startFunction must be given the child; outside the test environment it starts
 * prepareData on a worker thread, which marshals dataReady onto the control's thread. When no
 * schema has been saved yet, dataReady pre-sets the class level found from the child's class
 * relation. A successful Save stores and reloads, may launch a standard activity, notifies the
 * parent, and sends two further save notices once the pop-up is confirmed.
 */
using System;
using System.ComponentModel;
using System.Threading;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.Interfaces;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Relation.DL;

namespace PrireRel.ObdeRa.Child.UI.School.LeavingSchool
{
    public class LeavingSchoolUIP : ChildSchemaUIP
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private delegate void DataReadyFunc();

        private LeavingSchoolControl ctrl;
        private ChildObject child;

        /// <summary>
        /// Reached through BM, which creates the manager lazily unless startFunction injects one.
        /// </summary>
        private LeavingSchoolSchemaBusinessManager _BM;
        private LeavingSchoolSchemaDataObject _obj;

        private JournalSchemaCourseObject _course;
        /// <summary>
        /// Last header of the course. A later load that finds no headers keeps the previous value.
        /// </summary>
        private JournalSchemaDataHeaderObject _header;

        public LeavingSchoolUIP()
        {
            FunctionID = "M11500";
            FunctionName = "Udskolings Skema";
        }

        /// <summary>
        /// Builds the manager lazily from the child id, so child must be set before first use.
        /// startFunction may replace it with a supplied businessManager argument.
        /// </summary>
        private LeavingSchoolSchemaBusinessManager BM
        {
            get
            {
                if (_BM == null)
                {
                    _BM = new LeavingSchoolSchemaBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                }
                return _BM;
            }
            set { _BM = value; }
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // The child is required under the lowercase key child; null arguments, empty arguments
            // or a null child entry all throw.
            if (args == null || args.Count == 0 || args["child"] == null)
                throw new InvalidOperationException("Cannot call LeavingSchoolSchema without a child object");

            child = (ChildObject)(args["child"]);

            if (args.Contains("businessManager") && args["businessManager"] != null)
                BM = (LeavingSchoolSchemaBusinessManager)(args["businessManager"]);

            ctrl = new LeavingSchoolControl();
            MainControl = ctrl;
            ctrl.Save += new EventHandler(_ctrl_Save);
            ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            ctrl.Enabled = false;

            // In the test environment no data is loaded, and the control stays disabled until a
            // test drives it.
            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = ctrl.Handle;
            if (!IsInTestEnv)
                new Thread(this.prepareData).Start();
        }

        private void prepareData()
        {
            ISynchronizeInvoke invoker = ctrl;

            // Reuses the first active course returned, or creates a new in-progress course when
            // there is none.
            JournalSchemaCourseObject[] courses;
            courses = BM.getActiveCourses();
            if (courses.Length == 0)
            {
                _course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Udskolings Skema");
            }
            else
            {
                _course = courses[0];
            }

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(_course);

            if (headers.Length > 0)
                _header = headers[headers.Length - 1];

            if (_header != null)
            {
                _obj = (LeavingSchoolSchemaDataObject)BM.getDataObject(_header);
                if (_obj != null) _obj.Header = _header;
            }

            if (invoker.InvokeRequired)
                invoker.Invoke(new DataReadyFunc(this.dataReady), null);
            else
                dataReady();
        }

        private void dataReady()
        {
            ctrl.initializeGUI();

            // With no saved schema, the form starts blank except for the class level, when one can
            // be resolved.
            if (_obj == null)
            {

                int? classLevel = ResolveClassLevel(child.ChildId);

                if (classLevel != null)
                    ctrl.SetClassLevel((int)classLevel);
            }
            else
            {
                ctrl.FillGUI(_obj);
            }

            // Called with false after loading; _ctrl_ContentChanged calls it with true on each
            // edit.
            ctrl.ConfigureSchemaSaveOption(_obj, false);
            ctrl.Enabled = true;

            // Freshly loaded data counts as unchanged.
            HasChanges = false;
        }

        /// <summary>
        /// Finds relations where the child is the slave and a class is the master, and uses only
        /// the first one returned. When that class's level equals UNIONCLASS_CLASS_LEVEL, the
        /// child's own trimmed SchoolClass text is parsed instead: " 7 " gives 7, while non-numeric
        /// text gives null. Otherwise the class's ClassLevel is returned, and having no relation at
        /// all gives null.
        /// </summary>
        private int? ResolveClassLevel(int childId)
        {
            log.DebugFormat("Resolving classId for child with id={0}", childId);

            DataFilterList filters = new DataFilterList();
            filters.Add(new SingleFieldFilter("slaveId", childId));
            filters.Add(new SingleFieldFilter("masterType", EntityType.Class));

            DataList<EntityRelationObject> relations = DataManagerFactory.entityRelationDataManager.GetDataList(filters);
            foreach (EntityRelationObject relation in relations)
            {
                ClassObject classObj = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(relation.MasterId.ToString());
                log.DebugFormat("Child related to class with classId={0}", classObj.ClassId);

                if (classObj.ClassLevel == PrireRel.ObdeRa.Class.UI.ClassUIHelper.UNIONCLASS_CLASS_LEVEL)
                {
                    int result;
                    ChildDetailsObject details = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(childId.ToString());
                    if (Int32.TryParse(details.SchoolClass.Trim(), out result))
                    {
                        log.DebugFormat("Child related to UnionClass. Class level = {0} (taken from childObject, not the unionclass).", result);
                        return result;
                    }
                    else
                    {
                        log.Debug("Child related to UnionClass. Unable to resolve Class level (taken from childObject, not the unionclass).");
                        return null;
                    }
                }

                log.DebugFormat("Child related to class with class level {0}.", classObj.ClassLevel);
                return classObj.ClassLevel;
            }

            log.Debug("Child not related to any class.");
            return null;
        }

        /// <summary>
        /// Stores a new data object, marked as changed and tied to the current course, then calls
        /// prepareData directly. On the UI thread InvokeRequired is false, so dataReady runs at
        /// once and the form shows the saved version. Returns false without saving when IsValid
        /// fails.
        /// </summary>
        public override bool Save()
        {
            // UIP::Save() : no further validation is neccesary - is's done in the UI

            base.Save();

            if (ctrl.IsValid())
            {
                LeavingSchoolSchemaDataObject obj = (LeavingSchoolSchemaDataObject)BM.newDataObject();
                obj.Course = _course;
                obj.hasChanges = true;
                
                ctrl.FillDataObj(obj);
                BM.save(obj);

                prepareData();

                // A standard activity is launched for the child only when the control reports a
                // referral.
                if (ctrl.IsReferred())
                {
                    ChildUIHelper.LaunchStandardActivity(this, child);
                }

                TMCStatusMessageHandler.Info("Skemaet blev gemt", true);

                // Push-style communication
                log.Debug("Content of the UIP was saved. Using the push system to tell our parent UIP about it.");
                this.OnObjectPush(this, new ObjectPushEventArgs(1, new FunctionArguments()));

                FormLeavingSchoolPopUp popUp = new FormLeavingSchoolPopUp(child);
                // The two extra save notices are sent only when the pop-up closes with OK.
                if (popUp.ShowDialog(ctrl) == System.Windows.Forms.DialogResult.OK)
                {
                    this.PushObjectHealthChartDataSaved();
                    this.PushObjectChildDetailsDataSaved();
                }
            }
            else
            {
                TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);
                System.Windows.Forms.MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
                return false;
            }

            return true;
        }

        private void _ctrl_Save(object sender, EventArgs e)
        {
            this.Save();
        }

        /// <summary>
        /// Each edit reconfigures the save option with true and the currently loaded object.
        /// </summary>
        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            ctrl.ConfigureSchemaSaveOption(_obj, true);
        }

    }

}
