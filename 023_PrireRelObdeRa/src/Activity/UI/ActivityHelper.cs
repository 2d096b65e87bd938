/*
 * Opens the detail functions for the entities that activities refer to, and schedules and shows
 * booking notifications for activities. OpenEntities walks an array of activities and loads each
 * referenced child, group, institution, class or parent through its data manager. It then asks the
 * UI process for a viewport titled with that entity's CPR, name or identifier, and raises a launch
 * request carrying the loaded object. The notification overloads pass activities to the booking
 * notification manager and launch one function with the list it returns.
 */
using System;
using System.Collections.Generic;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.Data;
using PrireRel.ObdeRa.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Person.UI;

namespace PrireRel.ObdeRa.Activity.UI
{
    public class ActivityHelper
    {
        public const String SECRET_ADDRESS_PREFIX = "(Hemmelig adr.)";
        /// <summary>
        /// Each element of acts is cast to ActivityObject by the foreach, so an element of another
        /// type throws InvalidCastException. Activities without an EntityId are skipped, and entity
        /// types other than the five handled here launch nothing.
        /// </summary>
        public static void OpenEntities(BaseUIP uip, DataObject[] acts)
        {
            // Passed to getNewViewPort as true only for the first activity that has an entity ID.
            bool firstViewPort = true;
            foreach (ActivityObject item in acts)    
            { 
                //viewport is is actually only applicable to child for now
                if (item.EntityId.HasValue)
                {
                    if (item.EntityType.Value == EntityType.Child)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1100");
                        // The entity ID is turned into its string form for GetObjectByID, and the
                        // result is cast to the concrete object type the launched function expects
                        // under the key added next.
                        ChildObject childObject = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(item.EntityId.Value.ToString());
                        args.FuncArgs.Add("childObject", childObject);
                        //this was wrongly applied to parent and person
                        args.ViewPort = uip.ViewPortProvider.getNewViewPort(childObject.Cpr, firstViewPort, true);
                        // When getNewViewPort returns null, no launch request is raised for this
                        // entity, and the loop continues with the next activity.
                        if (args.ViewPort != null)
                            uip.OnFunctionLaunchRequest(uip, args);
                    }
                    else if (item.EntityType.Value == EntityType.Group)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F8000");
                        GroupObject groupObject = (GroupObject)DataManagerFactory.groupDataManager.GetObjectByID(item.EntityId.Value.ToString());
                        args.FuncArgs.Add("groupObject", groupObject);
                        // Groups and institutions are titled by Name and classes by
                        // ClassIdentifier, while children and parents use Cpr.
                        args.ViewPort = uip.ViewPortProvider.getNewViewPort(groupObject.Name, firstViewPort, true);
                        if (args.ViewPort != null)
                            uip.OnFunctionLaunchRequest(uip, args);
                    }
                    else if (item.EntityType.Value == EntityType.Institution)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F15000");
                        InstitutionObject institutionpObject = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(item.EntityId.Value.ToString());
                        args.FuncArgs.Add("institutionObject", institutionpObject);
                        args.ViewPort = uip.ViewPortProvider.getNewViewPort(institutionpObject.Name, firstViewPort, true);
                        if (args.ViewPort != null)
                            uip.OnFunctionLaunchRequest(uip, args);
                    }
                    else if (item.EntityType.Value == EntityType.Class)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F14000");
                        ClassObject classpObject = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(item.EntityId.Value.ToString());
                        args.FuncArgs.Add("classObject", classpObject);
                        args.ViewPort = uip.ViewPortProvider.getNewViewPort(classpObject.ClassIdentifier, firstViewPort, true);
                        if (args.ViewPort != null)
                            uip.OnFunctionLaunchRequest(uip, args);
                    }
                    else if (item.EntityType.Value == EntityType.Parent)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F2100");
                        ParentObject parentObject = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(item.EntityId.Value.ToString());
                        args.FuncArgs.Add("parentObject", parentObject);
                        args.ViewPort = uip.ViewPortProvider.getNewViewPort(parentObject.Cpr, firstViewPort, true);
                        if (args.ViewPort != null)
                            uip.OnFunctionLaunchRequest(uip, args);
                    }
                    // Cleared after every activity that has an entity ID, even if its type matched
                    // no branch or no viewport came back. For example, with activities [no ID,
                    // group, child], only the group gets true.
                    firstViewPort = false;
                }
            }
        }

        /// <summary>
        /// the new way of implementing Notifications
        /// </summary>
        public static void CreateAndShowNotifications(BaseUIP uip, ActivityObject activity)
        {
            // Wraps the single activity in a one-element list so both overloads share the same
            // scheduling and launch path.
            var singleIt = new List<ActivityObject> { activity };

            CreateAndShowNotifications(uip, singleIt);
        }

        public static void CreateAndShowNotifications(BaseUIP uip, IEnumerable<ActivityObject> activities)
        {
            // ScheduleNotifications builds the notifications from the activities, and the list it
            // returns is passed on without being inspected.
            List<PrireRel.General.BookingNotificationObject> notifications = DataManagerFactory.BookingNotificationDataManager.ScheduleNotifications(activities);

            FunctionArguments functionArguments = new FunctionArguments();
            functionArguments.Add("bookingNotificationObjects", notifications);
            // The new FunctionArguments replaces the launch args' FuncArgs, so F9120 receives only
            // the notification list. Unlike OpenEntities, no viewport is set before the launch
            // request.
            LaunchFunctionEventAgrs launchFunctionsArgs = new LaunchFunctionEventAgrs("F9120");
            launchFunctionsArgs.FuncArgs = functionArguments;
            uip.OnFunctionLaunchRequest(uip, launchFunctionsArgs);
        }
    }
}
