/*
 * Hands out per-key counters: the first GetID call for a key returns 0, then 1, 2 and so on.
 */
using System;
using System.Collections.Generic;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	static class IDManager
	{
		private static Dictionary<String, int> iDs = new Dictionary<string, int>();

		public static int GetID(string id)
		{
			int result = 0;
			if (iDs.ContainsKey(id))
			{
				result = iDs[id];
			}

			iDs[id] = result + 1;

			return result;
		}
	}
}
