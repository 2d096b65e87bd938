using System;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using BelbeNia;

#region External Dependencies
using System.IO.Ports;
using System.Reflection;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Plugin;
using log4net;
using log4net.Config;
#endregion

namespace PrireRel.CybeTor.Plugin.TorroZa
{
	public partial class TorroZa : BasePatientPlugin, IDisposable
	{

		#region Private variables

		/// <summary>
		/// Logger is keyed to the declaring type, so log output for this plug-in is grouped under
		/// this class name.
		/// </summary>
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Static, so one imaging connection is shared by every instance; disposing any instance
		/// releases it for all.
		/// </summary>
		private static BelbeNiaObj arion = null;

		#endregion

		#region Public methods

		/// <summary>
		/// Release the xray software
		/// </summary>
		public void Dispose()
		{
			try
			{

				// Skips release when no connection was ever made, so Dispose is harmless on an
				// unused plug-in.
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

		public override void Execute(int PatientId, string UserName, string Password, string PluginPath, int ClientHWND)
		{
			throw new NotSupportedException("XRayUtils can only be called with a valid KeywordManager");
		}
		#endregion

		private static void arion_BeforeSavePicture(int PatientNr, int PictureNr, string PictureName, ref bool CanSave)
		{
			// Every picture save is allowed; no patient or picture check is made here.
			CanSave = true;
		}

		public override string GetMenuName()
		{
			return "Åbn i A&rion";
		}
	}
}
