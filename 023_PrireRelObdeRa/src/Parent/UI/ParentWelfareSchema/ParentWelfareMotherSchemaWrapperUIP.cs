/*
 * Lists and creates mother welfare schemas for the children of one parent on top of
 * ParentSchemaWrapperUIP. GetSchemaListItems builds one business manager for the parent and keeps
 * only the children whose course has at least one stored header. CreateNew refuses a child that
 * already has an item and otherwise adds one without a course, and a mother data-saved notice
 * passes that child's ChildId to the base refresh.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public class ParentWelfareMotherSchemaWrapperUIP : Parent.UI.ParentSchemaWrapper.ParentSchemaWrapperUIP
    {
        private static readonly log4net.ILog Log = log4net.LogManager.GetLogger(System.Reflection.MethodInfo.GetCurrentMethod().DeclaringType);
        
        /// <summary>
        /// The third argument matches the FunctionID set by ParentWelfareMotherSchemaUIP.
        /// </summary>
        public ParentWelfareMotherSchemaWrapperUIP() 
            : base("F4105",
                  "ParentWelfareSchemaMotherWrapper",
                  "F4100")
        {
        }
        
        protected override IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject)
        {
            var items = new List<ParentSchemaWrapperListItem>();
            // One business manager, built for this parent, serves every child in the loop.
            var bm = new ParentWelfareMotherJournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            foreach (var child in parentObject.ChildrenObjects)
            {
                var course = bm.FindCourse(child.EntityId);
                
                // A child with a course but no headers gets no item, so only schemas with stored
                // records are listed.
                if ( course != null && bm.getHeaders(course).Length != 0 )
                {
                    var item = CreateSchemaListItem(child, bm, course);
                    items.Add(item);
                }
            }
            return items;
        }


        protected override ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapperListItem> existingItems, ChildObject childObject, ParentObject parentObject)
        {
            // Matching is by ChildId; for a duplicate, a message is shown and null is returned
            // instead of an item.
            foreach (var parentSchemaWrapperListItem in existingItems)
            {
                if (parentSchemaWrapperListItem.ChildObject.ChildId == childObject.ChildId)
                {
                    MessageBox.Show("Der er allerede oprettet et ForældreTrivsel skema for det valgte barn.");
                    return null;
                }
            }

            var bm = new ParentWelfareMotherJournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
            // Passes a null course, unlike the listed items, which carry the course found for
            // their child.
            return CreateSchemaListItem(childObject, bm, null);
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            // Acts only on the mother data-saved notice, after the base has handled the arguments,
            // and hands the child's ChildId to the base refresh.
            if (args != null && args.Contains("ParentWelfareMotherDataSaved"))
            {
                ParentObject parent = (ParentObject)args["ParentObject"];
                ChildObject child = (ChildObject) args["ChildObject"];

                if ( parentObject.EntityId == parent.EntityId && parentObject.EntityId == parent.EntityId)
                {
                    RefreshSchemaListItemsIfChildIsMissing(child.ChildId);
                }
            }
        }
    }
}
