namespace PrireRel.Framework
{
	/// <summary>
	/// Which product is running; set once at start by the program's Main.
	/// </summary>
	public static class Product
	{
		public enum Names
		{
			CybeTor,
			LORVAFEN,
			PrireRelM3,
			TASJA
		}

		public static Names Name;

		public static bool IsCybeTor
		{
			get { return Name == Names.CybeTor; }
		}

		public static bool IsTASJA
		{
			get { return Name == Names.TASJA; }
		}
	}
}
