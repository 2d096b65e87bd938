/*
 * Drives a healthcare statistics screen. It fills local area, district and person combo boxes,
 * each with an "Alle" entry first, and sets a default birthday range. When Generate is clicked, it
 * collects the selected filters, builds a report data set and launches a report function inside
 * the control's report panel. When Excel is clicked, it exports the same statistics using report
 * details read from an XML file, or built-in defaults if none are found. startFunction must run
 * first, because it creates ctrl and attaches every handler that the other methods depend on.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Data.Filters;
using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Child.BM.Statistics;
using PrireRel.ObdeRa.Child.BM.ChildStatistic;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.ObdeRa.Print.DataSets;

namespace PrireRel.ObdeRa.Statistics.UI.HealthcareStatistics
{
    /// <summary>
    /// Presenter for the screen: it owns the HealthcareStatisticsControl, fills its inputs, and
    /// reacts to its buttons and to changes of local area.
    /// </summary>
    internal class HealthcareStatisticsUIP : BaseUIP
    {
        /// <summary>
        /// One logger shared by all instances, named after this class.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        private HealthcareStatisticsControl ctrl;

        private GeneralConfig config;

        /// <summary>
        /// Set after the first report launch and never cleared, so every later Generate first
        /// closes the report task stored in reportTaskId.
        /// </summary>
        private bool reportOpenedFirstTime;
        private Guid reportTaskId;

        public HealthcareStatisticsUIP()
        {
            FunctionID = "F1504";
            FunctionName = "Sundhedsstyrelsen";
        }

        public override void startFunction()
        {
            startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // The configuration is read on each start and supplies the default local area and the
            // default chair used below.
            config = (GeneralConfig) ConfigFactory.configuration(GeneralConfig.ConfigID);
            ctrl = new HealthcareStatisticsControl();

            MainControl = ctrl;

            //fill comboboxes...
            DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true))
                .Populate(ctrl.comboBoxLocalArea, "Name", "Alle");
            // Index 0 is the "Alle" entry added by Populate, so falling back to index 0 means no
            // local area filter. The configured default is used only if it is among the active
            // local areas.
            if (config.DefaultLocalAreaId != null)
            {
                if (ctrl.comboBoxLocalArea.ContainsValue( config.DefaultLocalAreaId.Value.ToString()))
                {
                    // On a nullable that has a value, ToString gives the same text as
                    // Value.ToString(), so this matches the ContainsValue check above.
                    ctrl.comboBoxLocalArea.SelectedValue = config.DefaultLocalAreaId.ToString();
                }
                else
                {
                    ctrl.comboBoxLocalArea.SelectedIndex = 0;
                }
            }
            else
            {
                ctrl.comboBoxLocalArea.SelectedIndex = 0;

            }

            IEnumerable<DistrictObject> districts;
            // With "Alle" selected, every active district is offered; otherwise only the selected
            // area's active districts are offered.
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
                districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToArray<DistrictObject>();
            else
                districts = ((LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem).ActiveDistricts(DataManagerFactory.districtDataManager);

            DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, districts, "Name", "Alle");
            // There is no else branch, so an unknown default chair leaves the district box at
            // whatever Populate selected.
            if (config.DefaultChairId != null)
            {
                if (ctrl.comboBoxDistrict.ContainsValue( config.DefaultChairId.Value.ToString()))
                {
                    ctrl.comboBoxDistrict.SelectedValue = config.DefaultChairId.Value.ToString();
                }
            }

            IEnumerable<PersonObject> persons = null;
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
                persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<PersonObject>();
            else
                persons = ((LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem).ActivePersons(DataManagerFactory.personDataManager);

            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxPerson, persons, "Name", "Alle");


            // The logged-in user's own person entry is preselected when it is in the list;
            // otherwise "Alle" is selected.
            if (ctrl.comboBoxPerson.ContainsValue(PrireRel.Framework.Statics.TMCUser.UserId.ToString()))
            {
                ctrl.comboBoxPerson.SelectedValue = PrireRel.Framework.Statics.TMCUser.UserId.ToString();
            }
            else
            {
                ctrl.comboBoxPerson.SelectedIndex = 0;
            }


            ctrl.textBoxMunicipalCode.Text = "";
            // Default range for a current year Y: From is 1 August of Y-1 at midnight, and To is
            // 31 July of Y at midnight. GetStatisticData later widens To to the end of that day.
            ctrl.simpleDateTimePickerFrom.DateTime = new DateTime(DateTime.Now.Year - 1, 8, 1, 0, 0, 0);
            ctrl.simpleDateTimePickerTo.DateTime = new DateTime(DateTime.Now.Year, 7, 31, 0, 0, 0);

            //atach event handler for GenerateButton_Click...
            ctrl.buttonGenerate.Click += new EventHandler(ButtonExecute_Click);

            ctrl.buttonExcel.Click += new System.EventHandler(ButtonExcel_Click);

            // This handler is attached only after the initial selections above, so setting
            // SelectedIndex during setup does not trigger a repopulation.
            ctrl.comboBoxLocalArea.SelectedIndexChanged += new System.EventHandler(ComboBoxLocalArea_SelectedIndexChanged);

            //...and show control.
            ctrl.Enabled = true;
            ctrl.comboBoxLocalArea.Focus();
        }

        /// <summary>
        /// Rebuilds the district and person lists for the newly chosen local area, then keeps the
        /// earlier district and person choices wherever they still appear in the new lists.
        /// </summary>
        void ComboBoxLocalArea_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // The old values are captured before Populate replaces the items, because Populate
            // resets the selection.
            var district = ctrl.comboBoxDistrict.SelectedValue;
            var person = ctrl.comboBoxPerson.SelectedValue;
            IEnumerable<PersonObject> persons = null;
            IEnumerable<DistrictObject> districts;
            if (ctrl.comboBoxLocalArea.SelectedIndex == 0)
            {
                districts = DataManagerFactory.districtDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<DistrictObject>();
                persons = DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).ToList<PersonObject>();
            }
            else
            {
                var localArea = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                districts = localArea.ActiveDistricts(DataManagerFactory.districtDataManager);
                persons = (localArea).ActivePersons(DataManagerFactory.personDataManager);
            }

            DataManagerFactory.districtDataManager.Populate(ctrl.comboBoxDistrict, districts, "Name", "Alle");
            DataManagerFactory.personDataManager.Populate(ctrl.comboBoxPerson, persons, "Name", "Alle");
            // A previous choice that is not in the new list is dropped, leaving the box at
            // Populate's default.
            if (district != null && ctrl.comboBoxDistrict.ContainsValue(district))
            {
                ctrl.comboBoxDistrict.SelectedValue = district;
            }
            if (person != null && ctrl.comboBoxPerson.ContainsValue(person))
            {
                ctrl.comboBoxPerson.SelectedValue = person;
            }
        }

        /// <summary>
        /// Builds a StatChildCriteriaObject from the same inputs as GetStatisticData. It then runs
        /// thirty stored procedures whose names are zero-padded to two digits; for example, counter
        /// 7 gives "sp_Healthcare07". It returns one result array per procedure, in that order.
        /// </summary>
        private IEnumerable<ChildStatisticResultObject[]> GetStatisticDataOld()
        {
            var res = new List<ChildStatisticResultObject[]>();
            var criteria = new StatChildCriteriaObject();

            //local area
            if (ctrl.comboBoxLocalArea.SelectedIndex != 0)
            {
                var lo = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                criteria.LocalArea = lo.ClinicId;
            }

            //district
            if (ctrl.comboBoxDistrict.SelectedIndex != 0)
            {
                var ch = (DistrictObject)ctrl.comboBoxDistrict.SelectedItem;
                criteria.District = ch.ChairId;
            }

            //healthcare person
            if (ctrl.comboBoxPerson.SelectedIndex != 0)
            {
                var selectedPerson = (PersonObject)ctrl.comboBoxPerson.SelectedItem;
                criteria.HealthcarePerson = selectedPerson.DentistId;
            }

            //date from
            if (!ctrl.simpleDateTimePickerFrom.Text.Equals(""))
            {
                // The From date is cut to midnight so that births on the first day are included.
                var localDateFrom = ctrl.simpleDateTimePickerFrom.Value;
                localDateFrom = new DateTime(localDateFrom.Year, localDateFrom.Month, localDateFrom.Day, 0, 0, 0, 0);
                criteria.BirthDayIntervalFrom = localDateFrom;
            }

            //date to
            if (!ctrl.simpleDateTimePickerTo.Text.Equals(""))
            {
                var localDateTo = ctrl.simpleDateTimePickerTo.Value;
                // The To date is pushed to 23:59:59.999 so that the whole last day is included.
                localDateTo = new DateTime(localDateTo.Year, localDateTo.Month, localDateTo.Day, 23, 59, 59, 999);
                criteria.BirthDayIntervalTo = localDateTo;
            }

            log.Debug("-------criteria generated -------");
            log.Debug("localarea : " + criteria.LocalArea);
            log.Debug("district : " + criteria.District);
            log.Debug("person: " + criteria.HealthcarePerson);
            log.Debug("date from: " + criteria.BirthDayIntervalFrom);
            log.Debug("date to: " + criteria.BirthDayIntervalTo);

            for (var counter = 1; counter <= 30; counter++)
            {
                res.Add(DataManagerFactory.childDataManager.GetChildStatistics(criteria, "sp_Healthcare" + counter.ToString("00")));
            }

            return res;
        }

        /// <summary>
        /// Turns the screen selections into nullable filter values and passes them to
        /// ChildStatisticBusinessManager. A null value means the combo box shows "Alle" or the date
        /// picker is empty.
        /// </summary>
        private ChildStatisticResult GetStatisticData()
        {

            int? localAreaID = null;
            int? districtID = null;
            int? personID = null;
            DateTime? birthdayFrom = null;
            DateTime? birthdayTo = null;

            //local area
            if (ctrl.comboBoxLocalArea.SelectedIndex != 0)
            {
                var lo = (LocalAreaObject)ctrl.comboBoxLocalArea.SelectedItem;
                // The local area filter uses the object's ClinicId, the district filter uses
                // ChairId and the person filter uses DentistId; these are the key values the
                // business manager receives.
                localAreaID = lo.ClinicId;
            }

            //district
            if (ctrl.comboBoxDistrict.SelectedIndex != 0)
            {
                var ch = (DistrictObject)ctrl.comboBoxDistrict.SelectedItem;
                districtID = ch.ChairId;
            }

            //healthcare person
            if (ctrl.comboBoxPerson.SelectedIndex != 0)
            {
                var selectedPerson = (PersonObject)ctrl.comboBoxPerson.SelectedItem;
                personID = selectedPerson.DentistId;
            }

            //date from
            if (!ctrl.simpleDateTimePickerFrom.Text.Equals(""))
            {
                // Reached only when the picker shows text; an empty picker leaves birthdayFrom
                // null, so the range has no lower bound.
                var localDateFrom = ctrl.simpleDateTimePickerFrom.Value;
                localDateFrom = new DateTime(localDateFrom.Year, localDateFrom.Month, localDateFrom.Day, 0, 0, 0, 0);
                birthdayFrom = localDateFrom;
            }

            //date to
            if (!ctrl.simpleDateTimePickerTo.Text.Equals(""))
            {
                var localDateTo = ctrl.simpleDateTimePickerTo.Value;
                localDateTo = new DateTime(localDateTo.Year, localDateTo.Month, localDateTo.Day, 23, 59, 59, 999);
                birthdayTo = localDateTo;
            }


            var data = ChildStatisticBusinessManager.GetChildStatisticResult(localAreaID, districtID, personID, birthdayFrom, birthdayTo);

            return data;

        }
        /// <summary>
        /// Fetches fresh statistics, fills a HealthcareStatisticDataSet with the data and with the
        /// criteria captions, and launches function "F1550" into panelReport. It remembers the new
        /// task so that the next click can close it.
        /// </summary>
        private void ButtonExecute_Click(object sender, EventArgs e)
        {
            if (reportOpenedFirstTime)
            {
                // Closes the previously launched report before a new one is shown in the same
                // panel.
                this.uipManager.FindUIP(reportTaskId).Close();
            }

            DataSet dataSet = new HealthcareStatisticDataSet();
            HealthcareStatisticDataSet.DataSetPopulate(GetStatisticData(), dataSet);
            // The captions come from the controls' display text, not from the filter values. The
            // date texts are passed through Formatter.MassageCPRString.
            HealthcareStatisticDataSet.DataSetPopulateCriteriaInfo(dataSet, 
                PrireRel.Framework.Formatter.MassageCPRString(ctrl.simpleDateTimePickerFrom.Text.ToString()),
                PrireRel.Framework.Formatter.MassageCPRString(ctrl.simpleDateTimePickerTo.Text.ToString()),
                ctrl.textBoxMunicipalCode.Text,
                ctrl.comboBoxLocalArea.Text,
                ctrl.comboBoxDistrict.Text,
                ctrl.comboBoxPerson.Text);

            LaunchFunctionEventAgrs lfea = new LaunchFunctionEventAgrs("F1550");
            lfea.ViewPort = ctrl.panelReport;
            lfea.FuncArgs["dataSet"] = dataSet;
            lfea.FuncArgs["reportFileName"] = HealthcareStatiscsReportFullFileName;

            base.OnFunctionLaunchRequest(this, lfea);
            // TaskID is read after OnFunctionLaunchRequest returns, so it holds the identifier of
            // the task that was just launched.
            reportTaskId = lfea.TaskID;
            reportOpenedFirstTime = true;
        }

        private string HealthcareStatiscsReportFullFileName
        {
            // Joined with a literal backslash, giving HealthcareReportPath followed by
            // "\HealthcareReport.rpt".
            get { return PrintHelper.HealthcareReportPath + "\\" + HealthcareStatisticsReportFileName; }
        }

        private string HealthcareStatisticsReportFileName 
        {
            get
            {
                return "HealthcareReport" + ".rpt";
            }
        }

        /// <summary>
        /// Reads only the first *.xml file in HealthcareReportPath and looks up the report entry
        /// for HealthcareStatisticsReportFileName. If there is no file or no matching entry, it
        /// falls back to CreateDefaultReport, so it never returns null. The parameter appears only
        /// in the log messages.
        /// </summary>
        private PrireRel.ObdeRa.Child.BM.Statistics.Report ResolveReportDetails(string healthcareStatisticsReportFileName)
        {
            PrireRel.ObdeRa.Child.BM.Statistics.Report r = null;
            string reportDetailsFile = "";

            var dir = new DirectoryInfo(PrintHelper.HealthcareReportPath);
            var detailsFiles = dir.GetFiles("*.xml");
            var reportDetails = new ReportDetails();
            if (detailsFiles.Length == 0)
            {
                log.DebugFormat("ReportDetails file for HealthcareStatiscs: {0} not found. Skipping feature.", reportDetailsFile);
            }
            else
            {
                reportDetailsFile = detailsFiles[0].FullName;
                log.DebugFormat("ReportDetails file for HealthcareStatiscs: {0} found.", reportDetailsFile);

                // ReportDetails.Load is not wrapped here, so any error it raises passes to the
                // Excel click handler.
                reportDetails.Load(reportDetailsFile);

                var foundReport = reportDetails.GetReportByFileName(HealthcareStatisticsReportFileName);
                if (foundReport != null)
                {
                    log.DebugFormat("Report information found for HealthcareStatiscsReport file {0} in detailsfile {1}.", healthcareStatisticsReportFileName, reportDetailsFile);
                    r = foundReport;
                }
                else
                {
                    log.DebugFormat("No report information found for HealthcareStatiscsReport file {0} in detailsfile {1}.", healthcareStatisticsReportFileName, reportDetailsFile);
                }
            }
            //If no ReportDetails file was found, or no Report information for the Report file in the ReportDetails file...
            //then use this information instead
            if (r == null)
            {
                log.Debug("Creating default report information");
                r = CreateDefaultReport();
            }

            log.DebugFormat("Actual report information used for HealthcareStatiscsReport file {0}.", healthcareStatisticsReportFileName);
            log.Debug("r.Name" + r.Name);
            log.Debug("r.FileName" + r.FileName);
            log.Debug("r.Description" + r.Description);
            log.Debug("r.StoredProcedure" + r.StoredProcedure);
            log.Debug("r.ExcelTemplateFileName" + r.ExcelTemplateFileName);

            return r;
        }

        /// <summary>
        /// These are the fallback report details; the Excel export uses the template name
        /// "HealthcareReport.xls".
        /// </summary>
        private Report CreateDefaultReport()
        {
            return new Report
            {
                Name = "Aktivitetsstatistik",
                FileName = HealthcareStatisticsReportFileName,
                Description = "",
                StoredProcedure = "",
                ExcelTemplateFileName = "HealthcareReport.xls"
            };
        }

        /// <summary>
        /// Queries the statistics again through GetStatisticData, so Generate does not need to run
        /// first. It passes the pickers' DateTime values rather than their text.
        /// </summary>
        private void ButtonExcel_Click(object sender, EventArgs e)
        {
            ExcelHelper.ExportHealthcareStatistics(ResolveReportDetails(HealthcareStatisticsReportFileName), GetStatisticData(), ctrl.comboBoxLocalArea.Text, ctrl.comboBoxDistrict.Text, ctrl.comboBoxPerson.Text, ctrl.textBoxMunicipalCode.Text, ctrl.simpleDateTimePickerFrom.Value, ctrl.simpleDateTimePickerTo.Value);
           
        }

    }
}
