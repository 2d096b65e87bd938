/*
 * Drives the activity window (ManageActivityUIP) as a user would, against the application server.
 * Each test logs in and creates a booking or an activity through the data managers. Some tests
 * then open the window with startFunction, passing the object under the "activityObject" key.
 * Controls are looked up by name, searching nested controls, and buttons are pressed with
 * PerformClick. A button that opens a modal dialog blocks until the dialog closes, so a Windows
 * Forms Timer closes it from the modal message loop. The fixture runs in an STA apartment because
 * the forms require one.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.General;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Activity.UI.ManageActivity;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The child-health client's activity window on a booking of the other client. Runs against the
    /// application-server stand-in with its seed user admin/admin (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(System.Threading.ApartmentState.STA)]
    public class ActivityTests
    {
        /// <summary>
        /// Logs in at the start of each test through the private LogIn at the end of the class.
        /// </summary>
        [Test]
        public void ABookingMadeWithoutAParticipantCountOpensInTheActivityWindow()
        {
            LogIn();
            // As the dental client's multiple booking (FormMultiBooking) creates one: no participant count.
            DateTime start = DateTime.Today.AddDays(1).AddHours(9);
            // No participant count is set on this booking.
            BookingObject booking = new BookingObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30), BookingText = "Tandrens",
                ChairIds = new List<int> { 1 }, PrimaryDentistId = PrireRel.Framework.Statics.TMCUser.UserId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 };
            // Create returns the stored object, and its UniqueKey is needed to load it back as an
            // activity.
            booking = (BookingObject)new BookingManager().Create(booking);

            // As Aktiviteter's Alt+Enter opens it (F9100 with the listed activity).
            ActivityObject activity = (ActivityObject)DataManagerFactory.activityDataManager.GetObjectByID(booking.UniqueKey);
            ManageActivityUIP window = new ManageActivityUIP();
            // startFunction fills the window's controls from the given activity.
            window.startFunction(new FunctionArguments { { "activityObject", activity } });
            // A booking with no participant count shows "1". Find(..., true) searches nested
            // controls, and [0] throws if the name is not found.
            Assert.AreEqual("1", window.MainControl.Controls.Find("textBoxParticipantCount", true)[0].Text);
        }

        [Test]
        public void ASavedActivityShowsItsLastChange()
        {
            LogIn();
            DateTime start = DateTime.Today.AddDays(2).AddHours(9);
            ActivityObject activity = (ActivityObject)DataManagerFactory.activityDataManager.Create(new ActivityObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30),
                ChairIds = new List<int> { 1 }, PrimaryDentistId = PrireRel.Framework.Statics.TMCUser.UserId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 });

            // As the activity window's Gem does (ManageActivityUIP.Save), then Aktiviteter's Ændret reads it.
            activity.Notes = "Flyttet";
            // The activity is re-read after Update, so the timestamps compared are the server's.
            DataManagerFactory.activityDataManager.Update(activity);
            ActivityObject saved = (ActivityObject)DataManagerFactory.activityDataManager.GetObjectByID(activity.UniqueKey);
            // Greater requires the change time to be strictly later than the creation time.
            Assert.Greater(saved.LastModifiedDateTime.Value, saved.CreatedDateTime.Value);
        }

        [Test]
        public void AChangedActivityIsPrintedWithItsLastChange()
        {
            LogIn();
            DateTime start = DateTime.Today.AddDays(3).AddHours(9);
            ActivityObject activity = (ActivityObject)DataManagerFactory.activityDataManager.Create(new ActivityObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30),
                ChairIds = new List<int> { 1 }, PrimaryDentistId = PrireRel.Framework.Statics.TMCUser.UserId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 });
            activity.Notes = "Flyttet";
            DataManagerFactory.activityDataManager.Update(activity);
            ActivityObject saved = (ActivityObject)DataManagerFactory.activityDataManager.GetObjectByID(activity.UniqueKey);

            // As Aktiviteter's "Udskriv aktivitet(er)" builds its report data.
            var row = new PrireRel.ObdeRa.Print.DataSets.ActivityDataSet(new[] { saved }).Tables["activityData"].Rows[0];
            // The report's AendretDato column must hold the activity's LastModifiedDateTime.
            Assert.AreEqual(saved.LastModifiedDateTime.Value, row["AendretDato"]);
        }

        [Test]
        public void OkInTheListOfFreeTimesWithNoTimeChosenLeavesTheActivityAsItWas()
        {
            LogIn();
            int dentistId = PrireRel.Framework.Statics.TMCUser.UserId;
            DateTime start = DateTime.Today.AddDays(4).AddHours(9);
            // Opens availability for the logged-in dentist on chair 1, from 08:00 to 16:00, valid
            // for 30 days from today. This gives the free-time search something to list.
            DataManagerFactory.availabilityDataManager.Create(new AvailabilityObject { DentistId = dentistId, ChairId = 1, DayOfWeek = 0, Period = 0, AllocationType = 0,
                StartTime = DateTime.Today.AddHours(8), EndTime = DateTime.Today.AddHours(16), ValidFrom = DateTime.Today, ValidTo = DateTime.Today.AddDays(30) });
            ActivityObject activity = (ActivityObject)DataManagerFactory.activityDataManager.Create(new ActivityObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30),
                ChairIds = new List<int> { 1 }, PrimaryDentistId = dentistId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 });
            ManageActivityUIP window = new ManageActivityUIP();
            window.startFunction(new FunctionArguments { { "activityObject", activity } });
            DateTimePicker date = (DateTimePicker)window.MainControl.Controls.Find("dateTimePickerActivityDate", true)[0];
            // The date is recorded before the search so it can be compared afterwards.
            DateTime shown = date.Value;

            // "Find flere" lists several free times; OK is pressed with none chosen.
            Timer ok = new Timer { Interval = 200 };
            // The Timer ticks every 200 ms on the UI thread, which the modal list keeps pumping.
            // On the first tick that finds the list, it stops itself and sets DialogResult to OK,
            // closing the list with nothing chosen.
            ok.Tick += (s, e) => { foreach (Form f in Application.OpenForms.OfType<PrireRel.ObdeRa.Controls.frmGenericList>().ToList()) { ok.Stop(); f.DialogResult = DialogResult.OK; } };
            ok.Start();
            ((IButtonControl)window.MainControl.Controls.Find("buttonFindMoreTimeSlots", true)[0]).PerformClick();

            // With no time chosen, the date picker must keep its earlier value.
            Assert.AreEqual(shown, date.Value);
        }

        [Test]
        public void AFindDurationThatIsNoNumberIsRefusedInWords()
        {
            LogIn();
            DateTime start = DateTime.Today.AddDays(6).AddHours(9);
            ActivityObject activity = (ActivityObject)DataManagerFactory.activityDataManager.Create(new ActivityObject { StartTime = start, MeetingTime = start, EndTime = start.AddMinutes(30),
                ChairIds = new List<int> { 1 }, PrimaryDentistId = PrireRel.Framework.Statics.TMCUser.UserId, Status = BookingObject.STATUS_INFORMED, BookingTypeId = 600000002 });
            ManageActivityUIP window = new ManageActivityUIP();
            window.startFunction(new FunctionArguments { { "activityObject", activity } });
            // A non-numeric duration makes the search answer with a message box instead of
            // searching.
            window.MainControl.Controls.Find("textBoxFindDuration", true)[0].Text = "abc";

            // "Første ledige" is clicked; the message box that answers it (titled Søgning) is closed.
            string message = null;
            Timer ok = new Timer { Interval = 200 };
            // The message box is recognised by its type name. Its title is recorded before it is
            // closed, and the timer stops once one is found.
            ok.Tick += (s, e) => { foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList()) { ok.Stop(); message = f.Text; f.Close(); } };
            ok.Start();
            // The click must be refused with a message, not with an exception.
            Assert.DoesNotThrow(() => ((IButtonControl)window.MainControl.Controls.Find("buttonFindFirstTimeSlot", true)[0]).PerformClick());
            // The timer is stopped even if no box appeared, so it cannot close a later form.
            ok.Stop();

            // Only the title is checked, not the message text.
            Assert.AreEqual("Søgning", message);
        }

        /// <summary>Logs in as the client's start does, with the general configuration the booking manager reads.</summary>
        private static void LogIn()
        {
            // The configuration is loaded first. The general configuration is then stored in
            // Statics, where the booking manager reads it, before the user logs in.
            ClientLogin.LoadConfiguration();
            Configuration.Statics.TMCGeneralConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            ClientLogin.LogIn();
        }
    }
}
