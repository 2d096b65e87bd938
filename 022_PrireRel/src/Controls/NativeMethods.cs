/*
 * Declares P/Invoke bindings to get and release a window device context and to create, combine and
 * delete GDI regions.
 */
namespace PrireRel.Controls
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Win32 device-context and region functions used to paint control borders.
    /// </summary>
    internal static class NativeMethods
    {
        /// <summary>
        /// Values match the Win32 RGN_ modes; RGN_DIFF keeps the first source minus the second.
        /// </summary>
        public enum CombineRegionOptions
        {
            RGN_AND = 1,
            RGN_OR = 2,
            RGN_XOR = 3,
            RGN_DIFF = 4,
            RGN_COPY = 5
        }

        /// <summary>
        /// A returned device context must be released through ReleaseDC with the same window.
        /// </summary>
        [DllImport("user32.dll")]
        public static extern IntPtr GetDCEx(IntPtr hWnd, IntPtr hrgnClip, uint flags);

        [DllImport("user32.dll")]
        public static extern int ReleaseDC(IntPtr hWnd, IntPtr hDC);

        /// <summary>
        /// The caller owns the returned region until DeleteObject.
        /// </summary>
        [DllImport("gdi32.dll", EntryPoint = "CreateRectRgn")]
        public static extern IntPtr CreateRectangleRegion(int left, int top, int right, int bottom);

        /// <summary>
        /// The destination must already be a region; zero means failure.
        /// </summary>
        [DllImport("gdi32.dll", EntryPoint = "CombineRgn")]
        public static extern int CombineRegion(IntPtr hrgnDest, IntPtr hrgnSrc1, IntPtr hrgnSrc2, CombineRegionOptions combineMode);

        [DllImport("gdi32.dll")]
        public static extern bool DeleteObject(IntPtr hObject);
    }
}
