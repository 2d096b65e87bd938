/*
 * Wraps a native bridge library for the Dimaxis program, which it finds through the program's App
 * Paths registry entry. The constructor works out the DLL path, LoadLibrary maps the DLL into the
 * process, and the P/Invoke methods then call its exported functions. Each wrapper turns the
 * native short status into an ErrorCode and throws PmBridgeException on failure; SelectPatient
 * alone reports a missing patient as false instead of throwing. Callers load the library before
 * any Dx call and release it with FreeLibrary afterwards.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.Win32;
using PmBridge;

namespace PmBridge
{
    /// <summary>
    /// Native status codes, numbered from 0 in declaration order, so PMB_OK is 0 and PMB_DX_BUSY is
    /// 9; the wrappers cast the returned short straight into this enum.
    /// </summary>
    enum ErrorCode
    {
        PMB_OK,
        PMB_DX_NOT_RUNNING,
        PMB_LOGIN_FAILED,
        PMB_PATIENT_NOT_FOUND,
        PMB_INSERT_FAILED,
        PMB_UPDATE_FAILED,
        PMB_DELETE_FAILED,
        PMB_DELETE_NOT_ALLOWED,
        PMB_LOGIN_NOT_YET_OK,
        PMB_DX_BUSY,
    };

    /// <summary>
    /// Show-window commands passed to DxSetWindowPlacement; SW_HIDE to SW_SHOWNOACTIVATE take 0 to
    /// 4, so SW_SHOWMAXIMIZED is 3.
    /// </summary>
    enum WindowsShow
    {
        SW_HIDE,
        SW_SHOWNORMAL,
        SW_SHOWMINIMIZED,
        SW_SHOWMAXIMIZED,
        SW_SHOWNOACTIVATE,
        SW_RESTORE = 9,
        SW_SHOWDEFAULT = 10
    };

    public class PmBridge
    {
        /// <summary>
        /// Loading the DLL by full path before any Dx call lets the DllImport entries, which name
        /// only PmBridge.dll, find the module already in the process.
        /// </summary>
        [DllImport("kernel32")]
        static extern IntPtr LoadLibrary(string lpLibFileName);
        [DllImport("kernel32")]
        static extern int FreeLibrary(IntPtr hModule);

        [DllImport("PmBridge.dll", CharSet = CharSet.Auto)]
        static extern uint DxStart();

        [DllImport("PmBridge.dll", CharSet = CharSet.Auto)]
        static extern short DxSetWindowPlacement(uint uShowCmd);

        [DllImport("PmBridge.dll", CharSet = CharSet.Auto)]
        static extern unsafe short DxSelectPatient(IntPtr pszPatientID, out short* pnImageCount);

        [DllImport("PmBridge.dll", CharSet = CharSet.Ansi)]
        static extern short DxInsertPatient(
            IntPtr pszPatientID,
            string pszFamilyName,
            string pszFirstName,
            IntPtr pszBirthDate,
            string pszDoctor
        );

        [DllImport("PmBridge.dll", CharSet = CharSet.Ansi)]
        static extern short DxUpdatePatient(
            IntPtr pszPatientID,
            string pszFamilyName,
            string pszFirstName,
            IntPtr pszBirthDate,
            string pszDoctor
        );

        [DllImport("PmBridge.dll", CharSet = CharSet.Auto)]
        static extern short DxGetDBStatus();

        /// <summary>
        /// Module handle; it is zero until LoadLibrary succeeds, and FreeLibrary does nothing while
        /// it is zero.
        /// </summary>
        private IntPtr Library_ = IntPtr.Zero;
        private string RegKey_ = @"software\microsoft\windows\currentversion\app paths\dimaxis.exe";
        private string LibraryPath_ = "";

        public string LibraryPath
        {
            get
            {
                return LibraryPath_;
            }
        }

        /// <summary>
        /// Status of the most recent Dx call, kept so a failing code can be turned into text for
        /// the exception.
        /// </summary>
        ErrorCode LastError_;

        /// <summary>
        /// The App Paths default value holds the full path of the executable, and the file name is
        /// swapped for the bridge DLL. For example, "C:\X\dimaxis.exe" becomes "C:\X\PmBridge.dll".
        /// With no backslash, LastIndexOf gives -1 and the path is just "PmBridge.dll". Without
        /// the key (the program is not installed) the path stays empty and LoadLibrary fails.
        /// </summary>
        public PmBridge()
        {
            RegistryKey open = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegKey_);
            if (open == null)
            {
                return;
            }
            LibraryPath_ = (string)open.GetValue("");
            int iLastSep = LibraryPath_.LastIndexOf('\\');
            LibraryPath_ = LibraryPath_.Substring(0, iLastSep + 1) + "PmBridge.dll";
        }

        public void LoadLibrary()
        {
            Library_ = LoadLibrary(LibraryPath_);
            if (Library_ == IntPtr.Zero)
            {
                throw new PmBridgeException("Kunne ikke lokalisere Dimaxis biblioteket '" + LibraryPath_ + "'");
            }
        }

        public void FreeLibrary()
        {
            if (Library_ != IntPtr.Zero)
            {
                FreeLibrary(Library_);
            }
        }

        public void Start()
        {
            // Unlike the other calls, DxStart's result is compared with 0 directly rather than
            // mapped to ErrorCode; any nonzero value counts as failure.
            if (DxStart() != 0)
            {
                throw new PmBridgeException("Kunne ikke starte Dimaxis");
            }
        }

        public void Maximize()
        {
            // SW_SHOWMAXIMIZED (3) is passed as uint; any code other than PMB_OK becomes an
            // exception whose message includes the ParseError text.
            LastError_ = (ErrorCode)DxSetWindowPlacement((uint)WindowsShow.SW_SHOWMAXIMIZED);
            if (LastError_ != ErrorCode.PMB_OK)
            {
                throw new PmBridgeException("Kunne ikke maksimere Dimaxis: " + this.ParseError(LastError_));
            }
        }

        public unsafe bool SelectPatient(string cpr)
        {
            // The ID is copied into unmanaged ANSI memory and freed right after the call returns,
            // before the status is examined.
            IntPtr pCpr = Marshal.StringToHGlobalAnsi(cpr);
            short* pImageCount = null;
            LastError_ = (ErrorCode)DxSelectPatient(pCpr, out pImageCount);
            Marshal.FreeHGlobal(pCpr);
            // Only PMB_PATIENT_NOT_FOUND gives false; every other non-OK code throws.
            if (LastError_ == ErrorCode.PMB_OK)
            {
                return true;
            }
            else if (LastError_ == ErrorCode.PMB_PATIENT_NOT_FOUND)
            {
                return false;
            }
            else
            {
                throw new PmBridgeException("Kunne ikke vælge patient '" + cpr + "': " + this.ParseError(LastError_));
            }
        }

        public void InsertPatient(string cpr, string first, string last, string doctor)
        {
            IntPtr pCpr = Marshal.StringToHGlobalAnsi(cpr);
            // The birth date sent is the first six characters of the ID, e.g. "0101901234" gives
            // "010190"; an ID shorter than six characters makes Substring throw before any native
            // call.
            IntPtr pBirthdate = Marshal.StringToHGlobalAnsi(cpr.Substring(0, 6));
            // The native function takes the family name before the first name, so last and first
            // swap places here compared with this method's parameters.
            LastError_ = (ErrorCode)DxInsertPatient(pCpr, last, first, pBirthdate, doctor);
            Marshal.FreeHGlobal(pCpr);
            Marshal.FreeHGlobal(pBirthdate);
            if (LastError_ != ErrorCode.PMB_OK)
            {
                throw new PmBridgeException("Kunne ikke oprette patient '" + cpr + "' - " + first + " " + last + "");
            }
        }

        public void UpdatePatient(string cpr, string first, string last, string doctor)
        {
            IntPtr pCpr = Marshal.StringToHGlobalAnsi(cpr);
            IntPtr pBirthdate = Marshal.StringToHGlobalAnsi(cpr.Substring(0, 6));
            // Same marshalling, six-character birth date and name order as InsertPatient; the ID
            // is sent unchanged, so the caller chooses its form.
            LastError_ = (ErrorCode)DxUpdatePatient(pCpr, last, first, pBirthdate, doctor);
            Marshal.FreeHGlobal(pCpr);
            Marshal.FreeHGlobal(pBirthdate);
            if (LastError_ != ErrorCode.PMB_OK)
            {
                throw new PmBridgeException("Kunne ikke opdatere patient '" + cpr + "' - " + first + " " + last + "");
            }
        }

        /// <summary>
        /// Turns a status into English text for exception messages; PMB_OK and values outside the
        /// enum both fall to "Unknown".
        /// </summary>
        private string ParseError(ErrorCode err)
        {
            switch (err)
            {
                case ErrorCode.PMB_DX_NOT_RUNNING:
                    return "Not running";
                case ErrorCode.PMB_LOGIN_FAILED:
                    return "Login failed";
                case ErrorCode.PMB_PATIENT_NOT_FOUND:
                    return "Patient not found";
                case ErrorCode.PMB_INSERT_FAILED:
                    return "Insert failed";
                case ErrorCode.PMB_UPDATE_FAILED:
                    return "Update failed";
                case ErrorCode.PMB_DELETE_FAILED:
                    return "Delete failed";
                case ErrorCode.PMB_DELETE_NOT_ALLOWED:
                    return "Delete not allowed";
                case ErrorCode.PMB_LOGIN_NOT_YET_OK:
                    return "Login not yet ok";
                case ErrorCode.PMB_DX_BUSY:
                    return "Busy";
                default:
                    return "Unknown";
            }
        }
    }
}
