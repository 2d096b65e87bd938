/*
 * Lists the alcohol schemas recorded for a parent's children and decides which schema variant a
 * new entry gets. A child can hold up to three schemas, handled in order by the Alcohol1, Alcohol2
 * and Alcohol3 business managers. Listing asks each manager for the child's course, and creation
 * picks the manager from how many items the child already has. The base wrapper receives F3900,
 * the function id set by AlcoholSchemaUIP, along with its own F3901.
 */
#region

using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM.AlcoholSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper;

// ReSharper disable once InconsistentNaming

#endregion

namespace PrireRel.ObdeRa.Parent.UI.AlcoholSchema
{
    public class AlcoholSchemaWrapperUIP : ParentSchemaWrapperUIP
    {
        #region Private Fields

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #endregion

        #region Construction

        public AlcoholSchemaWrapperUIP() : base("F3901", "Alcohol Wrapper", "F3900")
        {

        }

        #endregion

        #region Methods

        /// <summary>
        /// Each manager is built fresh for each child; a schema counts only when its course exists
        /// and has at least one header, so a child yields zero to three items, always in 1, 2, 3
        /// order.
        /// </summary>
        protected override IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject)
        { 
            var parentSchemaWrapperList = new List<ParentSchemaWrapperListItem>();

            foreach (var childObject in parentObject.ChildrenObjects)
            {
                var bm1 = new Alcohol1JournalSchemaBusinessManager(parentObject.Id,
                    DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                var course = bm1.FindCourse(childObject.ChildId);

                if (course != null && bm1.getHeaders(course).Length > 0)
                {
                    var item = CreateSchemaListItem(childObject, bm1, course);
                    parentSchemaWrapperList.Add(item);
                }

                var bm2 = new Alcohol2JournalSchemaBusinessManager(parentObject.Id,
                    DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                course = bm2.FindCourse(childObject.ChildId);

                if (course != null && bm2.getHeaders(course).Length > 0)
                {
                    var item = CreateSchemaListItem(childObject, bm2, course);
                    parentSchemaWrapperList.Add(item);
                }

                var bm3 = new Alcohol3JournalSchemaBusinessManager(parentObject.Id,
                    DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                course = bm3.FindCourse(childObject.ChildId);

                // The header check here uses bm3 with the course from bm3.
                if (course != null && bm3.getHeaders(course).Length > 0)
                {
                    var item = CreateSchemaListItem(childObject, bm3, course);
                    parentSchemaWrapperList.Add(item);
                }
            }

            return parentSchemaWrapperList;
        }

        protected override ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapperListItem> existingItems,
            ChildObject childObject,
            ParentObject parentObject)
        {
            // Blocks a new schema when the child already has one that is undocumented or
            // documented today; a null Documented date takes this branch and shows the same
            // message.
            foreach (var item in existingItems)
            {
                if (item.ChildObject.ChildId.Equals(childObject.ChildId))
                {
                    if (item.Documented == null || DateTime.Today == item.Documented.Value.Date)
                    {
                        MessageBox.Show("Der er allerede oprettet et Alkohol skema for dette barn i dag.");
                        return null;
                    }
                }
            }

            // Items only get this far if every one for the child was documented before today;
            // their count chooses the next variant.
            var childCounter = 0;

            foreach (var item in existingItems)
            {
                if (item.ChildObject.ChildId.Equals(childObject.ChildId))
                    childCounter++;
            }

            // Example: a child with two earlier schemas gives childCounter 2 and an Alcohol3 item;
            // a third earlier schema reaches default, and nothing is created.
            switch (childCounter)
            {
                case 0:
                {
                        var bm = new Alcohol1JournalSchemaBusinessManager(parentObject.Id,
                            DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                        // The course is null because the item is new; the manager gets the
                        // parent's id and the shared journal data managers.
                        var item = CreateSchemaListItem(childObject, bm, null);
                        return item;
                }

                case 1:
                {
                        var bm = new Alcohol2JournalSchemaBusinessManager(parentObject.Id,
                            DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                        var item = CreateSchemaListItem(childObject, bm, null);
                        return item;
                }

                case 2:
                {
                        var bm = new Alcohol3JournalSchemaBusinessManager(parentObject.Id,
                            DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
                        var item = CreateSchemaListItem(childObject, bm, null);
                        return item;
                }

                // Three or more items mean every variant is taken, so the user is told and null is
                // returned, as in the same-day case above.
                default:
                {
                        MessageBox.Show("Der kan ikke oprettes flere Alkohol skemaer på dette Cpr nummer.");
                        return null;
                }
            }
        }

        #endregion
    }
}
