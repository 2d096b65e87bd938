/*
 * Starts an external program for one patient, passing the patient id, first name and last name as
 * quoted -D options, plus a per-patient file path under a configured storage folder. Execute reads
 * both paths from app settings, checks that the program exists, creates the storage folder if it
 * is missing, then starts the process and logs the access. Any failure inside the try block is
 * logged with every input and shown to the user in a message box, and the method returns null.
 */
using System;
using System.Configuration;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using PrireRel.Data.PropertyAttributes;
using PrireRel.Framework;
using GenericAttribute = PrireRel.Data.PropertyAttributes.GenericAttribute;

namespace PrireRel.CybeTor.Plugin.Tiops
{
    public class Tiops : BasePatientPlugin
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		private static string ConfigNameExe = "TiopsBinary";
		private static string ConfigNameStoragePath = "TiopsStoragePath";
		
		public override object Execute(string PatientId, string FirstName, string LastName)
		{
			// The normalized id is the one used in the log, the access attribute and the file
			// name.
			PatientId = Formatter.MassageCPRString(PatientId);
			string exe = "";
			string storagePath = "";
			string args = "";
			
			log.DebugFormat("Executing Tiops plugin for patientid: {0}, firstname: {1}, lastname: {2}", PatientId, FirstName, LastName);
			GenericAttribute[] Attributes = new GenericAttribute[] { new GenericAttribute("PatientId", PatientId) };
			Process p = null;
			
			try
			{
				exe = ConfigurationManager.AppSettings.Get(ConfigNameExe);
				storagePath = ConfigurationManager.AppSettings.Get(ConfigNameStoragePath);
				// The arguments are built before the checks so that the error log can show them.
				// For example, storage "C:\data" and id "123" give the last argument
				// "C:\data\123.t4xd".
				args = string.Format(" -DCPR={0} -DFirstName={1} -DLastName={2} {3}", QuoteArgument(PatientId), QuoteArgument(FirstName), QuoteArgument(LastName), QuoteArgument(storagePath + "\\" + PatientId + ".t4xd"));
				
				if (!File.Exists(exe))
				{
					throw new System.IO.FileNotFoundException("File not found!", exe);
				}
				
				var sp = new DirectoryInfo(storagePath);
				if (!sp.Exists) { log.Debug("Storage path not found, creating..."); sp.Create(); }
				// Checked again after a refresh, as Create does not update the cached Exists value.
				sp.Refresh();
				if (!sp.Exists)
				{
					throw new System.IO.DirectoryNotFoundException("Storage path not found : " + storagePath + "!");
				}
				
				log.Debug("TiopsPluginBinary:" + exe);
				log.Debug("Tiops Args:" + args);
				
				p = Process.Start(exe, args);
				
				log.Debug("Done executing Tiops plugin");
				LogClientPluginAccess(0, Attributes);
			}
			catch (Exception e)
			{
				// p is still null here unless the failure came after Process.Start returned.
				LogClientPluginAccess(p, Attributes);
				log.Error("Error starting Tiops plugin.", e);
				log.ErrorFormat("patientid : {0}", PatientId);
				log.ErrorFormat("FirstName : {0}", FirstName);
				log.ErrorFormat("LastName : {0}", LastName);
				log.ErrorFormat("exe : {0}", exe);
				log.ErrorFormat("storagePath: {0}", storagePath);
				log.ErrorFormat("args : {0}", args);
				MessageBox.Show("Der opstod en fejl ved opstarten af Tiops." + Environment.NewLine + "Check TiopsBinary TiopsStoragePath i configurationsfilen." + Environment.NewLine + Environment.NewLine + "Error : " + e.Message);
			}
			
			return null;
		}
		
		private static string QuoteArgument(string value)
		{
			// Embedded double quotes are dropped, so a"b becomes "ab" and cannot end the quoted
			// argument early.
			value = (value ?? "").Replace("\"", "");
			// A trailing backslash would escape the closing quote, so "C:\dir\" is passed as
			// "C:\dir".
			return "\"" + value.TrimEnd('\\') + "\"";
		}
		
		public override string GetMenuName()
		{
			return "Åbn i &Tiops";
		}
			
	}
}
