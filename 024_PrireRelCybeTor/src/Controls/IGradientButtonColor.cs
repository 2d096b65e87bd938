/*
 * Combines the background, border, font and disabled color interfaces, and adds a pressed font
 * color and a default border color.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IGradientButtonColor : IGradientBackgroundColor, IGradientBorderColor, IFontColor, IGradientDisabledColor
	{
		Color PressedFontColor
		{
			get;
			set;
		}

		Color DefaultBorderColor
		{
			get;
			set;
		}
	}
}
