/*
 * Enumerates eleven bitmap editor actions, numbered 0 to 10 without gaps, with NONE as zero.
 */
using System;

namespace PrireRel.CybeTor.Controls.BitmapEditor
{
	public enum Action
	{
		NONE = 0,
		ADD = 1,
		DELETE = 2,
		CHANGEPOS = 3,
		RESETPOS = 4,
		ROTATEFOR = 5,
		ROTATEBACK = 6,
		SCALEUP = 7,
		SCALEDN = 8,
		MIRROR = 9,
		MIRRORREV = 10,
	}
}
