using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Controls
{
	/// <summary>
	/// Keeps a restored window position on a screen that exists now (a saved position can belong
	/// to a monitor that has since been removed).
	/// </summary>
	public static class WindowPositionHelper
	{
		/// <summary>
		/// Moves the form onto the primary screen's working area when its title bar is on no
		/// screen's working area.
		/// </summary>
		public static void ResolveWindowPosition(Form form)
		{
			Rectangle titleBar = new Rectangle(form.Location, new Size(form.Width, SystemInformation.CaptionHeight));
			foreach (Screen screen in Screen.AllScreens)
			{
				if (screen.WorkingArea.IntersectsWith(titleBar))
				{
					return;
				}
			}
			Rectangle area = Screen.PrimaryScreen.WorkingArea;
			form.Location = new Point(area.Left + System.Math.Max(0, (area.Width - form.Width) / 2), area.Top + System.Math.Max(0, (area.Height - form.Height) / 2));
		}
	}
}
