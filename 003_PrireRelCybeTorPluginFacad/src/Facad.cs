/*
 * Launches an external program for the patient chosen in a host application, passing the patient
 * id, first name, last name and a worklist folder on its command line. Execute reads the binary
 * path and the worklist folder from the app settings, checks that the binary exists, creates the
 * folder if it is missing, then starts the process without waiting for it. EscapeArgument quotes
 * and escapes each value. Any failure is logged with its inputs and shown in a message box, and
 * Execute returns null either way.
 */
using System;
using System.IO;
using System.Windows.Forms;
using System.Diagnostics;
using System.Text;
using log4net;
using System.Configuration;
using System.Reflection;


namespace PrireRel.CybeTor.Plugin.Facad
{
	public class Facad : BasePatientPlugin
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public override object Execute(string PatientId, string FirstName, string LastName)
		{
			log.Debug("Executing facad plugin");
			log.DebugFormat("patientid : {0}", PatientId);
			log.DebugFormat("FirstName : {0}", FirstName);
			log.DebugFormat("LastName : {0}", LastName);

			string exe = null;
			string args = null;
			string workListPath = null;

			try
			{

				exe = ConfigurationManager.AppSettings.Get("FacadPluginBinary");
				workListPath = ConfigurationManager.AppSettings.Get("FacadWorkListPath");

				// File.Exists returns false for a null path, so a missing setting also ends up
				// here.
				if (!File.Exists(exe))
				{
					throw new FileNotFoundException("File not found!", exe);
				}

				// A null worklist setting makes this constructor throw, and the catch below
				// reports it.
				var wlp = new DirectoryInfo(workListPath);

				if (!wlp.Exists)
				{
					// Try to create it
					log.Debug("Worklistpath not found, creating...");
					wlp.Create();
				}

				// Checked again after a refresh, as Create() does not update the cached Exists value.
				wlp.Refresh();
				if (!wlp.Exists)
				{
					// Still not found
					throw new DirectoryNotFoundException("Worklist path not found : " + workListPath + "!");
				}

				// Build the args string
				StringBuilder sb = new StringBuilder();
				// Each value is wrapped in quotes so that spaces survive, and EscapeArgument keeps
				// embedded quotes from closing the quotes early.
				sb.Append("-id \"");
				sb.Append(EscapeArgument(PatientId));
				sb.Append("\" -fn \"");
				sb.Append(EscapeArgument(FirstName));
				sb.Append("\" -ln \"");
				sb.Append(EscapeArgument(LastName));
				sb.Append("\" -wl \"");
				sb.Append(EscapeArgument(workListPath));
				sb.Append("\"");

				args = sb.ToString();
				
				log.Debug("FacadPluginBinary:" + exe);
				log.Debug("Facad workListPath:" + workListPath);
				log.Debug("Args:" + args);
				
				// The started process is not awaited, and its handle is discarded.
				Process.Start(exe, args);

				log.Debug("Done executing facad plugin");
			}
			catch (Exception ex)
			{
				// Log it

				log.Error("Error starting Facad plugin.", ex);
				log.ErrorFormat("patientid : {0}", PatientId);
				log.ErrorFormat("FirstName : {0}", FirstName);
				log.ErrorFormat("LastName : {0}", LastName);


				log.ErrorFormat("exe : {0}", exe);

				log.ErrorFormat("workListPath : {0}", workListPath);
				log.ErrorFormat("args : {0}", args);
				// Show it

				MessageBox.Show("Der opstod en fejl ved opstarten af Facad." + Environment.NewLine + "Check FacadPluginBinary og FacadWorkListPath i configurationsfilen." + Environment.NewLine + Environment.NewLine + "Error : " + ex.Message);
			}

			// Callers always get null, because errors are reported through the dialog instead of
			// being returned.
			return null;
		}

		// Escapes a value for use inside a double quoted command line argument
		private static string EscapeArgument(string value)
		{
			// A null value appends nothing, which leaves an empty quoted argument.
			if (string.IsNullOrEmpty(value))
			{
				return value;
			}

			StringBuilder sb = new StringBuilder();
			// Backslashes are literal unless they come before a quote. For example, a trailing
			// backslash in C:\wl\ becomes C:\wl\\, so the closing quote still ends the argument.
			int backslashes = 0;

			foreach (char ch in value)
			{
				// Backslashes are counted rather than written, because their escaping depends on
				// the next character.
				if (ch == '\\')
				{
					backslashes++;
					continue;
				}

				if (ch == '"')
				{
					// Example: a\"b gives one backslash before the quote, which is written as
					// three backslashes and a quote, a\\\"b, so the program reads it back as a\"b.
					sb.Append('\\', backslashes * 2 + 1);
					sb.Append('"');
				}
				else
				{
					sb.Append('\\', backslashes);
					sb.Append(ch);
				}

				backslashes = 0;
			}

			// Trailing backslashes precede the closing quote
			sb.Append('\\', backslashes * 2);

			return sb.ToString();
		}


		public override string GetMenuName()
		{
            // The ampersand marks F as the menu access key.
            return "Åbn i &Facad";
		}

    }

}
