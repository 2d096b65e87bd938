using System.Drawing;

namespace PrireRel.ObdeRa.Controls
{
		/// <summary>
		/// Here are all our color settings.
		/// All that we need is "Colors.SundOrange" and we're set ...
		/// </summary>	
	public class Colors
	{

		public static Color SundOrange = Color.FromArgb(255, 121, 24);
		public static Color SundGreen = Color.FromArgb(248, 254, 245);
		public static Color SundLightGreen = Color.FromArgb(230, 248, 227);
		public static Color SundMediumGreen = Color.FromArgb(89, 216, 128);
		public static Color SundDarkGreen = Color.FromArgb(56, 182, 160);
		public static Color SundAlternativeGreen = Color.FromArgb(223, 242, 219);
		public static Color SundDirtyBlue = Color.FromArgb(47, 89, 136);
		public static Color SundMarineBlue = Color.FromArgb(9, 3, 213);

		public Colors()
		{
		}

		/// <summary>
		/// Gives "#RRGGBB" in upper-case hex and drops alpha. For example, SundOrange (255, 121,
		/// 24) gives "#FF7918".
		/// </summary>
		public static string HexConverter(Color c)
		{
			return "#" + c.R.ToString("X2") + c.G.ToString("X2") + c.B.ToString("X2");
		}
	}
}
