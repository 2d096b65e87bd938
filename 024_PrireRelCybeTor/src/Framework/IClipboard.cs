/*
 * Read-only clipboard view: an element count and an untyped ArrayList of objects.
 */
using System.Collections;

namespace PrireRel.CybeTor.Framework
{
	public interface IClipboard
	{
		int ElementCount
		{
			get;
		}

		ArrayList Objects
		{
			get;
		}
	}
}
