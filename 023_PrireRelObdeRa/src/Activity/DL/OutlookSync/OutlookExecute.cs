/*
 * Runs an Outlook synchronization on demand and forwards its progress to listeners. StartBulkSync
 * first checks that syncing is enabled, that the configured default activity type exists and that
 * the settings belong to the current user. If a check fails it warns with a message box and
 * returns false. Otherwise it flags the shared OutlookSync as bulk-running, opens the connection,
 * syncs Outlook appointments and then ObdeRa appointments, and closes the connection unless a live
 * sync holds it. Progress events pass through ProgessChanged during the run.
 */
using System;
using System.Windows.Forms;
using log4net;
using PrireRel.Data;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using static PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Activity.DL.OutlookSync
{
    /// <summary>
    /// Summary description for OutlookExecute.
    /// </summary>
    public class OutlookExecute {

        // Define the static logger for the class
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private OutlookConfig configuration;
        private OutlookSync outlookSync;
        public DateTime timeElapsed;

        public OutlookExecute(ActivityDataManager activityDataManager)
        {
            configuration = (OutlookConfig) ConfigFactory.configuration(OutlookConfig.ConfigID);
            outlookSync = new OutlookSync(activityDataManager);
        }

        public virtual event OutlookExecuteSyncEventHandler ProgessChanged;
        protected virtual void OnProgressChanged(OutlookExecuteSyncEventArgs e) {
            if (ProgessChanged != null) ProgessChanged(this, e);
        }

        /// <summary>
        /// Live sync currently performs a full bulk run and discards its result.
        /// </summary>
        public void StartLiveSync() {
            StartBulkSync();
        }

        public bool StartBulkSync() {
            if (configuration.pEnableOutlookSync) {
              // The default sync type is looked up by its string form, and a missing type stops
              // the run before Outlook is touched.
              if (DataManagerFactory.activityTypeDataManager.GetObjectByID(configuration.pDefaultSyncType.ToString()) == null) {
                    MessageBox.Show("Du kan ikke synkronisere med Outlook. De nuværende Outlook indtillinger peger på en aktivtets type der ikke findes i systemet.", "Synkronisering", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return false;
                }
                // START - Can we sync with Outlook ???
                if (!String.Equals(configuration.pUsername, TMCUser.UserName, StringComparison.CurrentCultureIgnoreCase)) {
                    // Settings saved for another user block the sync, and the name comparison
                    // ignores case.
                    MessageBox.Show("Du kan ikke synkronisere med Outlook. De nuværende Outlook indtillinger tilhører '" + configuration.pUsername + "'. Se under Fil/Indstillinger/Outlook Synk.", "Synkronisering", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return false;
                }
                // END

                log.Info("Bulk synchronization started...");
                // Start Bulk
                outlookSync.BulkSyncRunning = true;
                // The finally block clears the running flag even if syncing throws.
                try {
                    SyncAppointments();
                } finally {
                    outlookSync.BulkSyncRunning = false;
                }
                // Show elapsed time
                TimeSpan elapsed = DateTime.Now - outlookSync.SyncStartDateTime;
                // The span's ticks become a time of day, so 90 seconds elapsed formats as
                // 00:01:30.
                timeElapsed = new DateTime(elapsed.Ticks);
                log.Info("Bulk synchronization all done (Total time: " + timeElapsed.ToString("HH:mm:ss") + ").");
                // Success means the connection opened and no live sync is running.
                if (!outlookSync.LiveSyncRunning && outlookSync.OpenConnectionSuccess) return true;
            }
            return false;
        }

        private void SyncAppointments() {
            if (log.IsDebugEnabled) log.Debug("SyncAppointments");

            // The handler is detached in the finally block below, and removing it with a new
            // delegate works because delegates compare by target and method.
            outlookSync.oApptChanged += new OutlookBulkSyncEventHandler(os_oApptChanged);
            // Make a ref. to Outlook. We need this ref. in all methods!!! 
            try {
                // Connection errors are logged and shown instead of propagating, and the sync
                // steps below are gated on OpenConnectionSuccess.
                outlookSync.OpenOutlookConnection();
                outlookSync.OpenConnectionSuccess = true;
            } catch (Exception ex) {
                log.Error(ex.Message, ex);
                MessageBox.Show("Synkroniseringen kunne ikke gennemføres. Der kunne ikke oprettes forbindelse til Microsoft Exchange Serveren/Outlook.", "Synkronisering", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            try {
            if (outlookSync.OpenConnectionSuccess) {
              outlookSync.SyncOutlookAppointments();
              outlookSync.SyncObdeRaAppointments();
            }
            } finally {
            outlookSync.oApptChanged -= new OutlookBulkSyncEventHandler(os_oApptChanged);
            // Close Outlook connection when Bulk sync is done
            if (!outlookSync.LiveSyncRunning) outlookSync.CloseOutlookConnection();
            }
        }

        private void os_oApptChanged(object sender, OutlookBulkSyncEventArgs e) {
            OnProgressChanged(new OutlookExecuteSyncEventArgs(e.ProgressStatus, e.ItemsProcessed));
        }
    }
}
