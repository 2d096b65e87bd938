namespace PrireRel.ObdeRa
{
	using System;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Runtime.InteropServices;
	using System.Security.Principal;
	using System.Windows.Forms;

	/// <summary>
	/// Wrapper class DLLIMPORTs
	/// </summary>
	public sealed class WindowFunctions
	{
		/// <summary>
		/// Get the DC handle to a given window handle
		/// </summary>
		/// <param name="hWnd">The window handle to retrieve a DC handle for</param>
		/// <returns>The DC handle of the window</returns>
		[DllImport("user32.dll")]
		static public extern IntPtr GetWindowDC(IntPtr hWnd);

		/// <summary>
		/// Releases the DC handle and frees it for use by other applications.
		/// </summary>
		/// <param name="hWnd">The parent window handle to a DC</param>
		/// <param name="hDc">The handle to the DC to relase</param>
		/// <returns>1 of successfull, otherwise 0</returns>
		[DllImport("user32.dll")]
		static public extern IntPtr ReleaseDC(IntPtr hWnd, IntPtr hDc);

		/// <summary>
		/// The background brush used for gradient drawing.
		/// </summary>
		public static SolidBrush BackgroundBrush;
	}
}
