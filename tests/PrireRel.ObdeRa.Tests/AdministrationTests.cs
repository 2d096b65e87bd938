/*
 * Checks administration screens end to end: each test drives a screen's controls by name, then
 * reads the data managers back to see what was stored. LogIn runs before every test and sets the
 * static server settings, the login, the DataManagerFactory and the configuration that every test
 * relies on. Screens that launch another function or report completion are wired to a
 * LaunchCapture. A test can then start the next screen with the captured launch arguments and feed
 * a completion back through the first screen's callback. Buttons are pressed through Click, so no
 * window has to be shown or clicked with the mouse.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using NUnit.Framework;
using PrireRel.Configuration;
using PrireRel.Data.Filters;
using PrireRel.General.MedCom;
using PrireRel.ObdeRa.Activity.UI.Calendar;
using PrireRel.ObdeRa.Activity.UI.ManageAvailability;
using PrireRel.ObdeRa.ActivityNotificationTemplate.DL;
using PrireRel.ObdeRa.ActivityNotificationTemplate.UI;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.FindChild;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.MedCom.UI.Messages;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Institution.UI.EditInstitution;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.ManageChildren;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.ObdeRa.Relation.UI.ManageRelation;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Parents, availability, MedCom and administration jobs of the child-health client, through the
    /// application-server stand-in (see ChildTests); runs under Xvfb, as it creates the screens' controls.
    /// </summary>
    [TestFixture]
    public class AdministrationTests
    {
        [SetUp]
        public void LogIn()
        {
            // Only the URL and timeout are set; the other ServerConfig properties keep their
            // defaults, so both encodings stay null.
            Configuration.Statics.TMCServerConfig = new ServerConfig
            {
                ServerURL = Environment.GetEnvironmentVariable("APPSERVER_URL") ?? "http://127.0.0.1:8080/PRIREREL/XMLController",
                ServerTimeout = 10000
            };
            // The login must come before setupDataManagerFactory, and every test reads data
            // through the managers that call puts in DataManagerFactory.
            PrireRel.Framework.Statics.TMCUser.Login("admin", "admin");
            UtilityFunctions.setupDataManagerFactory();
            // The same file name is used every time and overwritten before each test, so the
            // configuration always starts from an empty Configurations list.
            string config = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "AdministrationTests.config");
            System.IO.File.WriteAllText(config, "<ClientConfiguration><Configurations/></ClientConfiguration>");
            // The instance is thrown away; it is built only so the constructor loads the file,
            // which the static ConfigFactory.configuration calls in the calendar test later read.
            new ConfigFactory(config, TestContext.CurrentContext.TestDirectory);
        }

        [Test]
        public void ChildPickedInTheChildSearchIsAttachedToTheParent()
        {
            // A child and parent are created on the server first, so both have ids that the
            // relation and the read-back can use.
            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.Create(new ChildObject
            {
                Cpr = "0101201235", FirstName = "Ida", LastName = "Berg", Archived = false, Passive = false, Gender = 0,
                AddressProtection = false, IsPhoneNumberSecret = false, HasNemSMS = false, HasDigitalPost = false, localArea = 1
            });
            ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.Create(new ParentObject { Cpr = "0101801234", FirstName = "Eva", LastName = "Berg" });
            ManageChildrenUIP uip = new ManageChildrenUIP();
            // The capture is attached after startFunction, so it records only the launches that
            // follow the button press.
            uip.startFunction(new FunctionArguments { { "parentObject", parent } });
            LaunchCapture launches = new LaunchCapture(uip);

            // buttonAdd is expected to request the child search; the capture keeps that request,
            // whose callback is called further down.
            Click(uip.MainControl, "buttonAdd");
            // Builds the completion the child search would send: status Successful and the picked
            // child under the key childObject.
            FunctionCompleteEventArgs picked = new FunctionCompleteEventArgs { CompletionStatus = enumFunctionCompletionStatus.Successful };
            picked.ReturnValues["childObject"] = child;
            Timer ok = new Timer { Interval = 200 };
            // A WinForms Timer ticks on the UI thread's message loop, so it still runs while a
            // modal FormEditParentRelation is open during the callback. It answers the first such
            // dialog with OK, which closes it, and then stops so no later dialog is answered.
            ok.Tick += (s, e) => { foreach (Form f in Application.OpenForms.OfType<FormEditParentRelation>().ToList()) { ok.Stop(); f.DialogResult = DialogResult.OK; } };
            ok.Start();
            // Feeding the completion to the launch's own callback is the path the real search
            // takes back into ManageChildrenUIP.
            launches.Launched.CallBackDelegate(picked);

            // Reads the parent again by id so the assertion sees the stored relations, not the
            // local object; exactly this one child must be attached.
            ParentObject stored = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(parent.Id.ToString());
            Assert.AreEqual(new[] { child.ChildId }, stored.Children.Select(r => r.ChildId).ToArray());
        }

        [Test]
        public void ChildDoubleClickedInTheClassTilknytDialogIsAttached()
        {
            // The class is the master of the relation and the child its slave, as the filter below
            // by master id shows.
            ClassObject schoolClass = (ClassObject)DataManagerFactory.classDataManager.Create(new ClassObject { SchoolCode = "101", School = "Byskolen", ClassLevel = 3, ClassIdentifier = "3A" });
            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.Create(new ChildObject
            {
                Cpr = "0303151230", FirstName = "Bo", LastName = "Jensen", Archived = false, Passive = false, Gender = 1,
                AddressProtection = false, IsPhoneNumberSecret = false, HasNemSMS = false, HasDigitalPost = false, localArea = 1
            });
            ManageRelationUIP relations = new ManageRelationUIP();
            // Started in master mode, buttonAssociate is expected to launch a search whose
            // arguments the capture keeps.
            relations.startFunction(new FunctionArguments { { "entityObject", schoolClass }, { "displayMode", "master" } });
            LaunchCapture launches = new LaunchCapture(relations);
            Click(relations.MainControl, "buttonAssociate");
            // The search starts with the very arguments the relation screen launched it with, so
            // it behaves as if opened by that screen.
            FindChildUIP search = new FindChildUIP { IsCallbackRequired = true };
            search.startFunction(launches.Launched.FuncArgs);
            // Closes makes the capture close the search on completion, as the main window does
            // with a finished dialog.
            LaunchCapture chosen = new LaunchCapture(search) { Closes = true };
            // The search control is hosted in a shown Form so its list has a handle and can take
            // selection and activation.
            using (Form dialog = new Form { Controls = { search.MainControl } })
            {
                dialog.Show();
                // Single throws unless exactly one control with this name exists anywhere below
                // the search control.
                PrireRel.Controls.ListView list = (PrireRel.Controls.ListView)search.MainControl.Controls.Find("CleverListViewResult", true).Single();
                list.Populate(new[] { child });
                list.SelectItem(0);
                // Mono activates the row in the double-click's mouse-up and then reads the list on.
                typeof(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(list, new object[] { EventArgs.Empty });
                // The list is read after activation, as the mouse-up does; DoEvents then runs
                // queued messages before the dialog is disposed.
                list.PointToClient(System.Drawing.Point.Empty);
                Application.DoEvents();
            }
            // Completed is only set if the activation completed the search; that completion is
            // handed to the relation screen's callback as the real flow would.
            launches.Launched.CallBackDelegate(chosen.Completed);

            // Every relation whose master id is the class is read back, and their slave ids must
            // be exactly the child's id, so a duplicate relation also fails.
            Assert.AreEqual(new[] { child.ChildId }, DataManagerFactory.entityRelationDataManager
                .GetDataList(new SingleFieldFilter(EntityRelationObject.ITEM_MASTER_ID, schoolClass.ClassId)).ToList<EntityRelationObject>().Select(r => r.SlaveId).ToArray());
        }

        [Test]
        public void AReminderTemplateForTheUserKeepsItsHoursBeforeTheActivity()
        {
            // As Beskedskabeloner's Opret starts a template, of type "Påmindelse til bruger", 24 hours before.
            ActivityNotificationTemplateAdminControl editor = new ActivityNotificationTemplateAdminControl();
            // Setting DataObject to null puts the editor in the state of a new template before its
            // fields are filled.
            editor.DataObject = null;
            ((ComboBox)editor.Controls.Find("comboBoxType", true)[0]).SelectedValue = ActivityNotificationTemplateTypes.ReminderHealthcarePerson;
            // The offset is typed as a positive number of hours.
            editor.Controls.Find("TextBoxReminderOffset", true)[0].Text = "24";
            editor.Controls.Find("TextBoxMessage", true)[0].Text = "Husk aftalen";

            // The stored offset counts hours before the activity as negative: "24" typed comes
            // back as -24.
            Assert.AreEqual(-24, ((ActivityNotificationTemplateObject)editor.DataObject).ReminderOffset);
        }

        [Test]
        public void AvailabilityOpenedFromTheMenuIsSavedForTheChosenProfessional()
        {
            // Counts the stored availabilities first, so other tests' data does not matter, only
            // the growth by one.
            int before = DataManagerFactory.availabilityDataManager.GetDataList().Count;
            ManageAvailabilityUIP uip = new ManageAvailabilityUIP();
            // Started without arguments, as from the menu; the save must work with the screen's
            // own defaults.
            uip.startFunction();

            Click(uip.MainControl, "buttonSave");

            Assert.AreEqual(before + 1, DataManagerFactory.availabilityDataManager.GetDataList().Count);
        }

        [Test]
        public void SupChosenInTheAttachmentPickerIsSentAsASupplementaryMailReference()
        {
            MedComAttachmentUIP picker = new MedComAttachmentUIP();
            picker.startFunction();
            LaunchCapture pickerLaunches = new LaunchCapture(picker);
            // buttonSup is expected to launch the attachment screen; its arguments are passed on
            // next.
            Click(picker.MainControl, "buttonSup");
            MedComManageAttachmentUIP attachment = new MedComManageAttachmentUIP();
            // The attachment screen is started with the arguments the picker's SUP button launched
            // it with.
            attachment.startFunction(pickerLaunches.Launched.FuncArgs);
            LaunchCapture completions = new LaunchCapture(attachment);
            attachment.MainControl.Controls.Find("textBoxDescription", true).Single().Text = "Billeder eftersendes";
            // OK completes the attachment screen; its completion carries the reference under the
            // key "reference".
            Click(attachment.MainControl, "buttonOK");

            // Fresh MedCom managers replace the ones setupDataManagerFactory put in the factory,
            // and both the create and the search below go through them.
            DataManagerFactory.MedComAddressDataManager = new PrireRel.ObdeRa.MedCom.DL.MedComAddressManager();
            DataManagerFactory.MedComMessageDataManager = new MedComMessageManager();
            PrireRel.ObdeRa.MedCom.DL.MedComAddressObject address = new PrireRel.ObdeRa.MedCom.DL.MedComAddressObject
            {
                EANIdentifier = "5" + Guid.NewGuid().ToString("N").Substring(0, 12), Identifier = "1234", IdentifierCode = "Item1", UnitName = "Børneafdelingen", Favorite = false
            };
            DataManagerFactory.MedComAddressDataManager.Create(address);
            MedComManageMessageControl message = new MedComManageMessageControl();
            message.Controls.Find("textBoxReciever", true).Single().Text = address.EANIdentifier;
            ((ComboBox)message.Controls.Find("comboBoxReference", true).Single()).Items.Add(completions.Completed.ReturnValues["reference"]);
            // The parent is built here and never stored; Id -1 marks it as having no stored
            // record.
            new MedcomClinicalEmailSender(message, new ParentObject { Cpr = "0101201234", FirstName = "Anna", LastName = "Hansen", Id = -1 }).SendMessage();

            // Single fails if the send stored no message, or more than one, for the unique
            // receiver.
            MedComMessageObject sent = DataManagerFactory.MedComMessageDataManager
                .GetDataList(new SingleFieldFilter(MedComMessageObject.ITEM_RECEIVER_EAN_IDENTIFIER, address.EANIdentifier)).ToList<MedComMessageObject>().Single();
            // The message body is checked as text: the supplementary flag must appear as a SUP
            // element set to true.
            StringAssert.Contains("<SUP>true</SUP>", DataManagerFactory.MedComMessageDataManager.GetMedComMessageBody(sent.MessageId));
        }

        [Test]
        public void GeneratorGroupOfTheEditorsRtfIsNoTextOfTheMessage()
        {
            // The RTF has a font table, a generator group and one paragraph; only the paragraph
            // text may come out.
            string text = new PrireRel.General.RichTextXmlConverter().ParseRichText(
                @"{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Verdana;}}{\*\generator Mono RichTextBox;}\pard\f0\fs14 Udskrevet\par}", false);
            // The closing \par becomes <Break />, and nothing of the generator group's text may
            // appear in the result.
            Assert.AreEqual("Udskrevet<Break />", text);
        }

        [Test]
        public void ImportedAddressListIsStoredAndItsCountsReported()
        {
            // A random EAN of 13 characters, so the address is found again by it alone.
            string ean = "5" + Guid.NewGuid().ToString("N").Substring(0, 12);
            PrireRel.ObdeRa.MedCom.DL.MedComAddressUploadManager upload = new PrireRel.ObdeRa.MedCom.DL.MedComAddressUploadManager();
            // Import sends the CSV; CheckState then reads the import's status with its counts.
            PrireRel.ObdeRa.MedCom.DL.MedcomAddressImportStatusDataObject status = upload.CheckState(upload.Import(new PrireRel.ObdeRa.MedCom.DL.MedComAddressUploadDataObject
            {
                Data = "eANIdentifier;identifier;unitName\r\n" + ean + ";77;Sundhedsplejen\r\n;78;Uden EAN\r\n"
            }));

            // The row with an EAN is created and the row without one is skipped, giving counts of
            // 1 and 1.
            Assert.AreEqual(new[] { 1, 1 }, new[] { status.Created, status.Skipped });
            // The lookup goes through a newly made address manager rather than the one already in
            // the factory.
            DataManagerFactory.MedComAddressDataManager = new PrireRel.ObdeRa.MedCom.DL.MedComAddressManager();
            Assert.AreEqual("Sundhedsplejen", ((PrireRel.ObdeRa.MedCom.DL.MedComAddressObject)DataManagerFactory.MedComAddressDataManager
                .GetDataList(new SingleFieldFilter("eANIdentifier", ean)).First).UnitName);
        }

        [Test]
        public void AnAddressImportThatFailsIsReportedInItsWindow()
        {
            PrireRel.ObdeRa.MedCom.UI.Address.MedComAddressImportUIP uip = new PrireRel.ObdeRa.MedCom.UI.Address.MedComAddressImportUIP();
            // startFunction builds the import window whose status label is read below.
            uip.startFunction();

            // What the import's worker reports when the chosen file cannot be read.
            typeof(PrireRel.ObdeRa.MedCom.UI.Address.MedComAddressImportUIP).GetMethod("MedComAddressImportThread_ThreadDone", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(uip, new object[] { null, new PrireRel.ObdeRa.MedCom.UI.Address.MedComAddressImportEventArgs(new System.IO.FileNotFoundException()) });

            // The status label must show the failure text rather than keep its earlier value.
            Assert.AreEqual("Importen fejlede", uip.MainControl.Controls.Find("labelStatusValue", true).Single().Text);
        }

        [Test]
        public void ACalendarSettingLeftEmptyKeepsItsValueWhileTheOthersAreSaved()
        {
            // As Fil > Indstillinger > Kalender: the font size changed, the start hour emptied, then Gem.
            CalendarConfig calendar = (CalendarConfig)ConfigFactory.configuration(CalendarConfig.ConfigID);
            // The start hour is read before the page is used, so the assertion can compare against
            // the value the configuration already held.
            int startHour = calendar.WorkDayStartHour;
            // The page is made fresh and its text boxes are set directly; populateMemory then
            // copies them into the configuration objects in memory.
            ctrlCalendarConfig page = new ctrlCalendarConfig();
            page.Controls.Find("textBoxCalendarFontSize", true).Single().Text = "9";
            page.Controls.Find("textBoxWorkDayStartHour", true).Single().Text = "";
            page.populateMemory();

            // A font size of 9 is taken, while the emptied start hour leaves the old value in
            // place instead of failing the save or storing a default.
            Assert.AreEqual(new[] { 9, startHour }, new[] { calendar.CalendarFontSize, calendar.WorkDayStartHour });
        }

        [Test]
        public void AnInstitutionSavedForTheFirstTimeIsStoredAsEditedSinceItsCreation()
        {
            // As Fil > Opret > Institution stores it, then its record's Gem after a change.
            InstitutionObject institution = (InstitutionObject)DataManagerFactory.institutionDataManager.Create(new InstitutionObject { Name = "Solsikken", InstitutionCode = "77", InstitutionType = 3 });
            // The flag is cleared on the object handed to the screen, so only the save can set it
            // again.
            institution.EditedSinceCreation = false;
            InstitutionUIP record = new InstitutionUIP();
            record.startFunction(new FunctionArguments { { "institutionObject", institution } });
            // Changing a field first gives the save something to store.
            record.MainControl.Controls.Find("TextBoxInstitutionConcact", true).Single().Text = "Lone";
            Click(record.MainControl, "ButtonInstitutionInformationSave");

            // Read back as a new start of the client does, past the kept copy.
            InstitutionObject stored = (InstitutionObject)new InstitutionDataManager().GetObjectByID(institution.InstitutionId.ToString());
            // The re-read record must carry the flag set by the save.
            Assert.AreEqual(true, stored.EditedSinceCreation);
        }

        /// <summary>
        /// Raises a button's Click by calling WinForms' protected OnClick through reflection, which
        /// works on controls that are not shown. Single throws unless exactly one control below the
        /// screen has the given name.
        /// </summary>
        private static void Click(Control screen, string button)
        {
            typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(screen.Controls.Find(button, true).Single(), new object[] { EventArgs.Empty });
        }

        /// <summary>Takes the launch requests and the completion of a screen (the events the main window listens to).</summary>
        private class LaunchCapture
        {
            /// <summary>
            /// Holds the last launch request's arguments, including FuncArgs and the
            /// CallBackDelegate that tests call by hand.
            /// </summary>
            public LaunchFunctionEventAgrs Launched;
            /// <summary>
            /// Holds the last completion the screen reported; it stays null if the screen never
            /// completes.
            /// </summary>
            public FunctionCompleteEventArgs Completed;
            public bool Closes; // as the main window closes a completed dialog

            /// <summary>
            /// Subscribes to the two non-public BaseUIP events by calling their add methods through
            /// reflection. Each handler is the method named "Take" plus the event name.
            /// CreateDelegate throws if that method's signature does not match the event's delegate
            /// type.
            /// </summary>
            public LaunchCapture(BaseUIP uip)
            {
                foreach (string name in new[] { "FunctionLaunchRequest", "FunctionCompleted" })
                {
                    EventInfo e = typeof(BaseUIP).GetEvent(name, BindingFlags.NonPublic | BindingFlags.Instance);
                    e.GetAddMethod(true).Invoke(uip, new object[] { Delegate.CreateDelegate(e.EventHandlerType, this, GetType().GetMethod("Take" + name)) });
                }
            }

            /// <summary>
            /// Keeps the request and hands back no process, so nothing is opened by the main
            /// window.
            /// </summary>
            public IUIProcess TakeFunctionLaunchRequest(IUIProcess sender, LaunchFunctionEventAgrs args)
            {
                Launched = args;
                return null;
            }

            /// <summary>
            /// Keeps the completion, closes the screen if asked to, and answers true.
            /// </summary>
            public bool TakeFunctionCompleted(IUIProcess sender, FunctionCompleteEventArgs args)
            {
                Completed = args;
                if (Closes) sender.Close();
                return true;
            }
        }

        /// <summary>
        /// Holds only what LogIn sets; no values are read from a configuration file.
        /// </summary>
        private class ServerConfig : IServerConfig
        {
            public int ServerTimeout { get; set; }
            public string ServerURL { get; set; }
            public int DataTimeout { get; set; }
            public int BasicDataTimeout { get; set; }
            public Encoding HTTPCoding { get; set; }
            public Encoding XMLCoding { get; set; }
        }
    }
}
