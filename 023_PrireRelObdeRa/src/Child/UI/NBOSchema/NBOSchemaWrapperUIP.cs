/*
 * Lists the child's NBO schema courses in a wrapper that hosts the F4400 function, the FunctionID
 * that NBOSchemaUIP sets, passed here to the base constructor. GetSchemaListItems turns each
 * course found by the business manager into a list item, and CreateNew offers one for a fresh,
 * unsaved course. Saved-flag events coming up from a hosted form are pushed on from the wrapper.
 * The same flags arriving from outside are handed down to the selected form so it reloads its
 * birth and parity fields.
 */
using System;
using System.Reflection;
using log4net;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.ChildSchemaWrapper;
using PrireRel.ObdeRa.Child.BM.NBOSchema;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;
using System.Collections.Generic;

namespace PrireRel.ObdeRa.Child.UI.NBOSchema
{
    public class NBOSchemaWrapperUIP : ChildSchemaWrapper.ChildSchemaWrapperUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public NBOSchemaWrapperUIP()
            : base("F4401", "NBO Wrapper", "F4400")
        {
        }

        /// <summary>
        /// Single mode is configured only after the base setup has run.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            ConfigureSingleMode();
        }

        /// <summary>
        /// Builds one item per course returned by FindCourses; the headers of each course are not
        /// checked, so a course without a saved schema is listed as well.
        /// </summary>
        protected override IEnumerable<ChildSchemaWrapperListItem> GetSchemaListItems(ChildObject childObject)
        {
            List<ChildSchemaWrapperListItem> list = new List<ChildSchemaWrapperListItem>();

            NBOSchemaBusinessManager bm = new NBOSchemaBusinessManager(
                childObject.ChildId,
                DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            IEnumerable<JournalSchemaCourseObject> courseHits = bm.FindCourses();
            foreach (JournalSchemaCourseObject entry in courseHits)
            {
                ChildSchemaWrapperListItem listItem = CreateSchemaListItem(null, bm, entry);
                list.Add(listItem);
            }

            return list;
        }

        private void AddToList(List<ChildSchemaWrapperListItem> list, NBOSchemaBusinessManager bm1)
        {
            JournalSchemaCourseObject course = bm1.FindCourse();

            if (course != null)
            {
                JournalSchemaDataHeaderObject[] headers = bm1.getHeaders(course);

                if (headers.Length > 0)
                {
                    ChildSchemaWrapperListItem listItem = CreateSchemaListItem(null, bm1, course);
                    list.Add(listItem);
                }
            }
        }

        /// <summary>
        /// Only the new course reaches the list item, and existingItems and parentObject are not
        /// used. The data object created here is not passed on or stored.
        /// </summary>
        protected override ChildSchemaWrapperListItem CreateNew(IEnumerable<ChildSchemaWrapperListItem> existingItems, ParentObject parentObject, ChildObject childObject)
        {
            NBOSchemaBusinessManager bm = new NBOSchemaBusinessManager(
                childObject.ChildId,
                DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

            NBOSchemaDataObject obj = (NBOSchemaDataObject)bm.newDataObject();
            obj.HasNotBeenSaved = true;
            obj.Course = bm.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "NBO Skema");
            return CreateSchemaListItem(null, bm, obj.Course);
        }

        /// <summary>
        /// Re-pushes each saved flag as a new event carrying only that key, so listeners of the
        /// wrapper hear of saves made inside a hosted form. Other pushed values, such as the
        /// course, are left to the base handler.
        /// </summary>
        protected override void uip_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            base.uip_ObjectPush(sender, objects);

            if (objects.PushedObjects.Contains("ChildDetailsDataSaved"))
            {
                PushObjectChildDetailsDataSaved();
            }
            if (objects.PushedObjects.Contains("BirthInformationSaved"))
            {
                PushObjectBirthInformationSaved();
            }
        }
        protected void PushObjectChildDetailsDataSaved()
        {
            FunctionArguments tempArgs = new FunctionArguments();
            tempArgs.Add("ChildDetailsDataSaved", true);
            OnObjectPush(this, new ObjectPushEventArgs(1, tempArgs));
        }
        protected void PushObjectBirthInformationSaved()
        {
            FunctionArguments tempArgs = new FunctionArguments();
            tempArgs.Add("BirthInformationSaved", true);
            OnObjectPush(this, new ObjectPushEventArgs(1, tempArgs));
        }

        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            // When no form is selected, lastJSSelected is null and the change goes no further than
            // the base handler.
            base.NotifyEnvironmentChange(args);
            // Passes the change to the form currently selected in the list, if any, so its fields reload.
            if ((args.Contains("BirthInformationSaved") || args.Contains("ChildDetailsDataSaved")) && lastJSSelected != null)
            {
                // Notify child birth information of change.
                GetChildProcess(lastJSSelected.UIPGuid).NotifyEnvironmentChange(args);
            }
        }
    }
}
