/*
 * Pairs a top and a bottom border Color, both readable and writable.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IGradientBorderColor
	{
		Color BorderTopColor
		{
			get;
			set;
		}

		Color BorderBottomColor
		{
			get;
			set;
		}
	}
}
