namespace PrireRel.General
{
	/// <summary>
	/// The styles that are on within one rtf group.
	/// </summary>
	internal class StyleGroup
	{
		/// <summary>
		/// One instance per RTF brace group, holding what that group switched on so closing the
		/// brace can undo it.
		/// </summary>
		public bool Bold = false;
		public bool Italic = false;
		public bool Underline = false;
		public bool Fixed = false;
		public int Alignment = 0;

		public StyleGroup()
		{
		}
	}
}
