/*
 * Drives the child-health client's forms and data managers as the running client would, after a
 * configuration file is loaded once for the whole fixture. Most tests log in through ClientLogin
 * and then create children, documents or schemas on the server and read them back. Some tests show
 * windows and press buttons; others reach private events, methods and handlers of controls through
 * reflection. NewChild supplies children with generated temporary CPR numbers, so repeated runs do
 * not collide on the same number.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.CreateChild;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// The child-health client's login, error, print, mail-merge and statistics jobs. Runs against
    /// the application-server stand-in with its seed user admin/admin (APPSERVER_URL names another
    /// address).
    /// </summary>
    [TestFixture, Apartment(System.Threading.ApartmentState.STA)]
    public class ChildClientTests
    {
        /// <summary>
        /// Loads the configuration once for the fixture; the tests that need it log in themselves.
        /// </summary>
        [OneTimeSetUp]
        public void LoadTheClientConfiguration()
        {
            ClientLogin.LoadConfiguration();
        }

        /// <summary>
        /// Searches every level below parent; indexing [0] throws when no control has the name.
        /// </summary>
        private static Control Find(Control parent, string name)
        {
            return parent.Controls.Find(name, true)[0];
        }

        [Test]
        public void WrongPasswordKeepsTheLoginDialogOpenWithItsMessage()
        {
            string status = null;
            // The fixture runs in a single-threaded apartment because WinForms windows and
            // ShowDialog expect one.
            using (frmLogin login = new frmLogin())
            {
                login.textBoxLogin.Text = "admin";
                login.textBoxPassword.Text = "wrong";
                // Both timers tick inside ShowDialog's modal loop: the first presses the accept
                // button after 300 ms. The second reads the status 1.5 s in, leaving time for the
                // server's answer, and then cancels the dialog so ShowDialog returns.
                Timer click = new Timer { Interval = 300 }, check = new Timer { Interval = 1500 };
                click.Tick += (s, e) => { click.Stop(); login.AcceptButton.PerformClick(); };
                check.Tick += (s, e) =>
                {
                    check.Stop();
                    status = Find(login, "labelStatus").Text;
                    login.DialogResult = DialogResult.Cancel;
                };
                click.Start();
                check.Start();
                login.ShowDialog();
            }
            // Read while the dialog is still open: the login's refusal, not the first prompt.
            Assert.That(status, Is.Not.Null.And.Not.EqualTo("Indtast brugernavn og kodeord"));
        }

        [Test]
        public void ANewChildWithoutACallerReportsCompletionSoItsTabCloses()
        {
            // A logged-in client and the factory's data managers are needed before a create screen
            // can store a child.
            ClientLogin.LogIn();
            // The subclass records the completion instead of passing it on, so the test sees what
            // the screen reports when nothing called it.
            CompletionRecordingCreateChildUIP uip = new CompletionRecordingCreateChildUIP();
            uip.startFunction();
            using (Form host = new Form())
            {
                host.Controls.Add(uip.MainControl);
                host.Show();
                // Only the six-digit birth date part is typed.
                Find(host, "textBoxCpr").Text = "010120";
                Find(host, "textBoxFirstName").Text = "Anna";
                // A random suffix keeps the last name different on each run.
                Find(host, "textBoxLastName").Text = "Oprettet" + Guid.NewGuid().ToString("N").Substring(0, 6);
                // PerformClick does nothing on a disabled button, so the button is enabled by hand
                // before it is clicked.
                Find(host, "buttonCreateChild").Enabled = true;
                ((IButtonControl)Find(host, "buttonCreateChild")).PerformClick();
            }
            // A completion must be reported, and it must be Successful, for the tab to close.
            Assert.IsNotNull(uip.Completion);
            Assert.AreEqual(enumFunctionCompletionStatus.Successful, uip.Completion.CompletionStatus);
        }

        [Test]
        public void ASavedChildWhoseNBOTabShowsNoSchemaIsSavedWithoutError()
        {
            ClientLogin.LogIn();
            // The child is stored before the NBO tab is opened, so the tab gets a stored child.
            ChildObject child = ClientLogin.NewChild("011224", "Nora", "Nboløs");
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaWrapperUIP nbo = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaWrapperUIP();
            nbo.startFunction(new FunctionArguments { { "childObject", child } });
            // As the child's record tells its opened NBO tab of each save.
            Assert.DoesNotThrow(() => nbo.NotifyEnvironmentChange(new FunctionArguments { { "ChildDetailsDataSaved", true } }));
        }

        [Test]
        public void TheNBOTabOfAChildWithoutParentsStillCreatesASchemaAfterTheChildIsSaved()
        {
            ClientLogin.LogIn();
            // The child is created without parents and stored before the NBO tab is started with
            // it.
            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.Create(ClientLogin.NewChild("021224", "Nina", "Nbogem"));
            PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaWrapperUIP nbo = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaWrapperUIP();
            nbo.startFunction(new FunctionArguments { { "childObject", child } });
            // As Ctrl+S saves the child whose NBO tab is open.
            DataManagerFactory.childDataManager.Update(child);
            Assert.IsTrue(Find(nbo.MainControl, "buttonCreate").Enabled);
        }

        [Test]
        public void ANewChildIsAnsweredWithTheBirthDayOfItsTemporaryCprNumber()
        {
            ClientLogin.LogIn();
            ChildObject child = ClientLogin.NewChild("150321", "Dorthe", "Flettest");
            ChildObject created = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            // The birth day comes from the first six digits of the temporary CPR number read as
            // day, month and two-digit year.
            Assert.AreEqual(new DateTime(2021, 3, 15), created.BirthDay);
        }

        [Test]
        public void AChangedFieldOfAChildIsListedInItsHistory()
        {
            ClientLogin.LogIn();
            // The last argument false asks NewChild for a girl's number.
            ChildObject child = ClientLogin.NewChild("150321", "Emil", "Historik", false);
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);
            child.FirstName = "Emil Ændret";
            DataManagerFactory.childDataManager.Update(child);

            // History is looked up by the child's UniqueKey as entity id, and it must hold an
            // entry for the first name with its new value.
            var history = DataManagerFactory.historyDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("entityId", child.UniqueKey))
                .ToList<PrireRel.General.HistoryObject>();
            Assert.IsTrue(history.Exists(h => h.PropertyId == "firstName" && h.Value == "Emil Ændret"));
        }

        [Test]
        public void AnUploadedDocumentThatIsApprovedHasBothStatusesInItsHistory()
        {
            ClientLogin.LogIn();
            // The WebDAV root is the server URL cut at "/PRIREREL/" with "/webdav/" appended.
            // Substring throws if the URL lacks that part.
            string webDav = ClientLogin.Url.Substring(0, ClientLogin.Url.IndexOf("/PRIREREL/")) + "/webdav/";
            PrireRel.General.DocumentStoreObject document = new PrireRel.Framework.WebDav(DataManagerFactory.documentStoreDataManager, webDav + "documents", webDav + "protected", "", null, false)
                .UploadStringToWebDavServer("Et brev", "brev.txt", "1", "Epikrise", "txt", false).Document;
            // Approves the document's first status, the one the upload created.
            DataManagerFactory.documentStoreDataManager.ApproveDocumentStatus(document.Status[0], 1);

            var history = DataManagerFactory.documentStoreHistoryComputedManager.FindDocumentStoreHistoriesComputed(document.DocumentId).ToList();
            // The history must hold both the upload's status 0 and the approval's status 1, in any
            // order.
            CollectionAssert.AreEquivalent(new[] { 0, 1 }, history.Select(h => h.StatusId));
        }

        [Test]
        public void TwoDocumentsOfTheSameNameDownloadToFilesOfTheirOwn()
        {
            ClientLogin.LogIn();
            string webDav = ClientLogin.Url.Substring(0, ClientLogin.Url.IndexOf("/PRIREREL/")) + "/webdav/";
            var dav = new PrireRel.Framework.WebDav(DataManagerFactory.documentStoreDataManager, webDav + "documents", webDav + "protected", "", null, false);
            // Both uploads use the same file name "brev.txt" but different contents.
            string first = dav.DownloadFileToTempDir(dav.UploadStringToWebDavServer("Første brev", "brev.txt", "1", "Epikrise", "txt", false).Document);
            string second = dav.DownloadFileToTempDir(dav.UploadStringToWebDavServer("Andet brev", "brev.txt", "1", "Epikrise", "txt", false).Document);

            // Each path must hold its own text, so the second download did not overwrite the
            // first.
            Assert.AreEqual("Første brev", System.IO.File.ReadAllText(first));
            Assert.AreEqual("Andet brev", System.IO.File.ReadAllText(second));
        }

        [Test]
        public void TheLocalStatisticsFindTheChildrenBornInThePeriod()
        {
            ClientLogin.LogIn();
            ChildObject child = ClientLogin.NewChild("170617", "Frida", "Statistik");
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);

            StatChildCriteriaObject criteria = new StatChildCriteriaObject();
            // The interval runs from the start of the birth day to its last second, so the child
            // falls inside it.
            criteria.BirthDayIntervalFrom = new DateTime(2017, 6, 17);
            criteria.BirthDayIntervalTo = new DateTime(2017, 6, 17, 23, 59, 59);
            var found = ((ChildDataManager)DataManagerFactory.childDataManager).FindChildStatObjects(criteria).Select(c => c.childId).ToList();
            CollectionAssert.Contains(found, child.ChildId);
            // Moving the start to the next day must leave the child out, so the day's end bound is
            // kept.
            criteria.BirthDayIntervalFrom = new DateTime(2017, 6, 18);
            CollectionAssert.DoesNotContain(((ChildDataManager)DataManagerFactory.childDataManager).FindChildStatObjects(criteria).Select(c => c.childId).ToList(), child.ChildId);
        }

        [Test]
        public void AFourMonthVisitReferredForItsExaminationCountsAsReferred()
        {
            var visit = new PrireRel.ObdeRa.Child.UI.Infants.FourMonthVisit.FourMonthVisitControl();
            // As its screen does, something listens to its changes.
            visit.GetType().GetEvent("ContentChanged", BindingFlags.NonPublic | BindingFlags.Instance).GetAddMethod(true).Invoke(visit, new object[] { (EventHandler)delegate { } });
            ((CheckBox)Find(visit, "checkBoxctrlFourMonthVisitExaminationObservationReferred")).Checked = true;
            // IsReferred is private and returns a bool; ticking the referred box for the
            // examination must make it true.
            Assert.IsTrue((bool)visit.GetType().GetMethod("IsReferred", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(visit, null));
        }

        [Test]
        public void AnIntroductorySchoolingFormWhoseOtherGradeIsALetterIsStillFilledIn()
        {
            var form = new PrireRel.ObdeRa.Child.UI.School.IntroductorySchooling.IntroductorySchoolingControl();
            // A do-nothing handler is added to the private ContentChanged event before any box is
            // ticked.
            form.GetType().GetEvent("ContentChanged", BindingFlags.NonPublic | BindingFlags.Instance).GetAddMethod(true).Invoke(form, new object[] { (EventHandler)delegate { } });
            ((CheckBox)Find(form, "checkBoxIntroductorySchoolingMotorFunction2ZeroGrade")).Checked = true;
            ((CheckBox)Find(form, "checkBoxIntroductorySchoolingMotorFunction2OtherGrade")).Checked = true;
            // Both grade boxes are ticked and the other grade holds the letter "x", not a number.
            Find(form, "textBoxIntroductorySchoolingMotorFunction2OtherGrade").Text = "x";
            // Reflection wraps any exception from fillDataObj, but DoesNotThrow fails on that as
            // well.
            Assert.DoesNotThrow(() => form.GetType().GetMethod("fillDataObj", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(form, new object[] { new PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema.IntroductorySchoolingDataObject() }));
        }

        [Test]
        public void APrintedSightEntryShowsTheBinocularVisionAsRecorded()
        {
            var schema = new PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingDataObject();
            // One sight entry with binocular vision set is enough to give one row.
            schema.SightEntries.Add(new PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightEntry { SightEntryDate = DateTime.Today, SightEntryBinocular = true });
            var table = new PrireRel.ObdeRa.Print.DataSets.SightEntryDataTable();
            table.Populate(schema);
            // A true flag is printed as "X" in the row's SynsEntrySamsyn column.
            Assert.AreEqual("X", table.Rows[0]["SynsEntrySamsyn"]);
        }

        /// <summary>
        /// Overrides OnFunctionCompletion without calling the base, so a completion is only
        /// recorded and nothing else happens with it.
        /// </summary>
        private class CompletionRecordingCreateChildUIP : CreateChildUIP
        {
            public FunctionCompleteEventArgs Completion;

            public override void OnFunctionCompletion(IUIProcess sender, FunctionCompleteEventArgs args)
            {
                Completion = args;
            }
        }
    }
}
