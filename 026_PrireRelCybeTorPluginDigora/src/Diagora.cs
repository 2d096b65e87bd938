/*
 * Opens a patient in the Digora program through its late-bound COM object "Digora.Patient", and
 * creates the patient there when no record matches. Execute copies the patient id and names into
 * fields, starts DigoraThread on a new STA thread and waits for it to finish, so the caller blocks
 * while the COM calls run in a single-threaded apartment. DigoraThread first tries the id as
 * given, then the id with a dash, and then creates the patient. Return codes of 900 and above
 * become a DigoraException, and every exception is logged and shown in a message box rather than
 * passed on. After a successful open it sends the full name through ChangePatient and brings the
 * "Digora for Windows" window to the front; Execute always returns null.
 */
using log4net;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.CodeDom.Compiler;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Threading;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Plugin;

namespace PrireRel.CybeTor.Plugin.Digora
{
    public class Diagora : BasePatientPlugin
    {
        /// <summary>
        /// Return codes below 900 from the Digora calls. Only Ok and OpenManyFoundOk lead on to
        /// ChangePatient and the window step; any other code below 900, such as 2 or 11, ends the
        /// thread without a message.
        /// </summary>
        public enum ReturnValueOk
        {
            Ok = 0,
            OpenManyFoundOk = 1,
            OpenManyFoundCancel = 2,
            CreatePatientExist = 11,
            ChangePatientExist = 21
        }

        /// <summary>
        /// Wraps a Digora error code of 900 or above so that the handler in DigoraThread can show
        /// it as text.
        /// </summary>
        private class DigoraException : Exception
        {
            private string Message_;
            public override string Message
            {
                get
                {
                    return this.Message_;
                }
            }

            public DigoraException(int type)
            {
                switch (type)
                {
                    case 999:
                        this.Message_ = "InvalidCommandLine";
                        break;
                    case 998:
                        this.Message_ = "GeneralError";
                        break;
                    case 997:
                        this.Message_ = "NoConnect";
                        break;
                    case 989:
                        this.Message_ = "PatientNotFound";
                        break;
                    case 988:
                        this.Message_ = "ManyPatientFound";
                        break;
                    case 987:
                        this.Message_ = "PatientNotFound";
                        break;
                    case 979:
                        this.Message_ = "ImageNotFound";
                        break;
                    default:
                        this.Message_ = "Ukendt fejl";
                        break;
                }
                // Known codes get a name and any other code gets "Ukendt fejl"; the number is
                // always appended, so 997 gives "NoConnect (997)".
                this.Message_ = this.Message_ + " (" + Conversions.ToString(type) + ")";
            }
        }

        private int MyCounter;
        /// <summary>
        /// Set by Execute just before the worker thread starts; DigoraThread reads them because it
        /// takes no arguments.
        /// </summary>
        private string PatientId_;
        private string FirstName_;
        private string LastName_;
        /// <summary>
        /// Replaced by a new mutex on each Execute call; DigoraThread waits on it on entry and
        /// releases it when it leaves.
        /// </summary>
        private Mutex Mutex_;
        private readonly ILog log;

        public void DigoraThread()
        {
            this.Mutex_.WaitOne();
            try
            {
                // Every member access on this object goes through NewLateBinding by name, so a
                // misspelt member only fails at run time and is caught by the general handler.
                var diagoraObject = Interaction.CreateObject("Digora.Patient", "");
                if (diagoraObject != null)
                {
                    NewLateBinding.LateSet(diagoraObject, null, "strPatientCode", new object[]
                    {
                        this.PatientId_
                    }, null, null);
                    NewLateBinding.LateSet(diagoraObject, null, "bFocusToDFW", new object[]
                    {
                        true
                    }, null, null);
                    NewLateBinding.LateSet(diagoraObject, null, "bUseEmptyCodeInSearch", new object[]
                    {
                        false
                    }, null, null);
                    // OpenPatient's integer result drives the steps below; 989 means no match was
                    // found.
                    int returnCode = Conversions.ToInteger(NewLateBinding.LateGet(diagoraObject, null, "OpenPatient", new object[]
                    {
                        false,
                        false
                    }, null, null, null));
                    if (returnCode == 989)
                    {
                        // Retries with the id split after six characters: "1234567890" becomes
                        // "123456-7890".
                        NewLateBinding.LateSet(diagoraObject, null, "strPatientCode", new object[]
                        {
                            Strings.Left(this.PatientId_, 6) + "-" + Strings.Right(this.PatientId_, 4)
                        }, null, null);
                        returnCode = Conversions.ToInteger(NewLateBinding.LateGet(diagoraObject, null, "OpenPatient", new object[]
                        {
                            false,
                            false
                        }, null, null, null));
                        if (returnCode == 989)
                        {
                            // Both lookups missed, so the undashed id is restored and the patient
                            // is created under "first last".
                            NewLateBinding.LateSet(diagoraObject, null, "strPatientCode", new object[]
                            {
                                this.PatientId_
                            }, null, null);
                            NewLateBinding.LateSet(diagoraObject, null, "strPatientName", new object[]
                            {
                                this.FirstName_ + " " + this.LastName_
                            }, null, null);
                            returnCode = Conversions.ToInteger(NewLateBinding.LateGet(diagoraObject, null, "CreatePatient", new object[]
                            {
                                true
                            }, null, null, null));
                            if (returnCode >= 900)
                            {
                                throw new DigoraException(returnCode);
                            }
                        }
                        else if (returnCode >= 900)
                        {
                            throw new DigoraException(returnCode);
                        }
                    }
                    else if (returnCode >= 900)
                    {
                        throw new DigoraException(returnCode);
                    }
                    // The non-short-circuit | evaluates both comparisons, which is harmless here
                    // because both are plain integer tests.
                    if (returnCode == (int)ReturnValueOk.Ok | returnCode == (int)ReturnValueOk.OpenManyFoundOk)
                    {
                        // The full name is the first argument, so an existing record also receives
                        // the names given to Execute.
                        returnCode = Conversions.ToInteger(NewLateBinding.LateGet(diagoraObject, null, "ChangePatient", new object[]
                        {
                            this.FirstName_ + " " + this.LastName_,
                            "",
                            false,
                            false
                        }, null, null, null));
                        if (returnCode >= 900)
                        {
                            throw new DigoraException(returnCode);
                        }
                        // A zero class pointer makes FindWindow match by title alone, so the title
                        // must match exactly; VBByRefStr needs the string passed by ref through a
                        // variable.
                        string lpWindowName = "Digora for Windows";
                        IntPtr window = Diagora.FindWindow(IntPtr.Zero, ref lpWindowName);
                        // A zero handle means no such window was found, so bringing it forward is
                        // skipped.
                        if (window.ToInt32() != 0)
                        {
                            if (Diagora.IsIconic(window))
                            {
                                // 9 is SW_RESTORE, which restores a minimized window; a window
                                // that is not minimized is only raised to the top.
                                Diagora.ShowWindow(window, 9);
                            }
                            else
                            {
                                Diagora.BringWindowToTop(window);
                            }
                        }
                        diagoraObject = null;
                    }
                }
            }
            catch (DigoraException e)
            {
                // Digora's own errors are shown with the Critical style, and any other exception
                // with OkOnly.
                log.Error("Fejl modtaget fra Digora", e);
                Interaction.MsgBox("Fejl modtaget fra Digora: " + e.Message + "\r\nKontakt din lokale system administrator", MsgBoxStyle.Critical, null);
            }
            catch (Exception e)
            {
                log.Error("Digora integration fejlede", e);
                Interaction.MsgBox("Digora integration fejlede med følgende fejl: " + e.Message + "\r\nKontakt din lokale system administrator", MsgBoxStyle.OkOnly, null);
            }
            // This line is reached after either handler because neither one rethrows, and the
            // mutex is released on the same thread that acquired it, as Mutex requires.
            this.Mutex_.ReleaseMutex();
        }

        [DllImport("user32.dll", EntryPoint = "FindWindow", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern IntPtr FindWindow(IntPtr zero, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpWindowName);

        [DllImport("user32.dll", EntryPoint = "BringWindowToTop", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool BringWindowToTop(IntPtr hwnd);

        [DllImport("user32.dll", EntryPoint = "IsIconic", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern bool IsIconic(IntPtr hwnd);

        [DllImport("user32.dll", EntryPoint = "ShowWindow", CharSet = CharSet.Auto, SetLastError = true)]
        private static extern long ShowWindow(IntPtr hwnd, int nCmdShow);

        /// <summary>
        /// The logger is named after the declaring type, Diagora.
        /// </summary>
        public Diagora()
        {
            log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
            MyCounter = 5;
        }

        public override object Execute(string PatientId, string FirstName, string LastName)
        {
            try
            {
                // A new unnamed mutex is not owned by any thread, so the WaitOne in DigoraThread
                // returns at once.
                Mutex_ = new Mutex();
                PatientId_ = PatientId;
                FirstName_ = FirstName;
                LastName_ = LastName;
                Thread thread = new Thread(DigoraThread);
                // The apartment state must be set before Start; an STA thread is used because the
                // COM object is called from it.
                thread.SetApartmentState(ApartmentState.STA);
                thread.Start();
                // Join makes Execute synchronous, so the fields set above stay in place until the
                // worker has finished with them.
                thread.Join();
            }
            catch (Exception e)
            {
                log.Error("Digora integration fejlede", e);
                // This handler only covers setting up the thread, because exceptions inside
                // DigoraThread are handled there and Join does not pass them on.
                Interaction.MsgBox("Ukendt exception under kaldet af Digora: " + e.ToString() + "\r\nKontakt din lokale system administrator", MsgBoxStyle.OkOnly, null);
            }
            return null;
        }

        public override string GetMenuName()
        {
            // The "&" marks "g" as the menu's access key.
            return "Åbn i Di&gora";
        }
    }
}
