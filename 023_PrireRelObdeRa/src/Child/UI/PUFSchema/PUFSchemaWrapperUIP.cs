/*
 * Lists the PUF schemas of a child in a wrapper screen and creates new ones. The base constructor
 * receives this wrapper's id and name plus the id the PUF schema screen sets as its FunctionID.
 * GetSchemaListItems turns each course found by the business manager into a list item. CreateNew
 * refuses when any existing item is undated or dated today, and otherwise builds an item for an
 * unsaved schema on a new in-progress course. startFunction runs the base startup before switching
 * to single mode.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    public class PUFSchemaWrapperUIP : ChildSchemaWrapperUIP
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);

        public PUFSchemaWrapperUIP()
            : base("F4301", "PUF Wrapper", "F4300")
        { }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // Single mode is configured only after the base startup has finished.
            ConfigureSingleMode();
        }

        protected override IEnumerable<ChildSchemaWrapperListItem> GetSchemaListItems(Child.DL.ChildObject childObject)
        {

            var list = new List<ChildSchemaWrapperListItem>();
            var bm1 = new Child.BM.PUFSchema.PUFSchemaBusinessManager(childObject.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);

            // Every course found becomes an item, whether or not it has headers.
            var courses = bm1.FindCourses();

            foreach (var course in courses)
            {
                var ddi = CreateSchemaListItem(null, bm1, course);

                list.Add(ddi);
            }

            return list;
        }

        /// <summary>
        /// Adds an item only when FindCourse returns a course that already has at least one header.
        /// </summary>
        private void AddToList(List<ChildSchemaWrapperListItem> list, Child.BM.PUFSchema.PUFSchemaBusinessManager bm1)
        {
            var course = bm1.FindCourse();
            if (course != null)
            {
                if (bm1.getHeaders(course).Length != 0)
                {
                    var ddi = CreateSchemaListItem(null,  bm1 , course);

                    list.Add(ddi);
                }
            }
        }

        protected override ChildSchemaWrapperListItem CreateNew(IEnumerable<ChildSchemaWrapperListItem> existingItems, Parent.DL.ParentObject parentObject, Child.DL.ChildObject childObject)
        {
            foreach (var existingItem in existingItems)
            {
                // An item without a Documented value blocks creation just like one dated today; an
                // item documented yesterday does not. The method then returns null instead of an
                // item.
                if (!existingItem.Documented.HasValue || DateTime.Today == existingItem.Documented.Value.Date)
                {
                    MessageBox.Show("Der er allerede oprettet et PUF skema for dette barn i dag.");
                    return null;
                }
            }

            var bm1 = new Child.BM.PUFSchema.PUFSchemaBusinessManager(childObject.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);
            var unsavedSchema = (Child.BM.PUFSchema.PUFSchemaDataObject)bm1.newDataObject();

            // Only the new course of this object is passed on to the list item; the object itself
            // is not stored here.
            unsavedSchema.HasNotBeenSaved = true;
            unsavedSchema.Course = bm1.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, PrireRel.Journal.JournalSchemaCourseObject.CourseStatus.InProgress, "PUF Skema");

            var ddi = CreateSchemaListItem(null, bm1, unsavedSchema.Course);
            return ddi;
        }
    }
}
