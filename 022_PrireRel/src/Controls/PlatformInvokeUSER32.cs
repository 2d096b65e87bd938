namespace PrireRel.Controls
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The user32 functions used to paint a control's border in WM_NCPAINT.
    /// </summary>
    public class PlatformInvokeUSER32
    {
        [DllImport("user32.dll")]
        public static extern IntPtr GetWindowDC(int hWnd);

        [DllImport("user32.dll")]
        public static extern int ReleaseDC(IntPtr hWnd, IntPtr hDC);
    }
}
