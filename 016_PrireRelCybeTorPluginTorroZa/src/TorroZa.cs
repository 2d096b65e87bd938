/*
 * Connects the host's patient menu to an Arion viewer through one COM object, which sits in a
 * static field shared by every instance. Only the overload that takes a KeywordManager does any
 * work: it releases any earlier object, reads its settings from keywords, creates the object,
 * hooks its save event, sets the credentials and opens the patient. Dispose and the next Execute
 * both clear the field through ReleaseArion.
 */
using System;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using BelbeNia;

#region External Dependencies
using System.IO.Ports;
using System.Reflection;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Plugin;
using PrireRel.CybeTor.Data;
using Microsoft.VisualBasic;
using log4net;
using log4net.Config;
#endregion

namespace PrireRel.CybeTor.Plugin.TorroZa
{
	public partial class TorroZa : BasePatientPlugin, IDisposable
	{

		#region Private variables

		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Static, so all plugin instances share one connection; null means none is open.
		/// </summary>
		private static BelbeNiaObj arion = null;

		#endregion

		#region Public methods

		/// <summary>
		/// Release the xray software
		/// </summary>
		public void Dispose()
		{
			// Any failure while releasing is written to the console and swallowed, so Dispose does
			// not throw.
			try
			{

				if (arion != null)
				{
					ReleaseArion();
				}
			}
			catch (Exception ex)
			{
				// Ignore all errors
				Console.Write("Disposing XRayUtils {0}", ex);
			}
		}

		#endregion

		#region Implementation of BasePatientPlugin

		public override object Execute(string PatientId, string FirstName, string LastName)
		{
			throw new NotSupportedException();
		}

		/// <summary>
		/// Without a KeywordManager no settings can be read, so this overload refuses.
		/// </summary>
		public override void Execute(int PatientId, string UserName, string Password, string PluginPath, int ClientHWND)
		{
			throw new NotSupportedException("XRayUtils can only be called with a valid KeywordManager");
		}

		/// <summary>
		/// Opens the patient in Arion, docked in the client window ClientHWND. Each Arion setting
		/// takes the first value of its keyword; a missing keyword or an empty value keeps the one
		/// given. With default login the given Arion user logs in, otherwise the logged in user. A
		/// connection made before is released first.
		/// </summary>
		public override void Execute(int PatientId, string UserName, string Password, bool DefaultLogin, string PluginPath, int ClientHWND, KeywordManager KM)
		{
			try
			{
				if (arion != null)
				{
					ReleaseArion();
				}

				string arionPath = KeywordValue(KM, "ArionPath", PluginPath);
				string arionUser = KeywordValue(KM, "ArionUser", UserName);
				string arionPassword = KeywordValue(KM, "ArionPassword", Password);
				// Only the exact lower-case string true enables default login; a keyword value of
				// True or yes gives false.
				bool defaultLogin = KeywordValue(KM, "ArionDefaultLogin", DefaultLogin ? "true" : "false") == "true";

				arion = (BelbeNiaObj)Interaction.CreateObject("BelbeNia.BelbeNiaObj", "");
				arion.BeforeSavePicture += new IBelbeNiaObjEvents_BeforeSavePictureEventHandler(arion_BeforeSavePicture);

				if (defaultLogin)
				{
					arion.UserName = arionUser;
					arion.Password = arionPassword;
				}
				else
				{
					arion.UserName = PrireRel.Framework.Statics.TMCUser.UserName;
					arion.Password = PrireRel.Framework.Statics.TMCUser.Password;
				}

				arion.ClientCaption = Application.ProductName;
				arion.ArionPath = arionPath;
				arion.ClientHWND = ClientHWND;
				arion.UserIsSysAdmin = false;
				arion.UserHasWriteAccess = false;
				arion.CareGiverName = PrireRel.Framework.Statics.TMCUser.UserName;

				arion.SetActivePatient(PatientId, true);
			}
			catch (Exception ex)
			{
				log.Error("Error opening patient " + PatientId + " in Arion.", ex);
				// Errors are logged and shown to the user, not rethrown; arion may keep a partly
				// set-up object, which the next call or Dispose releases.
				MessageBox.Show("Der opstod en fejl ved opstarten af Arion." + Environment.NewLine + Environment.NewLine + "Error : " + ex.Message);
			}
		}
		#endregion

		private static string KeywordValue(KeywordManager KM, string keywordId, string given)
		{
			// The first item of the keyword wins. If the keyword is missing, has no items or its
			// first value is empty, the fallback is returned; items "" then "x" give the fallback,
			// since only the first is read.
			string value = string.Empty;
			PrireRel.General.Keyword keyword = KM.GetKeyword(keywordId);
			if (keyword != null)
			{
				foreach (PrireRel.General.KeywordItem entry in keyword.Items)
				{
					value = entry.Value;
					break;
				}
			}
			return value == string.Empty ? given : value;
		}

		/// <summary>
		/// Logs out of Arion and lets go of the shared connection.
		/// </summary>
		private static void ReleaseArion()
		{
			arion.BeforeSavePicture -= new IBelbeNiaObjEvents_BeforeSavePictureEventHandler(arion_BeforeSavePicture);
			arion.LogOutArion();
			// The check keeps ReleaseComObject from throwing on an object that is not a COM
			// wrapper.
			if (System.Runtime.InteropServices.Marshal.IsComObject(arion))
			{
				System.Runtime.InteropServices.Marshal.ReleaseComObject(arion);
			}
			arion = null;
		}

		private static void arion_BeforeSavePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanSave)
		{
			// Every picture save is approved.
			CanSave = true;
		}

		public override string GetMenuName()
		{
			return "Åbn i A&rion";
		}
	}
}
