/*
 * Builds and manages the per-child list of father welfare schemas for one parent, on top of the
 * shared schema wrapper base. GetSchemaListItems walks the parent's children, asks a business
 * manager for each child's course, and keeps only children whose course has headers. CreateNew
 * refuses a second schema for a child already in the list, and otherwise builds an item with no
 * course. NotifyEnvironmentChange reacts to a save notice for the same parent by refreshing the
 * list when that child is absent. Each method builds its own business manager from the parent id
 * and the factory's journal managers.
 */
#region

using System.Collections.Generic;
using System.Windows.Forms;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;
using PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

#endregion

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public class ParentWelfareFatherSchemaWrapperUIP : ParentSchemaWrapperUIP
    {
        #region Logger

        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        #endregion

        #region Constructors

        /// <summary>
        ///   Construct a new UIP instance.
        /// </summary>
        public ParentWelfareFatherSchemaWrapperUIP()
            : base("F4115", "ParentWelfareSchemaFatherWrapper", "F4110")
        {
        }

        #endregion

        /// <summary>
        ///   Get list of schema list items corresponding to the specified parent object.
        /// </summary>
        /// <param name="parentObject"> Parent object. </param>
        /// <returns> List of schema list items. </returns>
        protected override IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject
                                                                                           parentObject)
        {
            // A single business manager serves every child of this parent, so it is created once
            // before the loop.
            List<ParentSchemaWrapperListItem> listItems = new List<ParentSchemaWrapperListItem>();
            // Get list of child schema list items.
            ParentWelfareFatherJournalSchemaBusinessManager businessManager =
                new ParentWelfareFatherJournalSchemaBusinessManager(parentObject.Id,
                                                                    DataManagerFactory.journalInterventionResultManager,
                                                                    DataManagerFactory.journalEntryManager);

            foreach (ChildObject childObject in parentObject.ChildrenObjects)
            {
                JournalSchemaCourseObject course =
                    businessManager.FindCourse(childObject.ChildId);
                // A child with no course, or with a course that has zero headers, gets no item. A
                // parent with no children therefore yields an empty list.
                if (course != null &&
                    businessManager.getHeaders(course).Length > 0)
                {
                    // Create schema list item.
                    ParentSchemaWrapperListItem item = CreateSchemaListItem(childObject, businessManager, course);
                    listItems.Add(item);
                }
            }
            return listItems;
        }

        /// <summary>
        /// Shows a message and returns null when the child already has an item. Otherwise it
        /// returns a new item built with a null course, unlike the items from GetSchemaListItems,
        /// which carry the course that was found.
        /// </summary>
        protected override ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapperListItem> existingItems, ChildObject childObject, ParentObject
                                                                                                                                       parentObject)
        {
            foreach (ParentSchemaWrapperListItem item in existingItems)
            {
                // Duplicates are matched by ChildId, not by object reference, so a different
                // ChildObject instance for the same child still counts as a duplicate.
                if (item.ChildObject.ChildId == childObject.ChildId)
                {
                    MessageBox.Show("Der er allerede oprettet et ForældreTrivsel skema for det valgte barn.");
                    return null;
                }
            }

            // Create business manager.
            ParentWelfareFatherJournalSchemaBusinessManager businessManager =
                new ParentWelfareFatherJournalSchemaBusinessManager(parentObject.Id,
                                                                    DataManagerFactory.journalInterventionResultManager,
                                                                    DataManagerFactory.journalEntryManager);

            // Create schema list item.
            ParentSchemaWrapperListItem newItem = CreateSchemaListItem(childObject, businessManager, null);
            return newItem;
        }


        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            // The base class handles the notice first, before this class adds its refresh on top.
            base.NotifyEnvironmentChange(args);

            // The argument values are cast directly, so a save notice must carry ParentObject and
            // ChildObject entries of those types, or the cast throws.
            if (args != null &&
               args.Contains("ParentWelfareFatherDataSaved"))
            {
                // Refresh schema list if the child is missing in the list of schemas.
                ParentObject updatedParent = (ParentObject)args["ParentObject"];
                // Retrieve the relevant child object from the arguments and
                // refresh the list of schemas if we are missing this child (which should not happen)
                ChildObject child = (ChildObject)args["ChildObject"];
                // Compares the parent currently shown with the saved parent by EntityId, so saves
                // for other parents leave this list unchanged.
                if (parentObject.EntityId == updatedParent.EntityId) 
                {
                    if (parentObject.EntityId == updatedParent.EntityId)
                    {
                    RefreshSchemaListItemsIfChildIsMissing(child.ChildId);
                    }
                }
            }
        }
    }


}
