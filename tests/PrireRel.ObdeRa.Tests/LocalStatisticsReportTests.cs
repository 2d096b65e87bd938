/*
 * Opens the local statistics screen F1503 through ModuleManager after loading the ObdeRa modules,
 * creates a child, then fills in the screen's person choice and a one-day birthday interval and
 * clicks generate. The report opens in a PrinterSelector form; the test takes the most recently
 * opened one and checks that the Content table of the report's data set lists the new child's CPR
 * number in hyphenated form.
 */
using System;
using System.Data;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using NUnit.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Print;

namespace PrireRel.ObdeRa.Tests
{
    /// <summary>
    /// Statistik > lokal statistik (F1503): its report "Rapport". Runs under Xvfb against the
    /// application-server stand-in (APPSERVER_URL names another address).
    /// </summary>
    [TestFixture, Apartment(ApartmentState.STA)]
    public class LocalStatisticsReportTests
    {
        [Test]
        public void TheReportHoldsTheChildBornInThePeriod()
        {
            ClientLogin.LoadConfiguration();
            ClientLogin.LogIn();
            PrireRel.Framework.ErrorHandler.Initialize();
            // The module assemblies must be loaded before CreateInstance can resolve the function
            // code F1503.
            PrireRel.Framework.ModuleManager.Load("PrireRel.ObdeRa*.dll");
            ChildObject child = ClientLogin.NewChild("080818", "Rikke", "Rapport");
            child = (ChildObject)DataManagerFactory.childDataManager.Create(child);

            // The screen is created by its function code rather than by type, as the client would
            // open it.
            BaseUIP uip = (BaseUIP)PrireRel.Framework.ModuleManager.CreateInstance("F1503");
            uip.startFunction();
            using (Form host = new Form())
            {
                // Hosting the control in a shown form gives its controls handles, so Controls.Find
                // reaches the combo box, pickers and button.
                host.Controls.Add(uip.MainControl);
                host.Show();
                ((ComboBox)host.Controls.Find("comboBoxPerson", true)[0]).SelectedIndex = 0;
                ((PrireRel.Controls.SimpleDateTimePicker)host.Controls.Find("simpleDateTimePickerBirthDayIntervalFrom", true)[0]).Value = new DateTime(2018, 8, 8);
                ((PrireRel.Controls.SimpleDateTimePicker)host.Controls.Find("simpleDateTimePickerBirthDayIntervalTo", true)[0]).Value = new DateTime(2018, 8, 8);
                ((IButtonControl)host.Controls.Find("buttonGenerate", true)[0]).PerformClick();
            }

            // Last takes the newest PrinterSelector in case earlier ones are still open; using
            // disposes it after the check.
            using (PrinterSelector shown = Application.OpenForms.OfType<PrinterSelector>().Last())
            {
                ReportDocument report = (ReportDocument)((CrystalDecisions.Windows.Forms.CrystalReportViewer)shown.Controls.Find("crystalReportViewerMain", true)[0]).ReportSource;
                // The first column of each Content row is compared with the CPR number carrying a
                // hyphen after its sixth digit.
                CollectionAssert.Contains(((DataSet)report.DataSource).Tables["Content"].Rows.Cast<DataRow>().Select(r => r[0]), child.Cpr.Insert(6, "-"));
            }
        }
    }
}
