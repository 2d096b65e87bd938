/*
 * Runs an address-file import on a BackgroundWorker. Execute hands the file path to DoWork, which
 * reads the file, passes its text to the upload manager's Import, and then polls CheckState until
 * the state is no longer "Opdaterer". Progress reports reach ProgressChanged subscribers, and on
 * completion ThreadDone receives either an exception or the final status object.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Text;
using System.Threading;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	public class MedComAddressImportThread
	{
		private readonly BackgroundWorker backgroundWorker;
        
		public MedComAddressImportThread()
		{
			this.backgroundWorker = new BackgroundWorker();
			this.backgroundWorker.WorkerReportsProgress = true;
			this.backgroundWorker.DoWork += new DoWorkEventHandler(this.Thread_DoWork);
			this.backgroundWorker.ProgressChanged += new ProgressChangedEventHandler(this.Thread_ProgressChanged);
			this.backgroundWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(this.Thread_RunWorkerCompleted);
		}

		public event MedComAddressImportDoneEventHandler ThreadDone;

		public event ProgressChangedEventHandler ProgressChanged;

		public void Execute(string filePath)
		{
			// RunWorkerAsync throws InvalidOperationException while the worker is still busy, so
			// Execute must not be called again until ThreadDone has fired.
			this.backgroundWorker.RunWorkerAsync(filePath);
		}

		private void Thread_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
			if (this.ThreadDone != null)
			{
				if (e.Error != null)
				{
					this.ThreadDone(this, new MedComAddressImportEventArgs(e.Error));
					return;
				}
				// A Result that is an Exception is reported through ThreadDone in the same way as
				// an exception thrown inside DoWork.
				Exception ex = e.Result as Exception;
				if (ex != null)
				{
					this.ThreadDone(this, new MedComAddressImportEventArgs(ex));
					return;
				}
				this.ThreadDone.Invoke(this, new MedComAddressImportEventArgs((MedcomAddressImportStatusDataObject)e.Result));
			}
		}

		private void Thread_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			if (this.ProgressChanged != null)
			{
				this.ProgressChanged(this, e);
			}
		}

		private void Thread_DoWork(object sender, DoWorkEventArgs e)
		{
			string path = e.Argument as string;
			MedComAddressUploadManager medComAddressUploadManager = new MedComAddressUploadManager();
			string fileContents = File.ReadAllText(path, Encoding.GetEncoding(1252));
			// Every report uses the same percentage, 20, so only the message text shows the change
			// of phase.
			this.backgroundWorker.ReportProgress(20, "Forbereder");
			MedcomAddressImportCommandOutputDataObject medcomAddressImportCommandOutputDataObject = medComAddressUploadManager.Import(new MedComAddressUploadDataObject
			{
				Data = fileContents
			});
			MedcomAddressImportStatusDataObject statusObject;
            
			// The loop body runs at least once, so after the two-second wait CheckState is called
			// even if Import has already finished.
			do
			{
				this.backgroundWorker.ReportProgress(20, "Opdaterer");
				Thread.Sleep(2000);
				statusObject = medComAddressUploadManager.CheckState(medcomAddressImportCommandOutputDataObject);
			}
			while (statusObject.State == "Opdaterer");
			e.Result = statusObject;
		}
	}
}
