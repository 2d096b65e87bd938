/*
 * Declares a readable and writable FontColor, which the button and container color interfaces
 * inherit.
 */
using System.Drawing;

namespace PrireRel.CybeTor.Controls
{
	internal interface IFontColor
	{
		Color FontColor
		{
			get;
			set;
		}
	}
}
