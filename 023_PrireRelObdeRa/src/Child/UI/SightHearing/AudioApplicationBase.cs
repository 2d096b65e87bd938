/*
 * Exchanges hearing measurement data with an external audio program through files. Application
 * settings supply the program path, the data file written for it and the input file it writes
 * back. Each operation first writes the data file from text built by the subclass. It then closes
 * any running instances whose process name matches AppName, and starts the program with the
 * subclass argument. A new measurement also deletes the previous input file and waits for the
 * program to exit before the subclass reads the results; showing existing entries does not wait
 * for the program.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Threading.Tasks;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    internal abstract class AudioApplicationBase
    {
		#region Constructor
		public AudioApplicationBase(ChildObject objChild)
		{
			this.ChildObject = objChild;

			SetAudioApplicationPaths();
		}

		/// <summary>
		/// Paths are read once, at construction. A missing key makes AppSettingsReader throw, and
		/// %VAR% tokens are expanded, so %TEMP%\a.xml becomes a path inside the user's temp folder.
		/// </summary>
		private void SetAudioApplicationPaths()
		{
			System.Configuration.AppSettingsReader asr = new System.Configuration.AppSettingsReader();
			this.AudioApplicationPath = Environment.ExpandEnvironmentVariables(((String)asr.GetValue("AudioApplicationProgramFilePath", typeof(String))));
			this.DataFilePath = Environment.ExpandEnvironmentVariables(((String)asr.GetValue("AudioApplicationDataFilePath", typeof(String))));
			this.InputDataFilePath = Environment.ExpandEnvironmentVariables(((String)asr.GetValue("AudioApplicationInputFilePath", typeof(String))));
		}

		#endregion

		#region Properties

		internal static log4net.ILog log;

		internal ChildObject ChildObject { get; private set; }
		internal String DataFilePath { get; private set; }
		internal String InputDataFilePath { get; private set; }
		internal String AudioApplicationPath { get; private set; }

		internal abstract String AppName { get; }
		internal abstract String AppArgument { get; }

		#endregion

		#region Public methods

		public async Task<PreSchoolHearingEntry[]> PerformNewMeasurement()
        {
			log.Debug("Perform new measurement for child " + this.ChildObject.FullName + " using the AudioApplication: " + AppName);

			CreateDataFile(GenerateXml(ChildObject));
			CloseExistingAudioApplicationProcesses();

			// Removing the old input file keeps CollectMeasurements from reading results left over
			// from an earlier run.
			if (File.Exists(this.InputDataFilePath)) File.Delete(this.InputDataFilePath);
			ProcessStartInfo psi = new ProcessStartInfo();
			psi.FileName = this.AudioApplicationPath;
			psi.Arguments = this.AppArgument;
			using (var process = await ProcessEx.StartAsync(psi))
			{
				bool running = false;
				// Repeats one-second waits until the call returns true, so a measurement session
				// of any length is awaited.
				do
				{
					running = await process.WaitForExitAsync(TimeSpan.FromSeconds(1));
				} while (!running);
				return CollectMeasurements();
			}
		}

		public void DisplayExistingMeasurements(PreSchoolHearingEntry[] preSchoolHearingEntries)
		{
			log.Debug("Transferring " + (preSchoolHearingEntries != null ? preSchoolHearingEntries.Length : 0) + " preSchoolHearingEntries to the AudioApplication: " + AppName);

			CreateDataFile(GenerateXml(ChildObject, preSchoolHearingEntries));
			CloseExistingAudioApplicationProcesses();
			// The returned task is not awaited, so this method returns while the program is still
			// starting or open.
			StartAudioApplicationAsync(AppArgument);
		}

		internal virtual void CreateDataFile(String s)
		{
			// File.Delete does nothing when the file is absent, so the first run also works; the
			// new text fully replaces any old content.
			File.Delete(DataFilePath);
			StreamWriter sw = File.CreateText(this.DataFilePath);
			sw.Write(s);
			sw.Close();
		}

		#endregion

		#region Methods that must be implemented by subclasses

		/// <summary>
		/// In derived classes this method must return a string with the associated PreSchoolHearingEntry array in an appropriate file format.
		/// </summary>
		/// <param name="preSchoolHearingEntries"></param>
		/// <returns></returns>
		internal abstract String GenerateXml(ChildObject childObject, PreSchoolHearingEntry[] preSchoolHearingEntries = null);
		internal abstract PreSchoolHearingEntry[] CollectMeasurements();

		#endregion

		#region Private methods

		/// <summary>
		/// Each matching instance gets a close request and up to 500 ms to exit before it is
		/// killed. The result is true only when no process with that name remains.
		/// </summary>
		private Boolean CloseExistingAudioApplicationProcesses()
		{
			foreach (Process process in Process.GetProcessesByName(AppName))
			{
				process.CloseMainWindow();
				process.WaitForExit(500);
				if (!process.HasExited)
				{
					process.Kill();
				}
			}

			return Process.GetProcessesByName(AppName).Length == 0;
		}

		private async Task StartAudioApplicationAsync(string args)
		{
			ProcessStartInfo psi = new ProcessStartInfo();
			psi.FileName = this.AudioApplicationPath;
			psi.Arguments = args;
			using (var process = await ProcessEx.StartAsync(psi))
			{
				bool running;
				do
				{
					running = await process.WaitForExitAsync(TimeSpan.FromSeconds(1));
				} while (!running);
			}
		}

		#endregion
	}
}
