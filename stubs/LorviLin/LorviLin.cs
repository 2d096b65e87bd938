// Stand-in for the LorviLin statistics engine component that 031's FormStatisticsMain runs:
// an engine with no statistic definitions installed. Each requested report is reported as failed
// through ExceptionOccured, and WorkCompleted is raised when all have been gone through. The run
// happens on a background thread, as the form expects (it marshals the events to its own thread).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Threading;

namespace LorviLin
{
    public class LorviLin : Component
    {
        public event ProgressChangedEventHandler ProgressChanged;
        public event RunWorkerCompletedEventHandler WorkCompleted;
        public event ExceptionOccuredEventHandler ExceptionOccured;

        public void Execute(List<string> reportKeys)
        {
            List<string> reports = new List<string>(reportKeys);
            Thread worker = new Thread(() => Run(reports));
            worker.IsBackground = true;
            worker.Start();
        }

        private void Run(List<string> reports)
        {
            foreach (string report in reports)
            {
                ProgressChanged?.Invoke(this, new ProgressChangedEventArgs(report, "Fejlet"));
                ExceptionOccured?.Invoke(this, new ExceptionOccuredEventArgs(
                    new StatisticsConfigReadException("Ingen statistikdefinition fundet for rapporten " + report)));
            }
            WorkCompleted?.Invoke(this, new RunWorkerCompletedEventArgs());
        }
    }
}
