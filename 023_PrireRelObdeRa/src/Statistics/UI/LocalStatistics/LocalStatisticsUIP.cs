/*
 * Drives a child-statistics screen: a search form of local area, district, person, birthday range,
 * activity range and archive status, plus a list of report files that each name a stored
 * procedure. startFunction fills the form from active records and the general config, then hooks
 * the events. Every search, print or Excel export reads the form through the Criteria property.
 * Changing the local area refills the district and person lists. Picking a report decides whether
 * the activity range is used. Opening a found child hands the child to another function through a
 * new view port.
 */
using log4net;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using static PrireRel.Framework.Statics;
using static PrireRel.ObdeRa.Framework.Statics;
using Statics = PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Child.BM.Statistics;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Print.DataSets;

namespace PrireRel.ObdeRa.Statistics.UI.LocalStatistics
{
    /// <summary>
    /// Set up by startFunction; the event handlers all go through ctrl, so none of them can run
    /// before that call.
    /// </summary>
    class LocalStatisticsUIP : BaseUIP
    {
        /// <summary>
        /// Writes the Debug trace of each criteria object that the Criteria property builds.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Assigned in startFunction and also handed to the base class as MainControl; it holds
        /// every input and the result list.
        /// </summary>
        private LocalStatisticsControl ctrl;
        /// <summary>
        /// Read once per start, for the default local area and district selections.
        /// </summary>
        private GeneralConfig config;

        public LocalStatisticsUIP()
            : base()
        {
            FunctionID = "F1503";
            FunctionName = "Lokal Statistik";
        }

        public override void startFunction()
        {
            // Starting without arguments takes the same path as starting with null arguments.
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // Loaded on every start, so config changes made between starts take effect.
            this.config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
            //Start af funktion
            this.ctrl = new LocalStatisticsControl();
            this.MainControl = ctrl;

            ctrl.listViewResult.ListViewFormat = new LocalStatisticsViewFormat();
            
            // Only active local areas are listed, with "Alle" as the first entry; the rest of the
            // class reads index 0 as "no local area filter".
            DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.comboBoxLocalArea, "Name", "Alle");


            // The configured default is used only if it is among the active areas; otherwise the
            // list falls back to "Alle".
            if (config.DefaultLocalAreaId != null && ctrl.comboBoxLocalArea.ContainsValue(config.DefaultLocalAreaId.Value.ToString()))
            {
                ctrl.comboBoxLocalArea.SelectedValue = config.DefaultLocalAreaId.ToString();
            }
            else
            {
                ctrl.comboBoxLocalArea.SelectedIndex = 0;
            }

            IEnumerable<DistrictObject> tmpDistricts;

            // Districts follow the chosen local area: all active districts for "Alle", else only
            // those the area reports as active.
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                //all
                tmpDistricts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<DistrictObject>();
            }
            else
            {
                //specified local area
                tmpDistricts = ((LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem).ActiveDistricts(DataManagerFactory.districtDataManager);
            }
     

            DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, tmpDistricts, "Name", "Alle");

            // The district default comes from DefaultChairId and is matched against the combo
            // values; if it is missing, the selection that Populate left stays.
            if (config.DefaultChairId != null)
            {
                if (ctrl.comboBoxDistrict.ContainsValue(config.DefaultChairId.Value.ToString()))
                {
                    ctrl.comboBoxDistrict.SelectedValue = config.DefaultChairId.Value.ToString();
                }
            }

            // Persons are narrowed the same way as districts, so the person list always matches
            // the local area chosen above.
            IEnumerable<PersonObject> tmpPersons = null;

            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                tmpPersons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<PersonObject>();
            }
            else
            {
                tmpPersons = ((LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem).ActivePersons(DataManagerFactory.personDataManager);
            }


            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxPerson, tmpPersons, "Name", "Alle");

            // The signed-in user is preselected when they appear in the list, so their own
            // children are searched by default; otherwise "Alle".
            if (ctrl.comboBoxPerson.ContainsValue(Statics.TMCUser.UserId.ToString()))
            {
                ctrl.comboBoxPerson.SelectedValue = Statics.TMCUser.UserId.ToString();
            }
            else
            {
                ctrl.comboBoxPerson.SelectedIndex = 0;
            }


            // An empty Text makes the Criteria property leave that bound out; the activity pickers
            // stay empty until the user fills them.
            ctrl.simpleDateTimePickerBirthDayIntervalFrom.Text = "";
            ctrl.simpleDateTimePickerBirthDayIntervalTo.Text = "";

            ctrl.simpleDateTimePickerActivityIntervalFrom.Text = "";
            ctrl.simpleDateTimePickerActivityIntervalTo.Text = "";

            // Index 0 stands for "no archive filter" in the Criteria switch.
            ctrl.comboBoxArchived.SelectedIndex = 0;

            // This runs before the report-change handler is attached below, so the first report
            // selection does not call ResolveEnableActivityCriteria.
            InitReports();

            ctrl.buttonFind.Click += new EventHandler(ButtonFind_Click);

            // The birthday range defaults to the whole current calendar year, 1 January to 31
            // December.
            ctrl.simpleDateTimePickerBirthDayIntervalFrom.Value = new DateTime(DateTime.Now.Year, 1, 1);
            ctrl.simpleDateTimePickerBirthDayIntervalTo.Value = new DateTime(DateTime.Now.Year, 12, 31);



            ctrl.contextMenuResultList.Popup += new EventHandler(ContextMenuResultList_Popup);
            ctrl.menuItemOpen.Click += new EventHandler(MenuItemOpen_Click);
            ctrl.listViewResult.ItemActivate += new EventHandler(ListViewResult_ItemActivate);

            ctrl.buttonGenerate.Click += new EventHandler(ButtonGenerate_Click);
            ctrl.buttonExcel.Click += new EventHandler(ButtonExcel_Click);

            // Attached only after the initial filling above, so the programmatic selections made
            // during start do not refill districts and persons a second time.
            ctrl.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(ComboBoxLocalArea_SelectedIndexChanged);

            ctrl.comboBoxReports.SelectedIndexChanged += new EventHandler(ComboBoxReports_SelectedIndexChanged);

            ctrl.Enabled = true;

            ctrl.comboBoxLocalArea.Focus();

            // Any change to the watched inputs clears the shown results, so a list never stays on
            // screen for criteria it was not searched with.
            ctrl.guiWatcher1.ContentChanged+=new EventHandler(GuiWatcher1_ContentChanged);

        }

        /// <summary>
        /// Fetches rows with the same Criteria as a search, through the stored procedure the report
        /// names, and exports them together with the displayed combo texts and the raw picker
        /// values.
        /// </summary>
        private void ButtonExcel_Click(object sender, EventArgs e)
        {
            // The reports combo always holds at least one entry after InitReports, even when no
            // report exists; this check guards an empty list or a placeholder entry.
            if (ctrl.comboBoxReports.Items.Count <= 0 || !(ctrl.comboBoxReports.SelectedItem is Report)) {
                return;
            }

            Report report = (Report)ctrl.comboBoxReports.SelectedItem;

            ChildStatisticResultObject[] result = DataManagerFactory.childDataManager.GetChildStatistics(Criteria, report.StoredProcedure);

            ChildStatisticDataSet dataSet = new ChildStatisticDataSet(result);



            ExcelHelper.ExportLocalStatistics(report, result, ctrl.comboBoxLocalArea.Text, ctrl.comboBoxDistrict.Text, ctrl.comboBoxPerson.Text
                , ctrl.simpleDateTimePickerBirthDayIntervalFrom.Value
                , ctrl.simpleDateTimePickerBirthDayIntervalTo.Value
                , ctrl.simpleDateTimePickerActivityIntervalFrom.Value
                , ctrl.simpleDateTimePickerActivityIntervalTo.Value);

        }


        /// <summary>
        /// Same data path as the Excel export, but the rows go to the printer with the selected
        /// report.
        /// </summary>
        private void ButtonGenerate_Click(object sender, EventArgs e)
        {
            if (ctrl.comboBoxReports.Items.Count <= 0 || !(ctrl.comboBoxReports.SelectedItem is Report))
            {
                return;
            }

            Report report = (Report)ctrl.comboBoxReports.SelectedItem;
        
            // Generating does not depend on a prior search; the stored procedure runs directly on
            // the current form values.
            ChildStatisticResultObject[] result = DataManagerFactory.childDataManager.GetChildStatistics(Criteria, report.StoredProcedure);

            ChildStatisticDataSet dataSet = new ChildStatisticDataSet(result);

            PrintHelper.PrintChildStatistics(result, report);
            
        }

        /// <summary>
        /// Fires on every report change and updates the description and the activity-range inputs
        /// together.
        /// </summary>
        private void ComboBoxReports_SelectedIndexChanged(object sender, EventArgs e)
        {
            var selectedReport = (Report)ctrl.comboBoxReports.SelectedItem;

            ctrl.labelReportDescription.Text = selectedReport.Description;

            ResolveEnableActivityCriteria();
        }


        private void ListViewResult_ItemActivate(object sender, EventArgs e)
        {
            openSelectedChildren();
        }

        private void MenuItemOpen_Click(object sender, EventArgs e)
        {
            openSelectedChildren();
        }
        
        /// <summary>
        /// Opens one function launch per selected child, each in its own view port.
        /// </summary>
        private void openSelectedChildren()
        {
            // Unhooked while children are being opened so that repeated activation cannot start
            // the loop again; it is hooked back in the finally block.
            ctrl.listViewResult.ItemActivate -= new EventHandler(ListViewResult_ItemActivate);
           


            // Disabled during the loop, and re-enabled in finally even when a lookup or launch
            // throws.
            ctrl.listViewResult.Enabled = false;
            try
            {
                bool loadData = true; //Loades i viewport hvis det er første gang der vælges at åbne barn. ViewPort må ikke åbne flere gange

                foreach (StatChildObject statchild in ctrl.listViewResult.SelectedObjectsOfType<StatChildObject>())
                {
                    //Sender gennem statistik flowet. Der oprettes en instans af ViewPortin af child viewPortProvider
                    LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1100");
                    // The list holds only statistic rows, so the full child is loaded by id before
                    // it is passed on.
                    ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(statchild.childId.ToString());
                    args.FuncArgs["childObject"] = child;
                  
                    // Only the first view port that is really created gets loadData true; e.g.
                    // with three children selected, the second and third get false.
                    args.ViewPort = ViewPortProvider.getNewViewPort(child.Cpr, loadData, true);
                    if (args.ViewPort != null)
                    {
                        // Flipped only after a view port exists, so a child whose view port comes
                        // back null does not use up the single load.
                        loadData = false;
                        this.OnFunctionLaunchRequest(this, args);
                    }

                }
            }
            finally {
                ctrl.listViewResult.Enabled = true;
                ctrl.listViewResult.ItemActivate += new EventHandler(ListViewResult_ItemActivate);
            }
        }

        /// <summary>
        /// "Open" is offered only when at least one row is selected.
        /// </summary>
        private void ContextMenuResultList_Popup(object sender, EventArgs e)
        {
            if (ctrl.listViewResult.SelectedItems.Count == 0)
            {
                ctrl.menuItemOpen.Enabled = false;
            }
            else
            {
                ctrl.menuItemOpen.Enabled = true;
            }
        }

        /// <summary>
        /// Built fresh on each read from the current inputs; a filter left unset means no
        /// restriction on that field.
        /// </summary>
        private StatChildCriteriaObject Criteria
        {
            get
            {

                StatChildCriteriaObject criteria = new StatChildCriteriaObject();
               
               
                // Index 0 is the "Alle" entry, so a filter is set only for a real selection; each
                // one sends that object's id field, not its display name.
                if (ctrl.comboBoxLocalArea.SelectedIndex != 0)
                {
                    LocalAreaObject localarea = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                    criteria.LocalArea = localarea.ClinicId;
                }

                
                if (ctrl.comboBoxDistrict.SelectedIndex != 0)
                {
                    DistrictObject district = (DistrictObject)ctrl.comboBoxDistrict.SelectedItem;
                    criteria.District = district.ChairId;
                }
              


                if (ctrl.comboBoxPerson.SelectedIndex != 0)
                {
                    PersonObject person = (PersonObject)ctrl.comboBoxPerson.SelectedItem;
                    criteria.HealthcarePerson = person.DentistId;
                }
               

                // Date bounds are sent only for pickers with non-empty text; each one is widened
                // to the whole day.
                if (!ctrl.simpleDateTimePickerBirthDayIntervalFrom.Text.Equals(""))
                {
                    DateTime tempbirthfrom = ctrl.simpleDateTimePickerBirthDayIntervalFrom.Value;

                    // A picked day at 14:30 becomes that day at 00:00:00.000, so the lower bound
                    // takes in the whole first day.
                    tempbirthfrom = new DateTime(tempbirthfrom.Year, tempbirthfrom.Month, tempbirthfrom.Day, 0, 0, 0, 0); //tidspunktet 0000 kan ikke angives fra brugeren

                    criteria.BirthDayIntervalFrom = tempbirthfrom;
                }

                if (!ctrl.simpleDateTimePickerBirthDayIntervalTo.Text.Equals(""))
                {
                    DateTime tempbirthto = ctrl.simpleDateTimePickerBirthDayIntervalTo.Value;

                    // A picked day at 09:00 becomes that day at 23:59:59.999, so children born at
                    // any time on the last day are still inside the range.
                    tempbirthto = new DateTime(tempbirthto.Year, tempbirthto.Month, tempbirthto.Day, 23, 59, 59, 999); //tidspunktet 23.59 kan ikke angives fra brugeren

                    criteria.BirthDayIntervalTo = tempbirthto;
                }


                if (!ctrl.simpleDateTimePickerActivityIntervalFrom.Text.Equals(""))
                {
                    DateTime tempActivityFrom = ctrl.simpleDateTimePickerActivityIntervalFrom.Value;

                    tempActivityFrom = new DateTime(tempActivityFrom.Year, tempActivityFrom.Month, tempActivityFrom.Day, 0, 0, 0, 0); //tidspunktet 0000 kan ikke angives fra brugeren

                    criteria.ActivityIntervalFrom = tempActivityFrom;
                }

                if (!ctrl.simpleDateTimePickerActivityIntervalTo.Text.Equals(""))
                {
                    DateTime tempActivityTo = ctrl.simpleDateTimePickerActivityIntervalTo.Value;

                    tempActivityTo = new DateTime(tempActivityTo.Year, tempActivityTo.Month, tempActivityTo.Day, 23, 59, 59, 999); //tidspunktet 23.59 kan ikke angives fra brugeren

                    criteria.ActivityIntervalTo = tempActivityTo; ;
                }



                // 0 means no archive filter (null), 1 archived only, 2 not archived only; any
                // other index leaves Archived at the object's default.
                switch(ctrl.comboBoxArchived.SelectedIndex){
                    case 0:
                        criteria.Archived = null;
                        break;
                    case 1:
                        criteria.Archived = true;
                        break;
                    case 2:
                        criteria.Archived = false;
                        break;
                }

                log.Debug("-------criteria generated -------");
                log.Debug("localarea : " + criteria.LocalArea);
                log.Debug("district : " + criteria.District);
                log.Debug("person: " + criteria.HealthcarePerson);
                log.Debug("date from: " + criteria.BirthDayIntervalFrom);
                log.Debug("date to: " + criteria.BirthDayIntervalTo);
                log.Debug("status : " + criteria.Archived);
            

                return criteria;
            }
        }

        /// <summary>
        /// Searches with the current criteria and fills the result list, which formats each row
        /// through LocalStatisticsViewFormat.
        /// </summary>
        private void ButtonFind_Click(object sender, EventArgs e)
        {
            try
            {
                TMCStatusMessageHandler.Info("Søger...", true);
                StatChildObject[] childs = DataManagerFactory.childDataManager.FindChildStatObjects(Criteria);
                this.ctrl.listViewResult.Populate(childs);
 

                //hvis der er kommet resultat på kom brugeren til at vælge rapport
                if (ctrl.listViewResult.Items.Count > 0)
                {

                    // After a search that found something, focus moves to the reports so the user
                    // can go on to print or export.
                    if (ctrl.comboBoxReports.Enabled && ctrl.comboBoxReports.Items.Count > 0)
                    {
                        ctrl.comboBoxReports.Focus();
                    }

                }

            }
            finally {
                // Runs in finally, so a count is shown even when the search throws; it then
                // reports whatever the list still holds, e.g. "1 barn fundet." for one row, "børn"
                // for 0 or 2 or more.
                if (ctrl.listViewResult.Items.Count == 1)
                {
                    TMCStatusMessageHandler.Info(ctrl.listViewResult.Items.Count + " barn fundet.", true);
                }
                else
                {
                    TMCStatusMessageHandler.Info(ctrl.listViewResult.Items.Count + " børn fundet.", true);
                }
            }

        }

        /// <summary>
        /// Refills districts and persons for the new local area and keeps the earlier choice where
        /// it still exists.
        /// </summary>
        private void ComboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            // The selected values are saved before Populate replaces the items, since repopulating
            // loses the selection.
            var tempdistricts = ctrl.comboBoxDistrict.SelectedValue;
            var temppersons = ctrl.comboBoxPerson.SelectedValue;


            IEnumerable<PersonObject> tmpPersons;
            IEnumerable<DistrictObject> tmpDistricts;

            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                // hent alla
                tmpDistricts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive",true)).ToList<DistrictObject>();
                tmpPersons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive",true)).ToList<PersonObject>();
            }
            else
            {
                // ellers henter vi for den viste lokal område
                LocalAreaObject ada = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                tmpDistricts = ada.ActiveDistricts(DataManagerFactory.districtDataManager);
                tmpPersons = ada.ActivePersons(DataManagerFactory.personDataManager);
            }
            
            // Rebuilt with "Alle" first, so index 0 keeps meaning "no filter" in Criteria.
            DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, tmpDistricts, "Name", "Alle");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxPerson, tmpPersons, "Name", "Alle");
 

            // A saved district that is not under the new area is dropped, and the selection
            // Populate left stays.
            if (tempdistricts != null)
            {
                if (ctrl.comboBoxDistrict.ContainsValue(tempdistricts))
                {
                    ctrl.comboBoxDistrict.SelectedValue = tempdistricts;
                }
            }

            if (temppersons != null)
            {
                if (ctrl.comboBoxPerson.ContainsValue(temppersons))
                {
                    ctrl.comboBoxPerson.SelectedValue = temppersons;
                }
            }
        }

        /// <summary>
        /// Fills the report combo from the .rpt files in the report folder; every file is described
        /// by the XML details loaded first.
        /// </summary>
        private void InitReports()
        {
            TMCStatusMessageHandler.SetStatusMessage("");

            ctrl.buttonGenerate.Enabled = true;

            // Returns empty details when there is no XML file, so the lookups below still get an
            // object to query.
            ReportDetails details = LoadReportDetailsFromXmlFile();

            List<Report> reports = new List<Report>();
            DirectoryInfo info = new DirectoryInfo(PrintHelper.ReportChildPath);

            if (info.Exists)
            {
                // One report per .rpt file; name, description and stored procedure come from the
                // XML details matched by file name.
                foreach (FileInfo info2 in info.GetFiles("*.rpt"))
                {
                    Report report = details.GetReportByFileName(info2.Name);
                    reports.Add(report);
                }
                PrireRel.Framework.Populator.Populate(this.ctrl.comboBoxReports, new System.Collections.ArrayList(reports), "Name", "FileName", true, "Name");
                // With no reports, a plain-text placeholder is added and the combo disabled, so
                // the Report casts in the handlers never see real data missing.
                if (this.ctrl.comboBoxReports.Items.Count == 0)
                {
                    TMCStatusMessageHandler.SetStatusMessage("Folderen " + info.FullName + " indeholder ingen rapporter.");
                    this.ctrl.comboBoxReports.Items.Add("Ingen rapporter fundet.");
                    this.ctrl.comboBoxReports.Enabled = false;
                }
                else if (this.ctrl.comboBoxReports.Items.Count == 1)
                {
                    // The status text reports the count, with "rapport" for one and "rapporter"
                    // for more.
                    TMCStatusMessageHandler.SetStatusMessage(string.Concat(new object[]
                    {
                        "Fandt ",
                        this.ctrl.comboBoxReports.Items.Count,
                        " rapport i folderen ",
                        info.FullName,
                        "."
                    }));
                }
                else
                {
                    TMCStatusMessageHandler.SetStatusMessage(string.Concat(new object[]
                    {
                        "Fandt ",
                        this.ctrl.comboBoxReports.Items.Count,
                        " rapporter i folderen ",
                        info.FullName,
                        "."
                    }));
                }
            }
            else
            {
                // A missing folder is handled like an empty one: placeholder text and a disabled
                // combo.
                TMCStatusMessageHandler.SetStatusMessage("Folderen " + info.FullName + " findes ikke.");
                this.ctrl.comboBoxReports.Items.Add("Rapport folder mangler.");
                this.ctrl.comboBoxReports.Enabled = false;
            }

            // The first entry is always selected when one exists, and the description label is set
            // here because the change handler is not attached yet.
            if (ctrl.comboBoxReports.Items.Count > 0)
            {
                ctrl.comboBoxReports.SelectedIndex = 0;
                // The "as" cast yields null for a placeholder string, which leaves the description
                // empty.
                Report selectedReport = ctrl.comboBoxReports.SelectedItem as Report;
                ctrl.labelReportDescription.Text = selectedReport != null ? selectedReport.Description : "";
            }
            else
            {
                ctrl.labelReportDescription.Text = "";
            }
        }

        /// <summary>
        /// Reads report metadata from an XML file in the report folder.
        /// </summary>
        private static ReportDetails LoadReportDetailsFromXmlFile()
        {
            DirectoryInfo directory = new DirectoryInfo(PrintHelper.ReportChildPath);

            // A missing folder gives the same result as a folder without XML files.
            FileInfo[] infos = directory.Exists ? directory.GetFiles("*.xml") : new FileInfo[0];

            ReportDetails details = new ReportDetails();

            if (infos.Length == 0)
            {
                log.Debug("No ReportDetails XML file found. Skipping feature.");
            }
            else
            {
                // Only the first XML file that GetFiles returns is read; any others are ignored.
                string filename = infos[0].FullName;

                details.Load(filename);
            }

            return details;
        }


        /// <summary>
        /// Clears the results and the status message whenever the watched inputs change.
        /// </summary>
        private void GuiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ctrl.listViewResult.Items.Clear();
            TMCStatusMessageHandler.Info("", false);
        }

        /// <summary>
        /// Enables the activity range only for reports whose stored procedure uses it, and turns
        /// Find off for those reports, so they are run only through Generate or Excel.
        /// </summary>
        private void ResolveEnableActivityCriteria()
        {
            var selectedReport = (Report)ctrl.comboBoxReports.SelectedItem;
            bool enable = UseActivityCriteria(selectedReport.StoredProcedure);

            ctrl.simpleDateTimePickerActivityIntervalFrom.Enabled = enable;
            ctrl.simpleDateTimePickerActivityIntervalTo.Enabled = enable;
            ctrl.buttonFind.Enabled = !enable;
        }

        /// <summary>
        /// An exact, case-sensitive match against the three procedure names; any other name, e.g.
        /// one with different casing, gives false.
        /// </summary>
        private bool UseActivityCriteria(string storedProcedureName)
        {
            // kun de stored-Proceduer som skal bruge Activity-criteria skal være med i listen.

            if (storedProcedureName == "ChildStatisticsFamilyHouse" ||
                storedProcedureName == "ChildStatisticsCollaborationActivityCount" || 
                storedProcedureName == "ChildStatisticsPlusStatus600"
                )
            {
                return true;
            }

            return false;
        }



    }
}
