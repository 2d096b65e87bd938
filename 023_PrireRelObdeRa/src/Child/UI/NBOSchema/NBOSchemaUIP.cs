/*
 * Drives the NBO schema form for one child. startFunction takes the child, business manager and
 * diagnosis id from the arguments and builds a disabled control. PrepareData then loads the
 * matching course and its latest saved schema, and DataReady fills the control and enables it, so
 * both rely on the childObject and ctrl set in startFunction. Saving stores a fresh schema data
 * object in the course. It then writes gestation age, Apgar and parity to the separate
 * birth-information and child-details records, pushing a flag event for each record that changed.
 * NotifyEnvironmentChange reloads those fields when such a flag arrives.
 */
using System;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.BM.NBOSchema;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Data;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Journal.BM;

using System.Reflection;
using log4net;


namespace PrireRel.ObdeRa.Child.UI.NBOSchema
{
    public class NBOSchemaUIP : BaseUIPThreaded
    {
        NBOSchemaControl ctrl;
        ChildObject childObject;
        /// <summary>
        /// Static, so the value from the latest startFunction call is shared by every instance.
        /// </summary>
        public static int diagnosisGepjId = 0;
        /// <summary>
        /// Instance copy of the diagnosis id taken in startFunction. ResolveCourse uses this copy,
        /// so a later startFunction on another instance that overwrites the static diagnosisGepjId
        /// does not change which course this form picks.
        /// </summary>
        private int courseDiagnosisGepjId = 0;
        NBOSchemaBusinessManager BM;
        /// <summary>
        /// Latest saved schema for the resolved course, or null when the course has no headers yet;
        /// after Save it holds the object just filled and saved.
        /// </summary>
        private NBOSchemaDataObject obj = null;
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        BirthInformationBusinessManager bmBirth;
        private JournalSchemaBirthInformationDataObject journalSchemaBirthInformationDataObject;
        /// <summary>
        /// Course the form reads and saves into; header is the last header of that course and stays
        /// null when the course has none.
        /// </summary>
        private JournalSchemaCourseObject course = null;
        private JournalSchemaDataHeaderObject header = null;

        private delegate void DataReadyFunc();

        public NBOSchemaUIP()
        {
            FunctionID = "F4400"; //From CSC XML
            FunctionName = "NBO Schema";
        }

        public override void startFunction(FunctionArguments args)
        {
            // Rejects missing arguments up front; diagnosisGepjId is unboxed to int below, which
            // would throw on null.
            if (args == null || args.Count == 0 || args["childObject"] == null || args["businessManager"] == null || args["diagnosisGepjId"] == null)
            {
                throw new InvalidOperationException("Cannot call NBO schema without a child, businessManager object and diagnosisGepjId");
            }

            childObject = (ChildObject)args["childObject"];
            diagnosisGepjId = (int) args["diagnosisGepjId"];
            courseDiagnosisGepjId = diagnosisGepjId;
            this.BM = (NBOSchemaBusinessManager)args["businessManager"];
            ctrl = new NBOSchemaControl();

            MainControl = ctrl;
            ctrl.Save += new EventHandler(_ctrl_Save);
            ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            // Stays disabled until DataReady has filled it, so nothing can be edited or saved
            // before the data is loaded.
            ctrl.Enabled = false;
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        private void _ctrl_ContentChanged(object sender, EventArgs e)
        {
            // Only a change of the visitation date recomputes the values derived from the birth
            // date, while every change, this one included, reconfigures the save option with the
            // changed flag set to true.
            if (sender == ctrl.simpleDateTimePickerVisitationonDate)
            {
                ctrl.FillCalculatedInfo(childObject.birthDate);
            }

            ctrl.ConfigureSchemaSaveOption(obj, true);
        }
        
        /// <summary>
        /// Replaces the business manager passed in startFunction with a new one for this child,
        /// then resolves the course and loads the schema stored under its last header.
        /// </summary>
        protected override void PrepareData()
        {
            // Do not fill controls here, as only the first part is run
            // in the backgroundworker thread.
            this.BM = new NBOSchemaBusinessManager(
                childObject.ChildId,
                DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            this.course = this.ResolveCourse(this.BM);

            JournalSchemaDataHeaderObject[] headers = this.BM.getHeaders(this.course);
            if (headers.Length > 0)
            {
                // The last header in the returned array is taken as the newest entry; for example,
                // with three headers the one at index 2 is loaded.
                this.header = headers[headers.Length - 1];
            }

            if (this.header != null)
            {
                obj = (NBOSchemaDataObject)BM.getDataObject(this.header);

                if (obj != null)
                    obj.Header = header;
            }
        }
        /// <summary>
        /// Runs after PrepareData and fills the control step by step, then ends with HasChanges
        /// false so the values set while filling do not count as edits.
        /// </summary>
        protected override void DataReady()
        {
            ctrl.initializeGUI(childObject.birthDate);

            this.bmBirth = new BirthInformationBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            FillBirthInformation();
            
            FillChildInformation();

            ctrl.FillCalculatedInfo(childObject.birthDate); //Vises altid for root information.

            if (obj != null)
                ctrl.FillGUI(obj);
            // The changed flag is false because nothing has been edited yet; obj may be null when
            // no schema exists for the course.
            ctrl.ConfigureSchemaSaveOption(obj, false);
            ctrl.Enabled = true;

            HasChanges = false;
        }

        private void FillChildInformation()
        {
            ChildDetailsObject details = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(childObject.ChildId.ToString());
            ctrl.Parity = details.MothersChildNo.HasValue ? details.MothersChildNo.Value.ToString() : ""; //Can not be null, but may be string-empty.
        }

        /// <summary>
        /// Shows gestation weeks, days and Apgar from the child's existing birth-information
        /// record, or empty strings for all three when there is no record.
        /// </summary>
        private void FillBirthInformation()
        {
            this.journalSchemaBirthInformationDataObject = this.bmBirth.GetExistingJournalSchemaBirthInformationDataObject();
            ctrl.GAWeeks = this.journalSchemaBirthInformationDataObject == null ? "" : this.journalSchemaBirthInformationDataObject.GestationAge.ToString(); //Can not be null, but may be string-empty.
            ctrl.GADays = this.journalSchemaBirthInformationDataObject == null ? "" : this.journalSchemaBirthInformationDataObject.GestationAgeDays.ToString(); //Can not be null, but may be string-empty.
            ctrl.Apgar = this.journalSchemaBirthInformationDataObject == null ? "" : this.journalSchemaBirthInformationDataObject.Apgar.ToString(); //Can not be null, but may be string-empty.
        }

        /// <summary>
        /// Returns false and stores nothing when either validation fails. On success a new data
        /// object from newDataObject is filled and saved under the current course, so each save
        /// adds an entry rather than changing the loaded one; birth information and parity are
        /// saved after it.
        /// </summary>
        public override bool Save()
        {
            base.Save();

            if (ctrl.IsValid() && ctrl.guiValidator1.IsValid(true))
            {
                obj = (NBOSchemaDataObject)this.BM.newDataObject();
                obj.Course = course;
                obj.hasChanges = true;
                obj = ctrl.FillDataObj(obj);
                this.BM.save(obj);

                SaveBirthInformation(ctrl.GAWeeks, ctrl.GADays, ctrl.Apgar);
                SaveChildDetails(ctrl.Parity);

                FunctionArguments args = new FunctionArguments();
                args["guid"] = TaskID;
                args["course"] = obj.Course;
                args["bm"] = BM;

                // Tells listeners the course and business manager of the saved schema, tagged with
                // this task's TaskID.
                ObjectPushEventArgs objevnt = new ObjectPushEventArgs(1, args);
                OnObjectPush(this, objevnt);

                // Reloads course, header and obj from storage so the form follows the entry just
                // saved; here this runs on the calling thread, not in a background worker.
                PrepareData();
                ctrl.FillSaveInfo(obj);

                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("NBO skemaet blev gemt", true);

                // Passing false returns the save option to its unchanged state.
                ctrl.ConfigureSchemaSaveOption(obj, false);
            } 
            else
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("NBO skemaet er IKKE gemt", true);
                MessageBox.Show("Skemaet er ikke korrekt udfyldt - og kan derfor ikke gemmes.");

                return false;
            }

            return true;
        }

        /// <summary>
        /// Re-reads the child's details and writes them only when the parsed parity differs. Empty
        /// or non-numeric text becomes null: "" against a stored 2 clears it and pushes
        /// ChildDetailsDataSaved, while "2" against 2 writes nothing.
        /// </summary>
        private void SaveChildDetails(string parity)
        {
            ChildDetailsObject tempDetails = (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(childObject.ChildId.ToString());
            int? newParity = null;
            int temp;
            if (!string.IsNullOrEmpty(parity) && int.TryParse(parity, out temp))
            {
                newParity = temp;
            }

            if (tempDetails.MothersChildNo != newParity)
            {
                tempDetails.MothersChildNo = newParity;

                DataManagerFactory.ChildDetailsDataManager.Update(tempDetails);
                PushObjectChildDetailsDataSaved();
            }
        }

        protected void PushObjectChildDetailsDataSaved()
        {
            FunctionArguments tempArgs = new FunctionArguments();
            tempArgs.Add("ChildDetailsDataSaved", true);
            OnObjectPush(this, new ObjectPushEventArgs(1, tempArgs));
        }

        /// <summary>
        /// Nothing is saved when the weeks text is empty, even if days or Apgar hold values. Weeks
        /// go through int.Parse, which throws on non-numeric text, while days and Apgar fall back
        /// to null.
        /// </summary>
        private void SaveBirthInformation(string gAWeeks, string gADays, string apgar) 
        { 
            if (string.IsNullOrEmpty(gAWeeks))
            {
                return;
            }
            int newGAAgeWeest = int.Parse(gAWeeks);
            int? newGAAgeDays = null;
            int tempGADays;
            if (!string.IsNullOrEmpty(gADays) && int.TryParse(gADays, out tempGADays))
            {
                newGAAgeDays = tempGADays;
            }
            int? newApgar = null;
            int tempApgar;
            if (!string.IsNullOrEmpty(apgar) && int.TryParse(apgar, out tempApgar))
            {
                newApgar = tempApgar;
            }

            // A fresh business manager and record are loaded so the comparison is made against
            // what is stored now, not against what DataReady loaded earlier.
            this.bmBirth = new BirthInformationBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            this.journalSchemaBirthInformationDataObject = this.bmBirth.GetExistingJournalSchemaBirthInformationDataObject();

            // Example: stored values of 38 weeks, null days and Apgar 9 against UI text "38", ""
            // and "9" compare equal, so only the debug line is logged and no event is pushed.
            if (this.journalSchemaBirthInformationDataObject != null)
            {
                //Only update if something actually changed in the GUI content.
                if (this.journalSchemaBirthInformationDataObject.GestationAge != newGAAgeWeest
                 || this.journalSchemaBirthInformationDataObject.GestationAgeDays != newGAAgeDays
                 || this.journalSchemaBirthInformationDataObject.Apgar != newApgar 
                   )
                {

                    this.journalSchemaBirthInformationDataObject.GestationAge = newGAAgeWeest;
                    this.journalSchemaBirthInformationDataObject.GestationAgeDays = newGAAgeDays;
                    this.journalSchemaBirthInformationDataObject.Apgar = newApgar;

                    this.bmBirth.save(this.journalSchemaBirthInformationDataObject);
                    PushObjectBirthInformationSaved();
                }
                else
                {
                    log.Debug("No birth info saved, schema UI content same as existing saved birth info.");
                }

                return;
            }

            //No existing birth information
            CreateBirthInformation(this.bmBirth, newGAAgeWeest, newGAAgeDays, newApgar);
            // A newly created record is always announced, as there was nothing to compare it with.
            PushObjectBirthInformationSaved();
        }
        /// <summary>
        /// Pushes a flag-only event, which NBOSchemaWrapperUIP re-pushes when it receives it.
        /// </summary>
        protected void PushObjectBirthInformationSaved()
        {
            FunctionArguments tempArgs = new FunctionArguments();
            tempArgs.Add("BirthInformationSaved", true);
            OnObjectPush(this, new ObjectPushEventArgs(1, tempArgs));
        }

        /// <summary>
        /// Stores birth information under the first active course, creating a "Fødselsinformation"
        /// course when there is none. If that course already has headers, the data object of the
        /// last one is loaded and overwritten; otherwise the new empty object is filled.
        /// </summary>
        private static void CreateBirthInformation(BirthInformationBusinessManager bmBirth, int newGAAgeWeests, int? newGAAgeDays, int? newApgar)
        {
            JournalSchemaBirthInformationDataObject obj = new JournalSchemaBirthInformationDataObject();

            JournalSchemaCourseObject[] course = bmBirth.getActiveCourses();

            JournalSchemaCourseObject CourseObj;
            if (course.Length == 0)
            {
                CourseObj = bmBirth.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Fødselsinformation");
            }
            else
            {
                CourseObj = course[0];
            }
            obj.Course = CourseObj;

            JournalSchemaDataHeaderObject header = null;

            JournalSchemaDataHeaderObject[] headers = bmBirth.getHeaders(CourseObj);
            if (headers.Length > 0)
            {
                header = headers[headers.Length - 1];
            }

            if (header != null)
            {
                obj = (JournalSchemaBirthInformationDataObject)bmBirth.getDataObject(header);
                if (obj != null)
                    obj.Header = header;
            }
            obj.GestationAge = newGAAgeWeests;
            obj.GestationAgeDays = newGAAgeDays;
            obj.Apgar = newApgar;

            bmBirth.save(obj);
        }

        /// <summary>
        /// Save's result is ignored here; on failure Save has already shown its message.
        /// </summary>
        private void _ctrl_Save(object sender, EventArgs e)
        {
            Save();
        }

        /// <summary>
        /// Returns the first active course whose journal entry carries the diagnosis id given at
        /// start. When none matches, or there are no active courses, a new in-progress "NBO Skema"
        /// course is created for the current user.
        /// </summary>
        private JournalSchemaCourseObject ResolveCourse(GenericOneItemManager BM)
        {
            PrireRel.Journal.JournalSchemaCourseObject[] courses = BM.getActiveCourses();
            if (courses.Length != 0)
            {
                foreach (JournalSchemaCourseObject entry in courses)
                {
                    if (entry.getJournalEntryObject().DiagnosisGepjId.Equals(courseDiagnosisGepjId))
                    {
                        return entry;
                    }
                }
            }

            return BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "NBO Skema");
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);

            if (args.Contains("BirthInformationSaved"))
            {
                // Removing with a new delegate works because delegates compare equal by target and
                // method; the handler is added back right after the reload.
                ctrl.ContentChanged -= new EventHandler(_ctrl_ContentChanged); //Ensure no save or state change while loading.
                FillBirthInformation();
                ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            }
            if (args.Contains("ChildDetailsDataSaved"))
            {
                ctrl.ContentChanged -= new EventHandler(_ctrl_ContentChanged); //Ensure no save or state change while loading.
                FillChildInformation();
                ctrl.ContentChanged += new EventHandler(_ctrl_ContentChanged);
            }
        }
    }
}
