using System;
using System.Runtime.InteropServices;

namespace PrireRel.CybeTor.Journal.UI.InputField.Control
{
    /// <summary>
    /// Character formatting of the selection in a rich edit control. The message reaches user32
    /// on Windows only; elsewhere (Mono) it does nothing.
    /// </summary>
    internal class RichEditControl
    {
        /// <summary>
        /// The CHARFORMAT2 structure; cbSize must hold its marshalled size.
        /// </summary>
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
        public struct CharFormat2
        {
            public UInt32 cbSize;
            public int dwMask;
            public int dwEffects;
            public int yHeight;
            public int yOffset;
            public int crTextColor;
            public byte bCharSet;
            public byte bPitchAndFamily;
            [MarshalAs(UnmanagedType.ByValTStr, SizeConst = 32)]
            public string szFaceName;
            public short wWeight;
            public short sSpacing;
            public int crBackColor;
            public int lcid;
            public int dwReserved;
            public short sStyle;
            public short wKerning;
            public byte bUnderlineType;
            public byte bAnimation;
            public byte bRevAuthor;
            public byte bReserved1;
        }

        [DllImport("user32", EntryPoint = "SendMessageA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
        private static extern int SendMessageUser32(IntPtr hWnd, int msg, int wParam, ref CharFormat2 lParam);

        public static int SendMessageA(int hWnd, int msg, int wParam, ref CharFormat2 lParam)
        {
            if (Environment.OSVersion.Platform != PlatformID.Win32NT) return 0;
            return SendMessageUser32(new IntPtr(hWnd), msg, wParam, ref lParam);
        }
    }
}
