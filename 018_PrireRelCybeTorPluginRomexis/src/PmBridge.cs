/*
 * Wraps a native bridge library that drives an external application. The constructor looks up the
 * library's path in three registry locations in turn. LoadLibrary loads the library from that
 * path, and the Dx imports then start the application, maximize its window and select, insert or
 * update a patient. Callers must call LoadLibrary before any other method and FreeLibrary after
 * the last one. Each window or patient call stores the native return code in LastError_ and turns
 * an unexpected code into a PmBridgeException, adding a ParseError reason where the message
 * includes one.
 */
using System;
using System.IO;
using System.Text;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using System.Reflection;

using log4net;
using System.Windows.Forms;


namespace PrireRel.CybeTor.Plugin.Romexis
{
	/// <summary>
	/// Carries the user-facing text for a failure reported by the bridge wrapper, so callers can
	/// catch it apart from other exceptions.
	/// </summary>
	public class PmBridgeException : Exception 
	{
		public PmBridgeException(string msg) : base(msg) {}
	}

	public class PmBridge
	{
		private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		// Return codes for PMB functions.
		private enum ErrorCode 
		{
			/// <summary>
			/// The casts from the native Int16 result map by position, so 0 is PMB_OK, 3 is
			/// PMB_PATIENT_NOT_FOUND and 9 is PMB_DX_BUSY; reordering the members changes every
			/// mapping.
			/// </summary>
			PMB_OK,
			PMB_DX_NOT_RUNNING,
			PMB_LOGIN_FAILED,
			PMB_PATIENT_NOT_FOUND,			
			PMB_INSERT_FAILED, 
			PMB_UPDATE_FAILED, 
			PMB_DELETE_FAILED, 
			PMB_DELETE_NOT_ALLOWED,
			PMB_LOGIN_NOT_YET_OK, // return code for asynchronous login
			PMB_DX_BUSY           // DxResult.exe is busy
		};

		// ShowWindow's windows show commands		
		private enum WindowsShow 
		{ 
			/// <summary>
			/// These are the Win32 ShowWindow command numbers; Maximize is the only code that
			/// passes one of them, SW_SHOWMAXIMIZED (3).
			/// </summary>
			SW_HIDE = 0, 
			SW_SHOWNORMAL = 1, 
			SW_SHOWMINIMIZED = 2, 
			SW_SHOWMAXIMIZED = 3, 
			SW_SHOWNOACTIVATE = 4, 
			SW_RESTORE = 9, 
			SW_SHOWDEFAULT = 10, 
		};

		/// <summary>
		/// Holds the return code of the most recent Dx call that reports one; each such call
		/// overwrites it and it is read right after that call.
		/// </summary>
		private ErrorCode LastError_;

		/// <summary>
		/// The imports below name only the DLL file, so the library is loaded from the resolved
		/// full path first and those imports then bind to the module already in memory.
		/// </summary>
		[DllImport("kernel32")]
		static private extern IntPtr LoadLibrary(String lpLibFileName);

		// Used for freeing up the DLL again.
		[DllImport("kernel32")]
		static private extern int FreeLibrary(IntPtr hModule);

		// The following are PMB functions:

		// StartApp function
		[DllImport("PmBridge.dll", CharSet=CharSet.Auto)]
		static private extern UInt32 DxStart();

		// SetWindowPlacement function
		[DllImport("PmBridge.dll", CharSet=CharSet.Auto)]
		static private extern Int16 DxSetWindowPlacement(UInt32 uShowCmd);

		// SelectPatient function
		[DllImport("PmBridge.dll", CharSet=CharSet.Auto)]
		static private unsafe extern Int16 DxSelectPatient(IntPtr pszPatientID, out Int16 *pnImageCount);

		// InsertPatient function
		[DllImport("PmBridge.dll", CharSet=CharSet.Ansi)]
		static private extern Int16 DxInsertPatient(IntPtr pszPatientID, String pszFamilyName, String pszFirstName, IntPtr pszBirthDate, String pszDoctor);

		// UpdatePatient function
		[DllImport("PmBridge.dll", CharSet=CharSet.Ansi)]
		static private extern Int16 DxUpdatePatient(IntPtr pszPatientID, String pszFamilyName, String pszFirstName, IntPtr pszBirthDate, String pszDoctor);

		// DxGetDBStatus function
		[DllImport("PmBridge.dll", CharSet=CharSet.Auto)]
		static private extern Int16 DxGetDBStatus();

		/// <summary>
		/// Empty when no registry location yielded an existing file.
		/// </summary>
		public string LibraryPath
		{
			get { return LibraryPath_; }
		}

		// The handle to PmBridge.dll once it's loaded into memory.
		IntPtr Library_ = System.IntPtr.Zero;

		private string LibraryPath_ = "";

		public PmBridge()
		{
		    StringBuilder stringBuilderLog = new StringBuilder();

            // The three lookups run in order and ?? stops at the first non-null path, so a later
            // key is read only if every earlier one failed; all attempts write into one shared
            // summary.
            LibraryPath_ = (PmBridgePathRegistryResolver("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\App Paths\\Romexis", "Path", "\\PmBridge\\Program\\PmBridge.dll", stringBuilderLog) ??
						PmBridgePathRegistryResolver("SOFTWARE\\\\Microsoft\\\\Windows\\\\CurrentVersion\\\\App Paths\\\\Dimaxis.exe", "Path", "\\Program\\PmBridge.dll", stringBuilderLog) ??
						PmBridgePathRegistryResolver("SOFTWARE\\Planmeca\\Romexis", "Pmbridge", "\\Program\\PmBridge.dll", stringBuilderLog)) ?? "";
			// The summary is logged as a warning only when every lookup failed, and it then holds
			// the steps of all three attempts.
			if (LibraryPath_ == "")
			{
				log.Warn("Romexis PMBridge path resolve summary" + Environment.NewLine + stringBuilderLog);
			}
		}

	 	/// <summary>
	 	/// Builds the library path from a registry value under HKEY_LOCAL_MACHINE and returns null
	 	/// if the key, the value or the file is missing; a value of C:\App with append
	 	/// \Program\PmBridge.dll gives C:\App\Program\PmBridge.dll, returned only if that file
	 	/// exists.
	 	/// </summary>
	 	private string PmBridgePathRegistryResolver(string RegKey_, string value, string append, StringBuilder stringBuilderLog)
        {
            AppendSummary(stringBuilderLog, " ");
            AppendSummary(stringBuilderLog, "Registry key : " + RegKey_);
            AppendSummary(stringBuilderLog, "Registry value : " + value);
            AppendSummary(stringBuilderLog, "Append value : " + append);

            RegistryKey regKey = Registry.LocalMachine.OpenSubKey(RegKey_);
			if (regKey == null) { 
			    AppendSummary(stringBuilderLog, "Registry key not found in registry. (" + RegKey_ + ")");
                return null;
			}

			// The cast expects a string value; a value of another registry type throws
			// InvalidCastException instead of returning null.
			string installFolder = (string)regKey.GetValue(value);
            if (installFolder == null) {
                AppendSummary(stringBuilderLog, "Registry value not found. (" + value + ")");
                return null;
            }

            string dllPath = installFolder + append;
		    AppendSummary(stringBuilderLog, "Resolved path for PmBridge.dll : " + dllPath);

            if (File.Exists(dllPath)) {
                AppendSummary(stringBuilderLog, "File found. (" + dllPath + ")");
            }
            else {
                AppendSummary(stringBuilderLog, "File not found. (" + dllPath + ")");
                return null;
            }

		    return dllPath;
		}

        /// <summary>
        /// Sends each message to the debug log right away and also into the summary that the
        /// constructor may later log as a warning.
        /// </summary>
        void AppendSummary(StringBuilder stringBuilderLog, string message)
        {
            log.Debug(message);
            stringBuilderLog.AppendLine(message);
        }

	    public void LoadLibrary()
		{
			// The handle is kept so FreeLibrary can unload it; a zero handle means the load failed
			// and becomes a PmBridgeException.
			Library_ = LoadLibrary(LibraryPath_);
			if (Library_ == System.IntPtr.Zero) 
            {
				throw new PmBridgeException("Kunne ikke lokalisere Romexis biblioteket '" + LibraryPath_ + "'");
			}
		}

		public void FreeLibrary()
		{
			// Does nothing if no load succeeded, so it can run from a finally block after a failed
			// load.
			if (Library_ != System.IntPtr.Zero)
				FreeLibrary(Library_);
		}

        public void Start()
        {
            // Any nonzero result counts as failure; this result is neither stored in LastError_
            // nor mapped through ParseError.
            if (DxStart() != 0)
            {
                throw new PmBridgeException("Kunne ikke starte Romexis");
            }
        }

		public void Maximize()
		{
			LastError_ = (ErrorCode)DxSetWindowPlacement((UInt32)WindowsShow.SW_SHOWMAXIMIZED);
			if (LastError_ != ErrorCode.PMB_OK) 
			{
				throw new PmBridgeException("Kunne ikke maksimere Romexis: " + this.ParseError(LastError_));
			}
		}

		/// <summary>
		/// Returns true when the patient is found and false for PMB_PATIENT_NOT_FOUND, and throws
		/// for any other code, so a false result lets the caller decide to create the patient.
		/// </summary>
		public unsafe bool SelectPatient(String cpr)
		{
			// Convert from .NET string class to const char * in C/C++.			
			IntPtr pcpr = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(cpr);
			Int16 *count = null;
			LastError_ = (ErrorCode)DxSelectPatient(pcpr, out count);

			// free memory allocated for pcpr
			System.Runtime.InteropServices.Marshal.FreeHGlobal(pcpr);			

			// The unmanaged copy of the id is already freed before the result is checked, so each
			// outcome below, the throw included, starts with it released.
			if (LastError_ == ErrorCode.PMB_OK)
			{
				return true;
			}
			else if (LastError_ == ErrorCode.PMB_PATIENT_NOT_FOUND)
			{
				return false;
			}

			throw new PmBridgeException("Kunne ikke vælge patient '" + cpr + "': " + this.ParseError(LastError_));
		}

		/// <summary>
		/// The first six characters of cpr are sent as the birth date, so cpr needs at least six;
		/// the native call takes the family name before the first name, which is why last is passed
		/// ahead of first.
		/// </summary>
		public void InsertPatient(String cpr, String first, String last, String doctor)
		{
             // Convert from .NET string class to const char * in C/C++.
            IntPtr pcpr = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(cpr);
            IntPtr pBirthDate = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(cpr.Substring(0, 6));

            LastError_ = (ErrorCode)DxInsertPatient(pcpr, last, first, pBirthDate, doctor);

            // free memory allocated for pcpr
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pcpr);
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pBirthDate);

            // Unlike SelectPatient, this message gives the patient's id and name but no ParseError
            // reason.
            if (LastError_ != ErrorCode.PMB_OK)
            {
                throw new PmBridgeException("Kunne ikke oprette patient '" + cpr + "' - " + first + " " + last);
            } 
		}

        /// <summary>
        /// Uses the same marshalling and birth-date rule as InsertPatient; cpr must match the form
        /// under which the record exists.
        /// </summary>
        public void UpdatePatient(String cpr, String first, String last, String doctor)
        {
            // Convert from .NET string class to const char * in C/C++.
            IntPtr pcpr = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(cpr);
            IntPtr pBirthDate = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(cpr.Substring(0, 6));
            LastError_ = (ErrorCode)DxUpdatePatient(pcpr, last, first, pBirthDate, doctor);

            // free memory allocated for pcpr
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pcpr);
			System.Runtime.InteropServices.Marshal.FreeHGlobal(pBirthDate);

            if (LastError_ != ErrorCode.PMB_OK)
            {
                throw new PmBridgeException("Kunne ikke opdatere patient '" + cpr + "' - " + first + " " + last);
            }
        }

        /// <summary>
        /// PMB_OK has no case and falls to Unknown, as do numbers outside the enum; the callers
        /// pass only codes they did not expect.
        /// </summary>
        private String ParseError(ErrorCode err)
        {
            switch (err)
            {
                case ErrorCode.PMB_DX_NOT_RUNNING: return "Not running";
                case ErrorCode.PMB_LOGIN_FAILED: return "Login failed";
                case ErrorCode.PMB_PATIENT_NOT_FOUND: return "Patient not found";
                case ErrorCode.PMB_INSERT_FAILED: return "Insert failed";
                case ErrorCode.PMB_UPDATE_FAILED: return "Update failed";
                case ErrorCode.PMB_DELETE_FAILED: return "Delete failed";
                case ErrorCode.PMB_DELETE_NOT_ALLOWED: return "Delete not allowed";
                case ErrorCode.PMB_LOGIN_NOT_YET_OK: return "Login not yet ok";
                case ErrorCode.PMB_DX_BUSY: return "Busy";
                default: return "Unknown";
            }
        }
    }
}
