namespace PrireRel.ObdeRa.Framework
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;

    public abstract class BaseUIPThreaded : BaseUIP 
    {
        private BackgroundWorker bw;

        internal override void InternalInit()
        {
            // The control stays disabled until the loaded data is applied, so the user cannot act
            // on a half-filled screen.
            MainControl.Enabled = false;

            bw = new BackgroundWorker();

            bw.DoWork += bw_DoWork;
            bw.RunWorkerCompleted += bw_RunWorkerCompleted;
            bw.RunWorkerAsync();
        }

        // Succesfull or not the worker thread has finished...
        void bw_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // The handlers are detached and the worker disposed before DataReady, so an exception
            // there still leaves the worker released. Runs on the UI thread, since the worker was
            // started there.
            bw.DoWork -= bw_DoWork;
            bw.RunWorkerCompleted -= bw_RunWorkerCompleted;
            bw.Dispose();

            if (e.Error != null)
            {
                // Loading failed: DataReady is skipped and the control stays disabled.
                throw new InvalidOperationException("PrepareData failed.", e.Error);
            }

            DataReady();

            // Enabled is only restored after DataReady returns; if DataReady throws, the control
            // stays disabled.
            MainControl.Enabled = true;

            if (afterDataReady != null)
            {
                afterDataReady(this, null);
            }
        }

        // This is the worker thread:
        void bw_DoWork(object sender, DoWorkEventArgs e)
        {
            // Runs on a pool thread and must not touch controls. An exception here is captured in
            // e.Error, and DataReady is then not run.
            PrepareData();
        }

        // Code to be exectued, when the worker thread is finished...
        // The usecase from which the UIP launched is waiting until this worker thread is
        // finished - hence the Dataready() event must be written EFFICIENTLY...
        protected abstract void DataReady();

        // This method should access the central datamanagerfactory, and preload classes
        // which will then be ready for use in the subsequent DataReady() step
        protected abstract void PrepareData();

        protected event EventHandler afterDataReady;

    }
}
