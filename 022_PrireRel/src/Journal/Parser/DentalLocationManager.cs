using System.Linq;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.Journal.Parser
{
	public class DentalLocationManager
	{
		/// <summary>
		/// Always returns true, so callers that check it always allow special sides.
		/// </summary>
		public static bool isAllowSpecialSide()
		{
			return true;
		}
        
        
		/// <summary>
		/// Function to check if the given input string is a valid Location Modifier.
		/// </summary>
		/// <param name="input">input string with location modifiers.</param>
		/// <returns>returns the input string with the location modifiers (1 or 2 characters).</returns>
		public static string checkForLocationModifier(string input)
		{
			// Matching ignores case, but the returned substring keeps the caller's casing. A null
			// input throws here.
			string testInput = input.ToUpper();

			if (testInput.Length > 0 && ToothInfo.LOC_MOD_STARTCHARS.Contains(testInput[0]))
			{
				if (testInput.Length == 1)
				{
					// A lone start character is accepted without looking it up in any modifier
					// list.
					return input.Substring(0, 1);
				}
				else
				{
					string mod = null;

					// Longer input gives a result only when its first two characters form a listed
					// modifier. Otherwise the result is null, even if the first character alone
					// would be valid.
					if (ToothInfo.LOC_MOD_MULTISTARTCHARS.Contains(testInput[0]) && ToothInfo.LOC_MOD_ENDCHARS.Contains(testInput[1]))
					{
						mod = getLocationModifier(testInput.Substring(0, 2));

						if (mod != null)
						{
							return input.Substring(0, 2);
						}
					}
				}
			}
			return null;
		}


		/// <summary>
		/// function to check if the 'mod' is present in the list.
		/// </summary>
		/// <param name="mod">single or two character long location modifier.</param>
		/// <returns>the mod string if 'mod' present in the list else none.</returns>
		static string getModifierFromArray(string mod, string[] list)
		{
			// Comparison is ordinal and case-sensitive, so callers pass upper-cased text.
			for (int i = 0; i < list.Length; i++)
			{
				if (list[i].Equals(mod))
				{
					return mod;
				}
			}
			return null;
		}

		/// <summary>
		/// This function checks from the inp string and returns the location modifier for it.
		/// </summary>
		/// <param name="inp">string containing the location modifiers (1 or 2 characters).</param>
		/// <returns>the location modifier (1 or 2 characters).</returns>
		static string getLocationModifier(string inp)
		{
			string mod = null;

			// check for side1 location modifiers
			mod = getModifierFromArray(inp, ToothInfo.SIDE1MODIFIERS);
			if (mod != null)
			{
				return mod;
			}

			// check for side2/side4 location modifiers
			mod = getModifierFromArray(inp, ToothInfo.SIDE24MODIFIERS);
			if (mod != null)
			{
				return mod;
			}

			// check for side3/side5 location modifiers
			mod = getModifierFromArray(inp, ToothInfo.SIDE35MODIFIERS);
			if (mod != null)
			{
				return mod;
			}

			// check for root location modifiers
			mod = getModifierFromArray(inp, ToothInfo.ROOTMODIFIERS);
			if (mod != null)
			{
				return mod;
			}

			return null;
		}
	}
}
