/*
 * Lists and creates well-being schemas for a parent through the shared schema-wrapper base, which
 * is switched to single mode after start. Each course the business manager finds becomes one list
 * item. Creating a new item is refused when any existing item is undocumented or was documented
 * today; otherwise a fresh data object and in-progress course are made and wrapped as a new item.
 */
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.WellBeingSchema;
using PrireRel.ObdeRa.Parent.BM.WHOFiveWellBeingSchemaSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper;

namespace PrireRel.ObdeRa.Parent.UI.WHOFiveWellBeingSchema
{
    public class WHOFiveWrapperUIP : ParentSchemaWrapperUIP
    {

        public WHOFiveWrapperUIP()
            : base("F3801", "WHOFive Wrapper", "F3800")
        {
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            // Single mode is set only after the base class has handled the arguments.
            ConfigureSingleMode();
        }

        protected override IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject)
        {
            List<ParentSchemaWrapperListItem> items = new List<ParentSchemaWrapperListItem>();
            WellBeingSchemaBusinessManager BM = new WellBeingSchemaBusinessManager(parentObject.Id,
            DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            IEnumerable<JournalSchemaCourseObject> courses = BM.FindCourses();
            foreach (JournalSchemaCourseObject course in courses)
            {
                ParentSchemaWrapperListItem item = CreateSchemaListItem(null, BM, course);
                items.Add(item);
            }
            return items;
        }

        protected override ParentSchemaWrapperListItem CreateNew(
            IEnumerable<ParentSchemaWrapperListItem> existingItems, ChildObject childObject,
            ParentObject parentObject)
        {
            // We can only create one new WHOFive-schema this day.            
            foreach (ParentSchemaWrapperListItem existingItem in existingItems)
            {
                // An item with no documented date counts the same as one documented today, so both
                // block creation; an item documented yesterday passes this check.
                if (!existingItem.Documented.HasValue || System.DateTime.Today == existingItem.Documented.Value.Date)
                {
                    MessageBox.Show("Der er allerede oprettet et WHOFive skema i dag.");
                    return null;
                }
            }

            var BM = new WellBeingSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            var jsdo = (WellBeingJournalSchemaDataObject)BM.newDataObject();
            //We indikate to the BM that this is a fresh object.
            jsdo.HasNotBeenSaved = true;
            // The new course is in progress and owned by the current user; only the course, not
            // jsdo, is handed to CreateSchemaListItem, with true as its last argument, and nothing
            // here saves either one.
            jsdo.Course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Trivselsskema");

            var item = CreateSchemaListItem(null, BM, jsdo.Course, true);
            return item;
        }

        /// <summary>
        /// log for use within the class.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
}
