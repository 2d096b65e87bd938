/*
 * Starts the Windows Forms application, builds the main form from the command-line arguments, runs
 * its message loop, and returns 0 once it closes.
 */
using System;
using System.Reflection;
using System.Windows.Forms;

namespace PrireRel.CybeTor.StatisticCollector
{
static class Program
{
    private static log4net.ILog log =
        (log4net.LogManager.GetLogger
         (MethodBase.GetCurrentMethod().DeclaringType));

    [STAThread]
    static int Main(string[] args)
    {
      Application.EnableVisualStyles();
      Application.SetCompatibleTextRenderingDefault(false);
      StatisticCollectorMainForm main = new StatisticCollectorMainForm(args);
      Application.Run(main);
      return 0;
    }
}
}
