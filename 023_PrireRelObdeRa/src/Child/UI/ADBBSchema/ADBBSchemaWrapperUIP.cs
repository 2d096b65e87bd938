/*
 * Lists the ADBB journal schemas already started for a child and creates the next one in a fixed
 * sequence of six. Each numbered ADBB business manager is built for the child's id with the same
 * two data managers from DataManagerFactory, and listing keeps only managers that find a course
 * with headers, in numeric order. Creating a new entry is refused while any listed item is
 * undocumented or documented today. Otherwise the next manager is picked from the count of listed
 * items, so the sequence advances by one per accepted creation and stops after six. Starting the
 * function switches the wrapper into single mode.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM.ADBBSchema;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.DL;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Child.UI.ADBBSchema
{
    public class ADBBSchemaWrapperUIP : ChildSchemaWrapperUIP
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public ADBBSchemaWrapperUIP() : base("F4201", "ADBB Wrapper", "F4200")
        {
        }

        /// <summary>
        /// The base start runs first, so single mode is applied on top of whatever the base start
        /// sets up.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            ConfigureSingleMode();
        }

        /// <summary>
        /// Items are added in order one to six, and an absent or header-less course is left out, so
        /// the returned count equals the number of courses that have headers.
        /// </summary>
        protected override IEnumerable<ChildSchemaWrapperListItem> GetSchemaListItems(ChildObject childObject)
        {
            List<ChildSchemaWrapperListItem> items = new List<ChildSchemaWrapperListItem>();
            AddToList(items, new ADBB1JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            AddToList(items, new ADBB2JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            AddToList(items, new ADBB3JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            AddToList(items, new ADBB4JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            AddToList(items, new ADBB5JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            AddToList(items, new ADBB6JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager));
            return items;
        }

        /// <summary>
        /// An item is created from an existing course with no parent, unlike CreateNew, which
        /// passes the parent and no course. A null course or one with an empty header array adds
        /// nothing.
        /// </summary>
        private void AddToList(List<ChildSchemaWrapperListItem> list, ADBBJournalSchemaBusinessManager bm1)
        {
            JournalSchemaCourseObject existingCourse = bm1.FindCourse();
            if (existingCourse != null && (bm1.getHeaders(existingCourse).Length > 0))
            {
                ChildSchemaWrapperListItem listItem = this.CreateSchemaListItem(null, bm1, existingCourse);
                list.Add(listItem);
            }
        }

        /// <summary>
        /// Returns null instead of an item when creation is refused, after showing a message box.
        /// </summary>
        protected override ChildSchemaWrapperListItem CreateNew(IEnumerable<ChildSchemaWrapperListItem> existingItems, ParentObject parentObject, ChildObject childObject)
        {
            // Check if the same day.
            foreach (ChildSchemaWrapperListItem any in existingItems)
            {
                // An item without a Documented value also blocks creation, as does one documented
                // on the current local date; the time of day is ignored because only dates are
                // compared.
                if (!any.Documented.HasValue || System.DateTime.Today == any.Documented.Value.Date)
                {
                    MessageBox.Show("Der er allerede oprettet et ADBB skema for dette barn i dag.");
                    return null;
                }
            }
            // Now find the next course (1-6) from the number of existing items
            int itemCount = 0;
            // existingItems is enumerated a second time here to count it; the number of items, not
            // which numbers they carry, selects the next manager.
            foreach (ChildSchemaWrapperListItem item in existingItems)
            {
                itemCount++;
            }

            ChildSchemaWrapperListItem newItem;
            // Example: three listed items, none from today, give itemCount 3 and an ADBB4 manager;
            // six or more fall to default and nothing is created.
            switch (itemCount)
            {
                case 0:
                    ADBB1JournalSchemaBusinessManager bm1 = new ADBB1JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm1, null);
                    break;
                case 1:
                    ADBB2JournalSchemaBusinessManager bm2 = new ADBB2JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm2, null);
                    break;
                case 2:
                    ADBB3JournalSchemaBusinessManager bm3 = new ADBB3JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm3, null);
                    break;
                case 3:
                    ADBB4JournalSchemaBusinessManager bm4 = new ADBB4JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm4, null);
                    break;
                case 4:
                    ADBB5JournalSchemaBusinessManager bm5 = new ADBB5JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm5, null);
                    break;
                case 5:
                    ADBB6JournalSchemaBusinessManager bm6 = new ADBB6JournalSchemaBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                    newItem = this.CreateSchemaListItem(parentObject, bm6, null);
                    break;
                default:
                    MessageBox.Show("Der kan ikke oprettes flere ADBB skemaer.");
                    return null;
            }

            return newItem;
        }
    }
}
