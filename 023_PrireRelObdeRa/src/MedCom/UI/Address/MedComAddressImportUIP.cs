/*
 * Runs the address import screen. The user picks a file, starts an import on a
 * MedComAddressImportThread, and sees progress and the final counts in the control's labels. The
 * start button stays disabled until a file is chosen. It turns itself off on each run, so every
 * new import needs a fresh file selection. Cancel ends the function with a Canceled status.
 */
using PrireRel.ObdeRa.Framework;
using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.IO;


namespace PrireRel.ObdeRa.MedCom.UI.Address
{
	/// <summary>
	/// Summary description for MedComAddressImportUIP.
	/// </summary>
	public class MedComAddressImportUIP : BaseUIP
	{

		MedComAddressImportControl ctrl;
		private string selectedFile;

		public MedComAddressImportUIP() : base()
		{
			this.FunctionID = "F80041";
			this.FunctionName = "ImportAddress";
		}

		public override void startFunction()
		{
			startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			// Creates a new control and wires its buttons on every start, so handlers attach to
			// that fresh instance only.
			ctrl = new MedComAddressImportControl();
			MainControl = ctrl;

			ctrl.buttonCancel.Click += ButtonCancel_Click;
			ctrl.buttonSelectFile.Click += ButtonSelect_Click;
			ctrl.buttonStart.Click += ButtonStart_Click;

			ctrl.Enabled = true;
			ctrl.buttonStart.Enabled = false;
		}

		/// <summary>
		/// Disables start before running, so the same file cannot be started twice. Nothing
		/// re-enables it when the thread finishes.
		/// </summary>
		private void ButtonStart_Click(object sender, EventArgs e)
		{
			ctrl.buttonStart.Enabled = false;

			var importThread = new MedComAddressImportThread();
			importThread.ProgressChanged += MedComAddressImportThread_ProgressChanged;
			importThread.ThreadDone += MedComAddressImportThread_ThreadDone;
			importThread.Execute(selectedFile);
		}

		/// <summary>
		/// A null Result means the import failed. The status label then shows a failure message,
		/// and the count labels keep their "-" placeholders.
		/// </summary>
		private void MedComAddressImportThread_ThreadDone(object sender, MedComAddressImportEventArgs e)
		{
			if (e.Result == null)
			{
				ctrl.labelStatusValue.Text = "Importen fejlede";
				return;
			}
			ctrl.labelStatusValue.Text = e.Result.State;
			ctrl.labelCreatedValue.Text = e.Result.Created.ToString();
			ctrl.labelRemovedValue.Text = e.Result.Removed.ToString();
			ctrl.labelUpdatedValue.Text = e.Result.Updated.ToString();
			ctrl.labelSkippedValue.Text = e.Result.Skipped.ToString();
		}

		private void MedComAddressImportThread_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			ctrl.labelStatusValue.Text = e.UserState as string;
		}

		private void ButtonCancel_Click(object sender, EventArgs e)
		{
			FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
			args.CompletionStatus = enumFunctionCompletionStatus.Canceled;

			OnFunctionCompletion(this, args);
		}

		/// <summary>
		/// Clears earlier results first. Although Multiselect is on, only dialog.FileName is kept,
		/// which is the first selected file. Start is enabled only when the dialog returns OK.
		/// </summary>
		private void ButtonSelect_Click(object sender, EventArgs e)
		{
			ResetControl();

			OpenFileDialog dialog = new OpenFileDialog();
			dialog.CheckFileExists = true;
			dialog.CheckPathExists = true;
			dialog.Filter = "Csv (*.csv)|*.csv|Alle Filer (*.*)|*.*";
			dialog.FilterIndex = 0;
			dialog.Multiselect = true;
			dialog.Title = "Vælg importfiler";
			dialog.ValidateNames = true;

			ctrl.buttonStart.Enabled = dialog.ShowDialog(ctrl) == DialogResult.OK;
			if (ctrl.buttonStart.Enabled)
			{
				selectedFile = dialog.FileName;
				ctrl.labelSelectedFileName.Text = System.IO.Path.GetFileName(selectedFile);
			}
		}

		/// <summary>
		/// Sets every result label to "-" and disables start. The selected-file path itself is left
		/// unchanged until a new choice succeeds.
		/// </summary>
		private void ResetControl()
		{
			ctrl.labelStatusValue.Text = "-";
			ctrl.labelCreatedValue.Text = "-";
			ctrl.labelRemovedValue.Text = "-";
			ctrl.labelSelectedFileName.Text = "-";
			ctrl.labelSkippedValue.Text = "-";
			ctrl.labelUpdatedValue.Text = "-";
			ctrl.buttonStart.Enabled = false;
		}
	}
}
