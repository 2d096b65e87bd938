namespace PrireRel.Framework
{
	/// <summary>
	/// Small string helpers.
	/// </summary>
	public class StringTools
	{
		/// <summary>
		/// The value, or the default when the value is null, empty or only whitespace.
		/// </summary>
		public static string OrDefault(string value, string defaultValue)
		{
			if (value == null || value.Trim().Length == 0)
			{
				return defaultValue;
			}
			return value;
		}
	}
}
