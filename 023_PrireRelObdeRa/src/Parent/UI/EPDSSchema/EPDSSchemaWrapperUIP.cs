/*
 * Lists and creates EPDS forms for a parent's children. Three business managers cover the first,
 * second and third form. For every child, and for a placeholder unborn child with ChildId 0, each
 * manager's course is listed when it has headers. CreateNew counts the child's existing items to
 * pick the manager for the next form. It refuses when a form for that child is undocumented or
 * documented today, or when three exist.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
    public class EPDSSchemaWrapperUIP : ParentSchemaWrapper.ParentSchemaWrapperUIP
    {
        /// <summary>
        /// The last argument is F3500, the FunctionID that EPDSSchemaUIP sets.
        /// </summary>
        public EPDSSchemaWrapperUIP() : base("F3501", "EPDS Wrapper", "F3500") { }

        /// <summary>
        /// Items are ordered child by child, first, second and then third form, with the unborn
        /// placeholder's forms last.
        /// </summary>
        protected override IEnumerable<ParentSchemaWrapper.ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject)
        {
            List<ParentSchemaWrapper.ParentSchemaWrapperListItem> items = new List<ParentSchemaWrapper.ParentSchemaWrapperListItem>();
            JournalSchemaCourseObject course2;
            EPDS1JournalSchemaBusinessManager bm = new EPDS1JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            EPDS2JournalSchemaBusinessManager bm2 = new EPDS2JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            EPDS3JournalSchemaBusinessManager bm3 = new EPDS3JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            // The placeholder is not one of parentObject.ChildrenObjects; its Cpr value Ubc is
            // what EPDSSchemaUIP checks before offering to move a form to a real child.
            ChildObject unbornChild = new ChildObject()
            {
                Cpr = ParentSchemaWrapper.UnbornChild.Ubc,
                ChildId = 0
            };

            foreach (var child in parentObject.ChildrenObjects)
            {
                course2 = bm.FindCourse(child.ChildId);
                AddToList(items, course2, bm, child);

                course2 = bm2.FindCourse(child.ChildId);
                AddToList(items, course2, bm2, child);

                course2 = bm3.FindCourse(child.ChildId);
                AddToList(items, course2, bm3, child);
            }

            course2 = bm.FindCourse(unbornChild.ChildId);
            AddToList(items, course2, bm, unbornChild);

            course2 = bm2.FindCourse(unbornChild.ChildId);
            AddToList(items, course2, bm2, unbornChild);

            course2 = bm3.FindCourse(unbornChild.ChildId);
            AddToList(items, course2, bm3, unbornChild);

            return items;
        }

        private void AddToList(List<ParentSchemaWrapper.ParentSchemaWrapperListItem> list, JournalSchemaCourseObject course, EPDSJournalSchemaBusinessManager bm, ChildObject child)
        {
            // A course that is null or has no headers is left out of the list.
            if(course != null && bm.getHeaders(course).Length > 0)
            {
                ParentSchemaWrapper.ParentSchemaWrapperListItem item = CreateSchemaListItem(child, bm, course);
                list.Add(item);
            }
        }

        /// <summary>
        /// Makes two passes over existingItems: the first blocks a second form for the same day,
        /// the second counts the child's forms to choose which form comes next.
        /// </summary>
        protected override ParentSchemaWrapper.ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapper.ParentSchemaWrapperListItem> existingItems, ChildObject childObject, ParentObject parentObject)
        {
            foreach (var item in existingItems)
            {
                if (item.ChildObject.ChildId.Equals(childObject.ChildId))
                {
                    // Only an item documented on a date other than today is skipped; an
                    // undocumented item falls through to the refusal, like one documented today.
                    if (item.Documented != null)
                    {
                        if (System.DateTime.Today != item.Documented.Value.Date)
                        {
                            continue;
                        }
                    }
                    MessageBox.Show("Der er allerede oprettet et EPDS skema for dette barn i dag.");
                    return null;
                }
            }

            // Example: one form documented yesterday passes the first loop and gives count 1, so
            // the second-form manager is used; with three forms the default branch refuses.
            int count = 0; //amount of formas created for this child
            foreach (var item in existingItems)
            {
                if (item.ChildObject.ChildId.Equals(childObject.ChildId))
                {
                    count++;
                }
            }

            switch(count)
            {
                case 0:
                    var bm = new EPDS1JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    // No course is passed here, unlike the listing, which passes the course it
                    // found.
                    return CreateSchemaListItem(childObject, bm, null);
                    
                case 1:
                    var bm2 = new EPDS2JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    return CreateSchemaListItem(childObject, bm2, null);
                    
                case 2:
                    var bm3 = new EPDS3JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    return CreateSchemaListItem(childObject, bm3, null);
                default:
                    MessageBox.Show("Der kan ikke oprettes flere EPDS skemaer på dette Cpr nummer.");
                    return null;
            }  
        }

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
    }
}
