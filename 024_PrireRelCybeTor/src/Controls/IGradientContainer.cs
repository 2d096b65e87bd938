/*
 * Combines border, font and background colors, and adds one ShadowColor.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IGradientContainer : IGradientBorderColor, IFontColor, IGradientBackgroundColor
	{
		Color ShadowColor
		{
			get;
			set;
		}
	}
}
