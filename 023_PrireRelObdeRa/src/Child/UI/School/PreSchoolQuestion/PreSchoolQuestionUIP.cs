/*
 * Runs the pre-school questionnaire. It needs a child argument, shows the control disabled, and
 * loads the child's active course and newest saved answers on a worker thread. dataReady is then
 * marshalled to the control's thread to fill and enable the form. Saving validates the form,
 * stores a new data object under the same course, reloads, starts a standard activity when
 * referral is ticked, and asks to close.
 */
#region

using System;
using System.ComponentModel;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;

#endregion

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolQuestion
{
    public class PreSchoolQuestionUIP : BaseUIP
    {
        #region Fields

        /// <summary>
        /// Parameterless delegate type used to hand dataReady to ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void DataReadyFunc();

        private PreSchoolQuestionControl _ctrl;
        private ChildObject _objChild;
        private ObdeRa.Journal.BM.GenericOneItemManager BM;
        private JournalSchemaCourseObject course;
        private PreSchoolQuestionDataObject obj;
        private JournalSchemaDataHeaderObject header;

        #endregion Fields

        #region Constructors

        public PreSchoolQuestionUIP()
        {
            FunctionID = "F11400";
            FunctionName = "Spørgeskema";
        }

        #endregion Constructors

        #region Methods

        public override void startFunction(FunctionArguments args)
        {
            // A null argument list, an empty one or a null "child" entry aborts the start; the
            // parameterless overload passes null and so always throws here.
            if ((args == null) || (args.Count <= 0) || (args["child"] == null))
            {
                throw new InvalidOperationException("Cannot call Pre-School question schema without a child object");
            }

            _objChild = (ChildObject)args["child"];

            _ctrl = new PreSchoolQuestionControl();
            MainControl = _ctrl;
            _ctrl.Save += new EventHandler(_ctrl_Save);
            _ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            // Stays disabled until dataReady has loaded and filled the form.
            _ctrl.Enabled = false;

            // The handle must exist before the worker starts so that InvokeRequired is reliable.
            IntPtr handle = _ctrl.Handle;
            new Thread(prepareData).Start();
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Passing true marks the content as edited; dataReady passes false after loading.
            _ctrl.ConfigureSchemaSaveOption(obj, true);
        }

        private void prepareData()
        {
            JournalSchemaDataHeaderObject secondToLastHeader = null;
            ISynchronizeInvoke inv = _ctrl;
            this.BM = new PreSchoolBusinessManager(_objChild.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            JournalSchemaCourseObject[] courses = BM.getActiveCourses();
            // With no active course, a new in-progress course is created for the current user;
            // otherwise the first active course is used.
            if (courses.Length == 0)
            {
                course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Indskoling");
            }
            else
            {
                course = courses[0];
            }

            JournalSchemaDataHeaderObject[] headers = BM.getHeaders(course);
            // The last header supplies the shown answers. The first header, held in
            // secondToLastHeader, becomes SchemaCreatedHeader, so with one header both refer to
            // the same object. With no headers, header keeps its earlier value.
            if (headers.Length > 0)
            {
                header = headers[headers.Length - 1];
                secondToLastHeader = headers[0];
            }

            if (header != null)
            {
                obj = (PreSchoolQuestionDataObject)BM.getDataObject(header);

                if (obj != null)
                {
                    obj.Header = header;
                    obj.SchemaCreatedHeader = secondToLastHeader;
                }
            }

            // On the worker thread the fill is marshalled to the control's thread; already on that
            // thread, dataReady runs directly.
            if (inv.InvokeRequired)
            {
                inv.Invoke(new DataReadyFunc(dataReady), null);
                return;
            }
            dataReady();
        }

        private void dataReady()
        {
            ChildDetailsObject objDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(_objChild.ChildId.ToString());
            _ctrl.initializeGUI(objDetails.SchoolClass);

            if (this.obj != null)
            {
                _ctrl.fillGUI(obj);
            }
            // Called with false after loading, and HasChanges is reset, so the loaded answers
            // start as unchanged.
            _ctrl.ConfigureSchemaSaveOption(this.obj, false);
            _ctrl.Enabled = true;
            HasChanges = false;
        }

        public override bool Save()
        {
            base.Save();

            // Each valid save creates a new data object instead of updating the loaded one, then
            // reloads synchronously through prepareData before closing.
            if (_ctrl.IsValid())
            {
                obj = (PreSchoolQuestionDataObject)BM.newDataObject();
                obj.Course = this.course;
                obj.hasChanges = true;
                obj = _ctrl.fillDataObj(obj);
                BM.save(obj);
                prepareData();

                if (_ctrl.IsReferred())
                {
                    InitiateNewActivity();
                }

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet blev gemt", true);
                OnObjectPush(this, new ObjectPushEventArgs(ObjectPushRequest.Close, new FunctionArguments()));
            }
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Skemaet er IKKE gemt", true);
                // An incomplete form is not stored; the user is told and false is returned.
                MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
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
            ChildUIHelper.LaunchStandardActivity(this, _objChild);
        }

        #endregion Methods
    }
}
