/*
 * Prepares a statistics run and then finds the ids of patients whose journals changed in a month
 * or a period. SetupCybeTor sets the configuration statics, logs the user in, sets the Danish UI
 * culture and initialises the data manager factory and UIP system. The
 * getPatientsWithJournalChanges overloads then query DataManagerFactory.JournalEntryDataManager.
 * Progress goes through private helpers that only act when a monitor was supplied; each one
 * repaints the form after the monitor call.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using PrireRel.Configuration;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.CybeTor.Config;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using UserConfiguration = PrireRel.CybeTor.Config.UserConfiguration;

namespace PrireRel.CybeTor.StatisticCollector
{
public class StatisticCollectorEngine
{
    private static log4net.ILog log =
        (log4net.LogManager.GetLogger
         (MethodBase.GetCurrentMethod().DeclaringType));

    #region progress monitor

    private IProgressMonitor mon;
    private Form form;

    #endregion

    #region filter

    /// <summary>
    /// Only year and month are compared, so day and time are ignored. A status on the 1st and a run
    /// on the 28th of the same month match; the same month in different years does not.
    /// </summary>
    internal static bool InCurrentMonth(DateTime statusDate,DateTime runDate)
    {
      if (runDate.Year == statusDate.Year &&
          runDate.Month == statusDate.Month)
      {
        return true;
      }

      return false;
    }

    #endregion

    #region statusSorter

    /// <summary>
    /// Negating CompareTo sorts the newest Documented date first; only the Date part is used, so
    /// items from the same day compare equal.
    /// </summary>
    private class diagnoseStatusSorter :
      IComparer<PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem>
    {
      public int Compare(PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem x,
                         PrireRel.CybeTor.Journal.BM.Model.DiagnoseItem y)
      {
        return -1*x.Status.Documented.Date.CompareTo(y.Status.Documented.Date);
      }
    }

    private class interventionStatusSorter :
      IComparer<PrireRel.CybeTor.Journal.BM.Model.InterventionItem>
    {
      public int Compare(PrireRel.CybeTor.Journal.BM.Model.InterventionItem x,
                         PrireRel.CybeTor.Journal.BM.Model.InterventionItem y)
      {
        return -1 * x.Status.Documented.Date.CompareTo(y.Status.Documented.Date);
      }
    }

    #endregion

    public void SetupCybeTor(string user, string password)
    {
      updateStatus("Klargører forbindelse");

      Product.Name = Product.Names.LORVAFEN;
      log.Info("StatisticCollector startup!");
      log.Info("StatisticCollector version : " +
              System.Windows.Forms.Application.ProductVersion);
      updateStatus("Henter konfigurationsfil");
      ConfigurationManager confManager;
      try
      {
        // If the constructor throws, the error is logged, a message is shown and setup returns
        // before login; LoadConfiguration itself sits outside the try.
        confManager = new ConfigurationManager(System.Windows.Forms.
                                               Application.StartupPath,
                                               ConfigurationManager.
                                               ClientLanguage.da, "LORVAFEN - ",
                                               null);
      }
      catch (Exception e)
      {
        log.Error("Unable to open or load configuration", e);
        MessageBox.Show("Der er opstået en alvorlig fejl ved initialiseringen" +
                        " af konfigurationen, programmet afsluttes.",
                        "Critical");
        return;
      }
      confManager.LoadConfiguration();

      log.Info("Url=" + confManager.ServerURL);
      log.Info("Use binary=" + confManager.UseBinary);
      log.Info("Use compression=" + confManager.UseCompression);

      // The same manager instance fills all five static configuration slots.
      PrireRel.Configuration.Statics.TMCGeneralConfig = confManager;
      PrireRel.Configuration.Statics.TMCJournalConfig = confManager;
      PrireRel.Configuration.Statics.TMCPrinterConfig = confManager;
      PrireRel.Configuration.Statics.TMCServerConfig = confManager;
      PrireRel.Configuration.Statics.RenmenoCareApiConfig = confManager;
      string username = user;
      string userpassword = password;

      // The status shows only whether a password was given, never its text.
      updateStatus("Logger ind som '" + username +
                   "' password [" +
                   ((userpassword.Length > 0) ? "present" : "missing") + "]");

      // A fresh User is stored in the static slot before Login is called on it.
      PrireRel.Framework.Statics.TMCUser = new PrireRel.Framework.User();

      PrireRel.Framework.Statics.TMCUser.Login(username, userpassword);

      UserConfiguration config = new UserConfiguration();

      Thread.CurrentThread.CurrentUICulture =
        CultureInfo.CreateSpecificCulture("da-DK");

      PrireRel.Configuration.Statics.TMCServerConfig.BasicDataTimeout = 999999999;
      PrireRel.Configuration.Statics.TMCServerConfig.DataTimeout = 999999999;
      updateStatus("Initialiserer data system...");
      UtilityFunctions.SetupDataManagerFactory(true);

      // The linker is built from a UserConfiguration created after login.
      PrireRel.CybeTor.Framework.Statics.UIPLinker = new Linker(config);

      Main.InitUIPSystem();

      updateStatus("Klar");
    }

    /// <summary>
    /// When a monitor is given a form must be given too, because every helper calls form.Update
    /// after the monitor call.
    /// </summary>
    public StatisticCollectorEngine(Form form1, IProgressMonitor mon1)
	{
      mon = mon1;
      form = form1;
	}

    /// <summary>
    /// The form stays null, which is harmless because every helper checks mon first.
    /// </summary>
    public StatisticCollectorEngine()
	{
      mon = null;
    }

    /// <summary>
    /// form.Update repaints right away, so status text shows while long synchronous work blocks the
    /// message loop.
    /// </summary>
    private void updateStatus(string s)
    {
      if (mon != null)
      {
        mon.updateStatus(s);
        form.Update();
      }
    }

    private void stepMajor()
    {
      if (mon != null)
      {
        mon.stepMajor();
        form.Update();
      }
    }

    private void resetMinor(int count)
    {
      if (mon != null)
      {
        mon.resetMinor(count);
        form.Update();
      }
    }

    private void stepMinor()
    {
      if (mon != null)
      {
        mon.stepMinor();
        form.Update();
      }
    }

    public List<int> getPatientsWithJournalChanges(DateTime monthToRun)
    {
      resetMinor(1);

      updateStatus("Finder alle patienter med journalrettelser i " +
                   monthToRun.Month + "/" + monthToRun.Year);

      log.Info("Finder alle patienter med journalrettelser i " +
      monthToRun.Month + "/" + monthToRun.Year);
      // AddDays(-Day + 1) moves to the 1st of the month and keeps the time of day; for day 17 it
      // adds -16. The end is monthToRun itself, so the range ends at the given date, not at the
      // end of the month.
      return DataManagerFactory.JournalEntryDataManager
        .GetAllPatientsChanged(monthToRun.AddDays(-1*monthToRun.Day + 1),
                               monthToRun);
    }

    public List<int> getPatientsWithJournalChanges(DateTime startdate,
                                                   DateTime enddate)
    {
      resetMinor(1);

      updateStatus("Finder alle patienter med journalrettelser i perioden : " +
                   startdate + " til " +
                   enddate);

      log.Info("Finder alle patienter med journalrettelser i perioden : " +
               startdate + " til " + enddate);
      return
        DataManagerFactory.JournalEntryDataManager
        .GetAllPatientsChanged(startdate, enddate);
    }
}
}
