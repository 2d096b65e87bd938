/*
 * Builds and extends a per-child list of up to three Brilato journal schemas for a parent record
 * in a Windows Forms screen, relying on ParentSchemaWrapperUIP for the surrounding behaviour.
 * Loading asks the Brilato1, Brilato2 and Brilato3 business managers, in that order, for an
 * existing course for each child. Creating picks the next manager from how many items the child
 * already has. Both paths share DataManagerFactory's journal intervention result and journal entry
 * managers.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.BM;
using PrireRel.ObdeRa.Parent.BM.BrilatoSchema;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper;
using System.Reflection;
using log4net;

namespace PrireRel.ObdeRa.Parent.UI.BrilatoSchema {
	public class BrilatoSchemaWrapperUIP : ParentSchemaWrapperUIP {
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// The code "F3600" handed to the base here is the same one passed to every list item this
		/// class builds.
		/// </summary>
		public BrilatoSchemaWrapperUIP() : base("F3601", "Brilato Wrapper", "F3600") {
		}

		/// <summary>
		/// Returns items grouped by child in the order they appear in ChildrenObjects, and within a
		/// child in Brilato1, Brilato2, Brilato3 order.
		/// </summary>
		protected override IEnumerable<ParentSchemaWrapperListItem> GetSchemaListItems(ParentObject parentObject) {
			List<ParentSchemaWrapperListItem> items = new List<ParentSchemaWrapperListItem>();

			foreach (ChildObject childObject in parentObject.ChildrenObjects) {
				Brilato1JournalSchemaBusinessManager brilatoSchemaManager1 = new Brilato1JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
				JournalSchemaCourseObject journalSchemaCourseObject = brilatoSchemaManager1.FindCourse(childObject.ChildId);
				// A course with no headers is treated like no course, so it never yields a list
				// item.
				if ((journalSchemaCourseObject != null) && (brilatoSchemaManager1.getHeaders(journalSchemaCourseObject).Length != 0)) {
					ParentSchemaWrapperListItem parentSchemaWrapperListItem1 = new ParentSchemaWrapperListItem(childObject, brilatoSchemaManager1, journalSchemaCourseObject, "F3600");
					items.Add(parentSchemaWrapperListItem1);
				}

				// This is not an else branch, so one child can contribute up to three items, one
				// per manager.
				Brilato2JournalSchemaBusinessManager brilatoSchemaManager2 = new Brilato2JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
				journalSchemaCourseObject = brilatoSchemaManager2.FindCourse(childObject.ChildId);
				if ((journalSchemaCourseObject != null) && (brilatoSchemaManager2.getHeaders(journalSchemaCourseObject).Length != 0)) {
					ParentSchemaWrapperListItem parentSchemaWrapperListItem2 = new ParentSchemaWrapperListItem(childObject, brilatoSchemaManager2, journalSchemaCourseObject, "F3600");
					items.Add(parentSchemaWrapperListItem2);
				}

                Brilato3JournalSchemaBusinessManager brilatoSchemaManager3 = new Brilato3JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
				journalSchemaCourseObject = brilatoSchemaManager3.FindCourse(childObject.ChildId);
				if ((journalSchemaCourseObject != null) && (brilatoSchemaManager3.getHeaders(journalSchemaCourseObject).Length != 0)) {
					ParentSchemaWrapperListItem parentSchemaWrapperListItem3 = new ParentSchemaWrapperListItem(childObject, brilatoSchemaManager3, journalSchemaCourseObject, "F3600");
					items.Add(parentSchemaWrapperListItem3);
				}

            }
			return items;
		}

		/// <summary>
		/// Returns null, after showing a message box, whenever no new schema may be created, so
		/// callers must handle a null result.
		/// </summary>
		protected override ParentSchemaWrapperListItem CreateNew(IEnumerable<ParentSchemaWrapperListItem> existingItems, ChildObject childObject, ParentObject parentObject) {
			ParentSchemaWrapperListItem listItem;
			foreach (ParentSchemaWrapperListItem item in existingItems) {
				if (item.ChildObject.ChildId.Equals(childObject.ChildId)){
                    // An existing item for this child blocks creation unless it carries a
                    // documented date from a day other than today; an undocumented item blocks it
                    // as well.
                    if (item.Documented.HasValue)
                    {
                        if (DateTime.Today != item.Documented.Value.Date)
                        {
							continue;
						}
					}
					// The message says a Brilato schema has already been created for this child
					// today.
					MessageBox.Show("Der er allerede oprettet et Brilato skema for dette barn i dag.");
					return null;
				}
			}

			// The count includes every item for the child, whatever its documented date.
			int count = 0;
			foreach (ParentSchemaWrapperListItem item in existingItems) {
				if (item.ChildObject.ChildId.Equals(childObject.ChildId)) {
					count++;
				}
			}
			// A child with two items documented on earlier days reaches count 2 and gets a
			// Brilato3 item; the course argument is null, so it starts without a course.
			switch (count) {
				case 0:
					Brilato1JournalSchemaBusinessManager brilato1SchemaManager = new Brilato1JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
					listItem = CreateSchemaListItem(childObject, brilato1SchemaManager, null);
					break;
				case 1:
					Brilato2JournalSchemaBusinessManager brilato2SchemaManager = new Brilato2JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
					listItem = CreateSchemaListItem(childObject, brilato2SchemaManager, null);
					break;
				case 2:
                    Brilato3JournalSchemaBusinessManager brilato3SchemaManager = new Brilato3JournalSchemaBusinessManager(parentObject.Id, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
					listItem = CreateSchemaListItem(childObject, brilato3SchemaManager, null);
					break;
				// Three or more items means every schema variant is used; the message says no more
				// can be created for this Cpr number.
				default:
					MessageBox.Show("Der kan ikke oprettes flere Brilato skemaer på dette Cpr nummer.");
					return null;
			}
			return listItem;
		}

	}
}
