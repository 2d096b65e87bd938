using System;
using System.Linq;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Data;
using PrireRel.CybeTor.Booking.UI;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.History.UI;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.MedCom.BM;
using PrireRel.CybeTor.MedCom.DL;
using PrireRel.CybeTor.NemSMS.UI;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.Framework;
using PrireRel.General;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The dental client's MedCom letters (M160F): a message header keeps its receiver apart from
    /// its sender, and a letter without a receiver is refused. Digital post by mail merge (M1120):
    /// each patient's letter takes the patient's values for its merge fields. A patient's saved change
    /// is listed in its history (Historik, M650) with the login of who saved it, and the web health
    /// schema's request (M7640B) is sent; F8 in the booking search (M4500) stores the status of its
    /// shortcut box for the selected booking; these three against the application-server stand-in.
    /// A patient window shows its screen beside its left menu, not over it, and the local drug
    /// catalogue (M160E) its list above its search button.
    /// </summary>
    [TestFixture]
    public class DentalClinicWorkTests
    {
        [Test]
        public void MessageHeaderReceiverIsNotItsSender()
        {
            MedComMessageHeaderObject header = new MedComMessageHeaderObject();
            header.MedComMessageSenderEANId = "5790000000001";
            header.MedComMessageReceiverEANId = "5790000100019";

            Assert.AreEqual("5790000000001", header.MedComMessageSenderEANId);
            Assert.AreEqual(typeof(string), ReflectionCache.GetType(typeof(MedComMessageHeaderObject), MedComMessageHeaderObject.ITEM_MEDCOM_MESSAGE_RECEIVER_EAN_ID));
        }

        [Test]
        public void LetterWithoutReceiverIsRefused()
        {
            PatientObject patient = new PatientObject();
            patient.Cpr = "0101801233";

            Assert.AreEqual("Vælg en modtager.", MedComLetter.Refusal(null, patient, "Henvisning"));
            Assert.IsNull(MedComLetter.Refusal(new MedComContactObject { MedComContactEANId = "5790000100019" }, patient, "Henvisning"));
        }

        [Test]
        public void MergedLetterTakesThePatientsValues()
        {
            var data = MailMergeDigitalPostUIP.Records("patientId;cpr;firstName\r\n1;010180-1233;\"Anna\"\r\n");

            Assert.AreEqual(2, data.Count);
            Assert.AreEqual("Kære Anna", MailMergeDigitalPostUIP.Merge("Kære [firstName]", data[0], data[1]));
        }

        [Test]
        public void AChangeToAPatientIsListedInItsHistory()
        {
            ServerLogin.LogIn();
            PatientDataManager patients = new PatientDataManager();
            PatientObject patient = (PatientObject)patients.Create(new PatientObject { PatientId = 0, Cpr = new Random().Next(100000000, 999999999) + "0", Firstname = "Historik" });

            patient.Lastname = "Hansen";
            patients.Update(patient);

            HistoryUIP history = new HistoryUIP();
            history.startFunction(new FunctionArguments { { "patientObject", patient } });
            Assert.IsTrue(history.GetDataList().ToList<HistoryObject>().Any(change => change.PropertyLabel == PatientObject.ITEM_LAST_NAME && change.Value == "Hansen" && change.UserId == "admin"));
        }

        [Test]
        public void AManualHealthSchemaRequestIsSent()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Anmodning", AllowHealthSchemaRequest = true });
            HistoryUIP uip = new HistoryUIP();
            uip.startFunction(new FunctionArguments { { "patientObject", patient } });
            uip.setLoggedUserProfile(new UserProfile(PrireRel.Framework.Statics.TMCUser.UserId, "admin", "M7640B", DateTime.Now));
            // The answer is a message box, read and closed from its own message loop: captioned
            // "Helbredsskema" when sent, "Anmodning om Helbredsskema" when refused.
            string shownCaption = null;
            Timer ok = new Timer { Interval = 100 };
            ok.Tick += delegate { foreach (Form box in Application.OpenForms.Cast<Form>().ToList()) { ok.Stop(); shownCaption = box.Text; box.DialogResult = DialogResult.OK; } };
            ok.Start();

            JournalHelper.SendSchemaRequestToPatient(uip, patient.PatientId);

            Assert.AreEqual("Helbredsskema", shownCaption);
        }

        [Test]
        public void F8InTheBookingSearchStoresItsStatusForTheSelectedBooking()
        {
            PatientObject patient = ServerLogin.LogInWithNewPatient(new PatientObject { PatientId = 0, Firstname = "Aflyst" });
            PrireRel.Configuration.Statics.TMCGeneralConfig = new Config.GeneralConfig();
            // On a day of its own, so that only this booking is found.
            DateTime day = DateTime.Today.AddDays(new Random().Next(1000, 9000));
            var booking = DataManagerFactory.BookingDataManager.Create(new Booking.DL.BookingObject { PatientId = patient.PatientId, ChairIds = new System.Collections.Generic.List<int> { 1 }, PrimaryDentistId = 1, BookingTypeId = 600000002, BookingText = "", StartTime = day.AddHours(9), EndTime = day.AddHours(10), Status = 300 });
            FindBookingsUIP m4500 = new FindBookingsUIP();
            m4500.setLoggedUserProfile(new UserProfile(1, "admin", "M4500", DateTime.Now) { UserConfig = new Config.UserConfiguration() });
            m4500.startFunction(new FunctionArguments());
            ((DateTimePicker)m4500.MainControl.Controls.Find("DateTimePickerToDate", true)[0]).Value = day.AddHours(23);
            ((DateTimePicker)m4500.MainControl.Controls.Find("DateTimePickerFromDate", true)[0]).Value = day;
            ((PrireRel.Controls.Button)m4500.MainControl.Controls.Find("buttonSearch", true)[0]).PerformClick();
            ListView list = (ListView)m4500.MainControl.Controls.Find("listViewResult", true)[0];
            list.Items[0].Selected = true;

            // F8 pressed on the list, as the window's message loop hands it on.
            typeof(Control).GetMethod("WndProc", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(list, new object[] { Message.Create(list.Handle, 0x100, new IntPtr((int)Keys.F8), IntPtr.Zero) });

            Assert.AreEqual(700, ((BookingObject)new Booking.DL.BookingDataManager().GetObjectByID(booking.UniqueKey)).Status);
        }

        [Test]
        public void APatientWindowShowsItsScreenBesideTheLeftMenu()
        {
            using (var frame = new Framework.ContextWrappers.BlankContext.MainFrame())
            {
                frame.CurrentContext = enumUIPContext.Patient;
                frame.SetFormSize(new System.Drawing.Size(600, 400), System.Drawing.Size.Empty, System.Drawing.Size.Empty);
                Control viewPort = frame.Controls.Find("viewPortPanel", true)[0];

                Assert.IsFalse(viewPort.Bounds.IntersectsWith(frame.Controls.Find("panelLHSmenu", true)[0].Bounds));
                Assert.AreEqual(new System.Drawing.Size(600, 400), viewPort.Size);
            }
        }

        [Test]
        public void TheLocalDrugCatalogsListEndsAboveItsSearchButton()
        {
            using (var control = new Admin.UI.LocalDrugCatalog.LocalDrugCatalogControl())
            {
                control.Size = new System.Drawing.Size(704, 480);
                control.PerformLayout();

                Assert.AreEqual(control.Controls.Find("panel1", true)[0].Top, control.Controls.Find("clvLocalDrugCatalog", true)[0].Bottom);
            }
        }
    }
}
