using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema
{
	/// <summary>
	/// Panel that paints through a back buffer, so the layers the LayerManager draws on it do not
	/// flicker while a contour is dragged.
	/// </summary>
	public class BufferedPanel : Panel
	{
		public BufferedPanel()
		{
			SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
			UpdateStyles();
		}
	}
}
