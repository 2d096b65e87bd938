/*
 * Pairs a top and a bottom background Color, both readable and writable.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IGradientBackgroundColor
	{
		Color BackgroundBottomColor
		{
			get;
			set;
		}

		Color BackgroundTopColor
		{
			get;
			set;
		}
	}
}
