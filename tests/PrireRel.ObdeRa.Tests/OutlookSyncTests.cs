/*
 * Checks that a booking shown in the Outlook calendar is removed from it once its status becomes
 * patient-cancelled and the sync runs again. The test logs in with the client configuration and
 * creates an activity through the activity data manager. It then runs both sync passes through
 * Sync and asks InOutlook whether any calendar appointment carries the booking id. The status is
 * changed, and the same sync and lookup run a second time. Sync builds a new OutlookSync on each
 * call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Office.Interop.Outlook;
using NUnit.Framework;
using PrireRel.General;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Menu > Outlook Synk.'s two passes (as OutlookExecute runs them) against the Outlook stand-in's
    /// calendar and the application-server stand-in with its seed user admin/admin.
    /// </summary>
    [TestFixture]
    public class OutlookSyncTests
    {
        [Test]
        public void ABookingShownInOutlookIsRemovedFromItOnceCancelled()
        {
            ClientLogin.LoadConfiguration();
            // The general configuration is read from the factory after LoadConfiguration and
            // stored in the shared static before the login.
            Configuration.Statics.TMCGeneralConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            ClientLogin.LogIn();
            ActivityDataManager activities = (ActivityDataManager)DataManagerFactory.activityDataManager;
            DateTime start = DateTime.Today.AddDays(5).AddHours(10);
            // The booking starts five days ahead at 10:00, lasts 30 minutes and is on chair 1,
            // with the logged-in user as primary dentist. The returned object is kept because its
            // BookingId is the value InOutlook matches.
            ActivityObject activity = (ActivityObject)activities.Create(new ActivityObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30),
                ChairIds = new List<int> { 1 }, PrimaryDentistId = PrireRel.Framework.Statics.TMCUser.UserId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 });
            Sync(activities);
            Assert.IsTrue(InOutlook(activity.BookingId));

            activity.Status = BookingObject.STATUS_PATIENT_CANCELLED;
            activities.Update(activity);
            Sync(activities);

            Assert.IsFalse(InOutlook(activity.BookingId));
        }

        private static void Sync(ActivityDataManager activities)
        {
            // The Outlook connection is opened first. The Outlook-side pass then runs before the
            // ObdeRa-side pass.
            PrireRel.ObdeRa.Activity.DL.OutlookSync.OutlookSync sync = new PrireRel.ObdeRa.Activity.DL.OutlookSync.OutlookSync(activities);
            sync.OpenOutlookConnection();
            sync.SyncOutlookAppointments();
            sync.SyncObdeRaAppointments();
        }

        private static bool InOutlook(int bookingId)
        {
            Items items = new Application().GetNamespace("mapi").GetDefaultFolder(OlDefaultFolders.olFolderCalendar).Items;
            // OfType skips calendar items that are not appointments. The null-conditional
            // operators turn an appointment without a TMCAppointmentId property, or one with a
            // null value, into a non-match rather than an exception.
            return items.OfType<_AppointmentItem>().Any(a => a.UserProperties.Find("TMCAppointmentId")?.Value?.ToString() == bookingId.ToString());
        }
    }
}
