/*
 * Runs the availability calendar screen. startFunction builds a calendar control with a details
 * list and a slot format, wraps it in a controller, fills the local area, district and person
 * combos, and attaches the handlers. The combos are filled either from a passed-in user or from
 * all local areas plus a configured default chair. Every controller parameter change goes through
 * controllerParametersChanged, which refills the dependent combos and keeps the district and
 * person choices from both being set, then calls refresh to pick the calendar view. Create and
 * edit requests launch function "F19100" with arguments, and delete removes objects after one
 * confirmation. DetailsViewFormat and SlotFormat render each availability as a "+"/"-" list row or
 * a green/red slot.
 */
namespace PrireRel.ObdeRa.Activity.UI.Calendar.Availability
{
    using System;
    using System.Collections;
    using System.Drawing;
    using System.Reflection;
    using System.Windows.Forms;

    using PrireRel.Calendar;
    using PrireRel.Controls;
    using PrireRel.Framework;
    using PrireRel.ObdeRa.Activity.DL;
    using AvailabilityObject = PrireRel.ObdeRa.Activity.DL.AvailabilityObject;
    using PrireRel.ObdeRa.Config.UI;
    using PrireRel.ObdeRa.Data;
    using PrireRel.ObdeRa.District.DL;
    using PrireRel.ObdeRa.Framework;
    using PrireRel.ObdeRa.LocalArea.DL;
    using PrireRel.ObdeRa.Person.DL;

    using log4net;

    /// <summary>
    /// Every handler and Dispose dereference CCC, so startFunction has to run first.
    /// </summary>
    public class CalendarUIP : BaseUIP
    {
        private delegate void dataReadyFunc();

        /// <summary>
        /// These configurations are fetched once, when the type is first used, and shared by every
        /// instance. generalConfig supplies the default chair and default clinic ids.
        /// </summary>
        private static GeneralConfig generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

        private static ActivityConfig ac = (ActivityConfig)ConfigFactory.configuration(ActivityConfig.ConfigID);

        private static CalendarConfig cc = (CalendarConfig)ConfigFactory.configuration(CalendarConfig.ConfigID);

        /// <summary>
        /// The activity, availability, district and person managers are handed to the calendar
        /// control. pdm also resolves dentist names and lists, ddm looks up the default chair, and
        /// locdm looks up the default clinic.
        /// </summary>
        private ActivityDataManager adm = (ActivityDataManager)DataManagerFactory.activityDataManager;

        private AvailabilityDataManager avadm = (AvailabilityDataManager)DataManagerFactory.availabilityDataManager;

        private PersonDataManager pdm = (PersonDataManager)DataManagerFactory.personDataManager;

        private DistrictDataManager ddm = (DistrictDataManager)DataManagerFactory.districtDataManager;

        private LocalAreaDataManager locdm = (LocalAreaDataManager)DataManagerFactory.localAreaDataManager;

        /// <summary>
        /// Non-null puts the screen in single-user mode: the district and person combos are hidden,
        /// and refresh always shows the selected clinic for this user.
        /// </summary>
        private PersonObject user;

        private ctrlCalendarController CCC;

        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public CalendarUIP()
            : base()
        {
            this.FunctionID = "F19600";
            this.FunctionName = "Availability";
        }

        public override void startFunction(FunctionArguments args)
        {

            // The two strings are the singular and plural item labels the calendar uses. Copy and
            // paste go through the shared availability clipboard.
            PrireRel.Calendar.ControlCalendar calendar = new PrireRel.Calendar.ControlCalendar(this.adm, this.avadm, this.ddm, this.pdm, new SlotFormat(), "tilgængelighed", "tilgængelighedder", PrireRel.ObdeRa.Data.Clipboards.availabilityClipboard);
            
            calendar.Dock = DockStyle.Fill;

            // There are five headers, and the first is blank because it holds the "+"/"-" marker.
            // The count must match DetailsViewFormat.Populate, which sets the text plus four
            // sub-items.
            ArrayList headers = new ArrayList();
            headers.Add(""); headers.Add("Valid fra"); headers.Add("Valid til"); headers.Add("Start"); headers.Add("Slut");
            calendar.EnableDetails(new PrireRel.ObdeRa.Controls.ListView(), (string[])headers.ToArray(typeof(string)), new DetailsViewFormat());

            // The controller stays disabled while the combos are filled and is enabled only after
            // the handlers are attached.
            this.CCC = new ctrlCalendarController(calendar, PrireRel.Calendar.CalendarOptions.SpanModeOptions.OneDay);
            this.CCC.Enabled = false;
            this.MainControl = this.CCC;
            this.CCC.CC.ZoomMode = PrireRel.Calendar.CalendarOptions.ZoomModeOptions.Dynamic;
            // This stays null unless an active default chair is found. After the first refresh it
            // is used to reselect that chair.
            string defaultChairId = null;

            //Load predefined LocalArea/District 
            if (args != null && args.Contains("user"))
            {
                // The cast assumes the "user" argument is a PersonObject.
                this.user = (PersonObject)args["user"];

                this.CCC.comboBoxDistrict.Visible = false;
                this.CCC.labelDistrict.Visible = false;
                this.CCC.comboBoxHealthCarePerson.Visible = false;
                this.CCC.label1.Visible = false;
                
                // With no local areas the combo stays empty, so the district combo is never filled
                // and refresh reports "Ingen data".
                if (this.user.LocalAreas.Count > 0)
                {
                    // load only active local areas
                    Populator.Populate(this.CCC.comboBoxLocalArea, new ArrayList(this.user.ActiveLocalAreas), "Name", "UniqueKey", true);
                }
                else
                {
                    log.Debug("User not connected to any active local areas.");
                }
            }
            else
            {
                this.user = null;

                // Without a user, all local areas are offered, shown by Name.
                DataManagerFactory.localAreaDataManager.GetDataList().Populate(this.CCC.comboBoxLocalArea, "Name");

                if (generalConfig.DefaultChairId.HasValue)
                {
                    // The default chair id is looked up as a string id and cast to a district.
                    DistrictObject defaultDistrict = (DistrictObject)this.ddm.GetObjectByID(generalConfig.DefaultChairId.Value.ToString());
                    //ensure that the default chair is still active
                    if (defaultDistrict.IsActive)
                    {
                        // The district combo must be filled for the clinic before the chair value
                        // can be selected in it. "Alle" is the first entry.
                        this.CCC.comboBoxLocalArea.SelectedValue = defaultDistrict.ClinicId.ToString();
                        this.ddm.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("clinicId", defaultDistrict.ClinicId.ToString())).Populate(this.CCC.comboBoxDistrict, "Name", "Alle");
                        this.CCC.comboBoxDistrict.SelectedValue = defaultDistrict.ChairId.ToString();
                        defaultChairId = defaultDistrict.ChairId.ToString();
                    }
                    else
                    {
                        log.Debug("Ignoring inactive district in args. (id:" + defaultDistrict.Id + ", name:" + defaultDistrict.Name + ", localareaid:" + defaultDistrict.LocalAreaId + ")");
                    }
                }
            }
            
            // The Create, Edit and Delete handlers forward the controller's requests to the F19100
            // launch or to the availability manager.
            this.CCC.Edit += new ctrlCalendarController.EditDataEvent(CCC_Edit);
            CCC.Create += new ctrlCalendarController.CreateDataEvent(CCC_Create);
            CCC.Delete += new ctrlCalendarController.DeleteDataEvent(CCC_Delete);

            this.CCC.ParametersChanged += new EventHandler(this.controllerParametersChanged);
            this.CCC.Enabled = true;

            // Buttons does not need a datasetchanged 
            this.CCC.buttonDateLeft.Click += new EventHandler(this.buttonDateLeft_Click);
            this.CCC.buttonDateRight.Click += new EventHandler(this.buttonDateRight_Click);

            this.CCC.Enabled = true;
            // This calls the handler with the local area combo as sender, so the first fill of
            // districts and persons and the first refresh run. Null EventArgs are fine because the
            // handler never reads them.
            this.controllerParametersChanged(CCC.comboBoxLocalArea, null);
            // That refill resets the district combo to "Alle", so the default chair is selected again.
            if (defaultChairId != null)
                this.CCC.comboBoxDistrict.SelectedValue = defaultChairId;

            if (this.user == null)
            {
                // In multi-user mode the logged-in user is preselected, but only if that person is
                // among the dentists just loaded for the clinic.
                PersonObject u = (PersonObject)this.pdm.GetObjectByID(PrireRel.Framework.Statics.TMCUser.UserId.ToString());
                if (this.CCC.comboBoxHealthCarePerson.Items.Contains(u))
                {
                    this.CCC.comboBoxHealthCarePerson.SelectedItem = u;
                }
            }
        }

        /// <summary>
        /// Each branch depends on which control raised the change, and refresh runs at the end of
        /// every call. For example, picking district index 2 resets the person combo to index 0
        /// ("Alle"), and refresh then shows that chair.
        /// </summary>
        private void controllerParametersChanged(object sender, EventArgs e)
        {
            if (sender.Equals(this.CCC.comboBoxLocalArea) && this.CCC.comboBoxLocalArea.SelectedItem != null)
            {

                // This refills districts for the selected clinic, filtered by clinicId and headed
                // by "Alle".
                DataManagerFactory.districtDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("clinicId", this.CCC.comboBoxLocalArea.SelectedValue)).Populate(this.CCC.comboBoxDistrict, "Name", "Alle");

                if (this.CCC.comboBoxDistrict.Items.Count > 0)
                {
                    //fill healthcare person
                    ArrayList dentists;

                    // The dummy "Alle" person, with DentistId -1, sits at index 0 of the person
                    // combo, so index 0 there means all persons.
                    PersonObject dummy = new PersonObject();
                    dummy.DentistId = -1;
                    dummy.Name = "Alle";

                    // Persons come from the selected clinic's active dentists.
                    dentists =  ((LocalAreaObject)this.CCC.comboBoxLocalArea.SelectedItem).ActiveDentists(this.pdm);

                    Populator.Populate(this.CCC.comboBoxHealthCarePerson, dentists, "Name", "DentistId", true, "Name", dummy);
                    this.CCC.comboBoxHealthCarePerson.Enabled = true;
                }
                else
                {
                    this.CCC.comboBoxHealthCarePerson.Enabled = false;
                }
            }

            // A real district choice clears the person choice, so refresh never sees both combos
            // set through this handler.
            if (sender.Equals(this.CCC.comboBoxDistrict) && this.CCC.comboBoxDistrict.SelectedIndex > 0)
            {
                this.CCC.comboBoxHealthCarePerson.SelectedIndex = 0;
            }

            // The reverse rule: a real person choice resets the district combo to "Alle".
            if (sender.Equals(this.CCC.comboBoxHealthCarePerson) && this.CCC.comboBoxHealthCarePerson.SelectedIndex > 0)
            {
                this.CCC.comboBoxDistrict.SelectedIndex = 0;
            }

            if (sender.Equals(this.CCC.tabControlSpanSelector))
            {
                // On a tab change, the span mode chosen by the controller is copied to the
                // calendar.
                this.CCC.CC.SpanMode = this.CCC.spanMode();
            }

            this.refresh();
        }

        /// <summary>
        /// Without arguments the screen starts in multi-user mode.
        /// </summary>
        public override void startFunction()
        {
            this.startFunction(null);
        }               

        public override void Dispose()
        {
            // Removing works because delegates made from the same method and target compare equal.
            // The date button handlers are not detached here.
            this.CCC.Create -= new ctrlCalendarController.CreateDataEvent(CCC_Create);
            this.CCC.ParametersChanged -= new EventHandler(this.controllerParametersChanged);
            this.CCC.Edit -= new ctrlCalendarController.EditDataEvent(CCC_Edit);
            this.CCC.Delete -= new ctrlCalendarController.DeleteDataEvent(CCC_Delete);
            base.Dispose();
        }

        /// <summary>
        /// One F19100 launch is made per selected object. The title is built from the
        /// availability's dentist name.
        /// </summary>
        private void CCC_Edit(PrireRel.Data.DataObject[] dataObjects)
        {
            for (int i = 0; i < dataObjects.Length; i++)
            {
                AvailabilityObject availability = (AvailabilityObject)dataObjects[i];
                LaunchFunctionEventAgrs l = new LaunchFunctionEventAgrs("F19100");
                l.FuncArgs["availabilityObject"] = availability;
                l.title = "Tilgængelighed for " + this.pdm.GetNameById(availability.DentistId.ToString());
                OnFunctionLaunchRequest(this, l);
            }
        }

        /// <summary>
        /// Person and district are passed only when present. The local area comes from the combo,
        /// or else from the configured default clinic unless that is -1.
        /// </summary>
        private void CCC_Create(DateTime day, DateTime start, DateTime end, PersonObject person, DistrictObject dis)
        {
            LaunchFunctionEventAgrs l = new LaunchFunctionEventAgrs("F19100");

            if (person != null)
            {
                l.FuncArgs["person"] = person;
            }

            if (dis != null)
            {
                l.FuncArgs["district"] = dis;
            }

            if (this.CCC.comboBoxLocalArea.SelectedItem != null)
            {
                l.FuncArgs["localarea"] = this.CCC.comboBoxLocalArea.SelectedItem;
            }
            else if (generalConfig.DefaultClinicId != -1)
            {
                l.FuncArgs["localarea"] = this.locdm.GetObjectByID(generalConfig.DefaultClinicId.ToString());
            }

            l.FuncArgs["startTime"] = start;

            // A zero-length selection, for example start 09:00 and end 09:00, passes only
            // startTime, so no end time is preset.
            TimeSpan t = end.Subtract(start);
            if (t.TotalMinutes != 0)
            {
                l.FuncArgs["endTime"] = end;
            }

            l.title = "Ny tilgængelighed";
            OnFunctionLaunchRequest(this, l);
        }

        /// <summary>
        /// One confirmation covers all selected objects. Each object is then removed through the
        /// factory's availability manager.
        /// </summary>
        private void CCC_Delete(PrireRel.Data.DataObject[] dataObjects)
        {
            if (MessageBox.Show("Er du sikker på du vil slette?", "Sletning", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) == DialogResult.Yes)
            {
                for (int i = 0; i < dataObjects.Length; i++)
                {
                    DataManagerFactory.availabilityDataManager.Remove(dataObjects[i]);
                }
            }
        }

        /// <summary>
        /// The cases are checked in this order: no district value, user mode, no person value, both
        /// "Alle", a district, then a person. For example, district 0 and person 0 show the whole
        /// clinic, and district 3 shows that chair.
        /// </summary>
        private void refresh()
        {
            if (this.CCC.comboBoxDistrict.SelectedValue == null)
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Ingen data", false);
                return;
            }

            if (user != null)
            {
                log.Debug("CASE 0 show all districts , single user");
                ArrayList items = new ArrayList(this.CCC.comboBoxDistrict.Items);
                items.RemoveAt(0); 
                LocalAreaObject localArea = (LocalAreaObject)this.CCC.comboBoxLocalArea.SelectedItem;
                // User mode passes user.Id together with the clinic's ClinicId.
                this.CCC.CC.InitViewByClinicIdSingleDentistId(localArea.ClinicId, user.Id);
                return;
            }

            if (this.CCC.comboBoxHealthCarePerson.SelectedValue == null)
            {
                PrireRel.ObdeRa.Framework.Statics.TMCStatusMessageHandler.Info("Ingen data", false);
                return;
            }

            // Index 0 in both combos means the clinic's "Alle" entries, so the view covers the
            // whole clinic.
            if (this.CCC.comboBoxDistrict.SelectedIndex == 0 && this.CCC.comboBoxHealthCarePerson.SelectedIndex == 0)
            {
                log.Debug("CASE 1 show all districts on the selected clinic");
                ArrayList items = new ArrayList(this.CCC.comboBoxDistrict.Items);
                items.RemoveAt(0);
                LocalAreaObject localArea = (LocalAreaObject)this.CCC.comboBoxLocalArea.SelectedItem;
                this.CCC.CC.InitViewByClinicId(localArea.ClinicId);
                return;
            }

            // If both combos were ever set, the district would win because this check comes first.
            if (this.CCC.comboBoxDistrict.SelectedIndex > 0)
            {
                log.Debug("CASE 2 show all persons connected to the selected district");
                DistrictObject district = (DistrictObject)this.CCC.comboBoxDistrict.SelectedItem;
                this.CCC.CC.InitViewByChairId(district.ChairId);
                return;
            }
 
            if (this.CCC.comboBoxHealthCarePerson.SelectedIndex > 0)
            {
                log.Debug("CASE 3 show all districts connected to the selected person");
                PersonObject person = (PersonObject)this.CCC.comboBoxHealthCarePerson.SelectedItem;
                this.CCC.CC.InitViewByDentistId(person.DentistId);
                return;
            }
        }

        private void buttonDateLeft_Click(object sender, EventArgs e)
        {
            // Shifts the calendar's period one step back. The right button moves it forward.
            this.CCC.CC.DatePeriodLeft();
        }

        private void buttonDateRight_Click(object sender, EventArgs e)
        {
            this.CCC.CC.DatePeriodRight();
        }

        private void CC_RequestRefresh()
        {
            this.refresh();
        }
    }

    public class DetailsViewFormat : ListViewFormat
    {
        public DetailsViewFormat()
            : base()
        {
        }

        /// <summary>
        /// The marker is "+" for allocation types 1 and 4 and "-" otherwise, followed by the
        /// valid-from and valid-to dates and the start and end times.
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            AvailabilityObject ao = (AvailabilityObject)CLVI.Tag;
            if (ao.AllocationType == 1 || ao.AllocationType == 4)
            {
                CLVI.Text = "+";
            }
            else
            {
                CLVI.Text = "-";
            }

            CLVI.SubItems.Add(ao.ValidFrom.ToShortDateString());
            CLVI.SubItems.Add(ao.ValidTo.ToShortDateString());
            CLVI.SubItems.Add(ao.StartTime.ToShortTimeString());
            CLVI.SubItems.Add(ao.EndTime.ToShortTimeString());
            // Only the first column sorts by a real value, the start time. The other sort keys are
            // empty strings.
            CLVI.SortValues = new object[] { ao.StartTime, "", "", "", "" };
        }
    }

    public class SlotFormat : CalendarSlotFormat
    {
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        public SlotFormat() : base()
        {
        }

        /// <summary>
        /// The band is light green for allocation types 1 and 4 and red otherwise, the same rule as
        /// the details marker.
        /// </summary>
        public override void Populate(CalendarSlot CS)
        {
            AvailabilityObject ao = (AvailabilityObject)CS.Tag;

            if (ao.AllocationType == 1 || ao.AllocationType == 4)
            {
                CS.BandColor = Color.LightGreen;
            }
            else
            {
                CS.BandColor = Color.Red;
            }
        }

        public override void Dispose()
        {
        }
    }
}
