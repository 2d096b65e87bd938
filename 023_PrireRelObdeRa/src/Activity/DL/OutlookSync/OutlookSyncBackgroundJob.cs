/*
 * Runs a periodic Outlook bulk sync on a BackgroundWorker and relays its progress to listeners and
 * the status bar. Reload cancels any running worker and, if sync and auto-start are enabled and
 * the default activity type exists, starts a new one. The worker loop wakes every 20 seconds and
 * runs StartBulkSync once 60 minutes have passed since the last run. Progress from OutlookExecute
 * goes through the static worker's ReportProgress to Worker_ProgressChanged, which raises the
 * static ProgressChanged event with a null sender.
 */
using System.ComponentModel;
using System;
using System.Threading;
using System.Windows.Forms;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using static PrireRel.ObdeRa.Framework.Statics;

namespace PrireRel.ObdeRa.Activity.DL.OutlookSync
{
    public class OutlookSyncBackgroundJob
    {
        /// <summary>
        /// Holds the most recently started worker; Reload replaces it, and
        /// OutlookExecute_ProgressChanged reports through it.
        /// </summary>
        static BackgroundWorker worker;

        private OutlookSyncBackgroundJob() { }

       /// <summary>
       /// With no argument, the stored Outlook configuration is loaded from ConfigFactory.
       /// </summary>
       public static void Reload(OutlookConfig configuration = null)
        {            
            configuration = configuration ?? (OutlookConfig)ConfigFactory.configuration(OutlookConfig.ConfigID);

            // CancelAsync only sets CancellationPending. The old loop sees it at its next check,
            // so it may sleep up to 20 seconds or finish a bulk sync first.
            worker?.CancelAsync();

            if (configuration.pEnableOutlookSync && configuration.pAutoStartLiveSync)
            {
                ActivityTypeObject _DefaultActivityType =  (ActivityTypeObject)DataManagerFactory.activityTypeDataManager.GetObjectByID(configuration.pDefaultSyncType.ToString());
                // The old worker has already been cancelled here, so a missing default activity
                // type leaves no sync running after the warning.
                if (_DefaultActivityType == null)
                {                    
                    MessageBox.Show("Du kan ikke synkronisere med Outlook. De nuværende Outlook indtillinger peger på en aktivtets type der ikke findes i systemet.", "Synkronisering", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                worker = new BackgroundWorker {
                    WorkerReportsProgress = true,
                    WorkerSupportsCancellation = true
                };
                
                worker.DoWork += Worker_DoWork;
                worker.ProgressChanged += Worker_ProgressChanged;
                worker.RunWorkerAsync();
            }

        }
        

        public static event OutlookExecuteSyncEventHandler ProgressChanged;

        protected static void OnProgressChanged(OutlookExecuteSyncEventArgs e)
        {
            if (ProgressChanged != null) {
                ProgressChanged(null, e);            
            }
        }

        /// <summary>
        /// BackgroundWorker raises this on the context captured by RunWorkerAsync. UserState is
        /// cast to int because every ReportProgress call here passes an int item count.
        /// </summary>
        static void Worker_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
           
                OnProgressChanged(new OutlookExecuteSyncEventArgs(e.ProgressPercentage, (int)e.UserState));                

            TMCStatusMessageHandler.Info(String.Format("Outlook: Synkroniserer {0}%  ({1})", e.ProgressPercentage, e.UserState));
        }   
        
        /// <summary>
        /// This local shadows the static field so that cancellation is checked on the worker that
        /// runs this loop.
        /// </summary>
        static void Worker_DoWork(object sender, DoWorkEventArgs e)
        {
            BackgroundWorker worker = sender as BackgroundWorker;

            // Starting from now means the first bulk sync runs only after about 60 minutes. For
            // example, with a start at 09:00 and checks every 20 seconds, the first sync is at
            // about 10:00.
            DateTime lastSync = DateTime.Now;

            while (!e.Cancel && !(worker?.CancellationPending ?? false))
            {
                OutlookExecute execute = new OutlookExecute((ActivityDataManager)DataManagerFactory.activityDataManager);

                if ((DateTime.Now - lastSync).TotalMinutes >= 60)
                {
                    lastSync = DateTime.Now;

                    execute.ProgessChanged += new OutlookExecuteSyncEventHandler(OutlookExecute_ProgressChanged);
                    // Announces a new run with 0% and zero items before StartBulkSync reports its
                    // own progress.
                    worker?.ReportProgress(0, 0);
                    execute.StartBulkSync();
                    // Removing the handler after the synchronous run keeps handlers from piling up
                    // on the execute object.
                    execute.ProgessChanged -= new OutlookExecuteSyncEventHandler(OutlookExecute_ProgressChanged);
                  
                    
                }

                Thread.Sleep(1000 * 20);
            }
        }

        /// <summary>
        /// Forwards the bulk-sync progress to the UI side.
        /// </summary>
        private static void OutlookExecute_ProgressChanged(object sender, OutlookExecuteSyncEventArgs e)
        {
            worker.ReportProgress(e.ProgressStatus, e.ItemsProcessed);
        }
       
    }    

    public class OutlookBulkSyncEventArgs : EventArgs
    {
        private int _ProgressStatus;
        private int _ItemsProcessed;

        public OutlookBulkSyncEventArgs(int ProgressStatus, int ItemsProcessed)
        {
            _ProgressStatus = ProgressStatus;
            // The item count is stored as given.
            _ItemsProcessed = ItemsProcessed;
        }

        public int ProgressStatus
        {
            get
            {
                return _ProgressStatus;
            }
        }

        public int ItemsProcessed
        {
            get
            {
                return _ItemsProcessed;
            }
        }

    }

    public class OutlookLiveSyncEventArgs : EventArgs
    {
        private static int _ItemStatus;

        public OutlookLiveSyncEventArgs()
        {
            _ItemStatus = ItemStatus;
        }

        public static int ItemStatus
        {
        get
            {
                return _ItemStatus;
            }
        }
    }

    public class OutlookExecuteSyncEventArgs : EventArgs
    {
        private int _ProgressStatus;
        private int _ItemsProcessed;

        public OutlookExecuteSyncEventArgs(int ProgressStatus, int ItemsProcessed)
        {
            _ProgressStatus = ProgressStatus;
            _ItemsProcessed = ItemsProcessed;
        }

        public int ProgressStatus
        {
            get
            {
                return _ProgressStatus;
            }
        }        

        public int ItemsProcessed
        {
            get
            {
                return _ItemsProcessed;
            }
        }

    }

}
