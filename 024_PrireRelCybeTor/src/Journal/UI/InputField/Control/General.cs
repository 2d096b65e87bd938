/*
 * Declares named window-message constants and three SendMessage overloads from user32, whose
 * lParam is an int, a long or an ANSI string. It also turns the thread's last Win32 error code
 * into readable text through FormatMessage.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
    class General
    {
        public const int WM_USER = 0x400;
        public const int WM_SETREDRAW = 0xB;
        public const int EM_LINEINDEX = 187;
        public const int EM_SETSEL = 177;
        public const int CB_SELECTSTRING = 333;
        public const int CB_SETEDITSEL = 322;

        /// <summary>
        /// SetLastError lets GetLastErrorMessageDescription read this call's error code afterwards.
        /// </summary>
        [DllImport("user32", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern IntPtr SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);

        /// <summary>
        /// Binds the ANSI entry point SendMessageA by exact name, so no A/W suffix lookup happens.
        /// </summary>
        [DllImport("user32", CharSet = System.Runtime.InteropServices.CharSet.Ansi, EntryPoint = "SendMessageA", ExactSpelling = true, SetLastError = true)]
        public static extern int SendMessage(IntPtr hwnd, int wMsg, int wParam, long lParam);

        [DllImport("user32", CharSet = System.Runtime.InteropServices.CharSet.Ansi, EntryPoint = "SendMessageA", ExactSpelling = true, SetLastError = true)]
        public static extern int SendMessage(IntPtr hwnd, int wMsg, int wParam, string lParam);

        [DllImport("kernel32", CharSet = System.Runtime.InteropServices.CharSet.Ansi, EntryPoint = "FormatMessageA", SetLastError = true)]
        private static extern int FormatMessage(int dwFlags, ref object lpSource, int dwMessageId, int dwLanguageId, StringBuilder lpBuffer, int nSize, ref int Arguments);

        /// <summary>
        /// Reads the last error code recorded by a SetLastError call, formats it into the buffer
        /// and returns the trimmed text.
        /// </summary>
        public static string GetLastErrorMessageDescription()
        {
            int errorCode = 0;
            string errorMessage = string.Empty;
            // This must run right after the failing call, because a later call made with
            // SetLastError can overwrite the stored code.
            errorCode = Marshal.GetLastWin32Error();

            // FormatMessage writes into this 999-character buffer, and nSize below must not exceed
            // its capacity.
            StringBuilder messageBuffer = new StringBuilder(999);

            object objNull = 0;
            int loopCount = 0;

            // The returned length is ignored, so if formatting fails the buffer stays empty and an
            // empty string is returned.
            FormatMessage(0x1000, ref objNull, errorCode, 0, messageBuffer, 999, ref loopCount);
            errorMessage = messageBuffer.ToString();

            // Trimming removes the trailing line break the system text carries.
            return errorMessage.Trim();
        }
    }
}
