/*
 * Groups three readable and writable colors for the disabled state: font, bottom and top.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IGradientDisabledColor
	{
		Color DisabledFontColor
		{
			get;
			set;
		}

		Color DisbaledBottomColor
		{
			get;
			set;
		}

		Color DisabledTopColor
		{
			get;
			set;
		}
	}
}
