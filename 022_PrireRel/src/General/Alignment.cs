namespace PrireRel.General
{
	/// <summary>
	/// Paragraph alignment of an RTF style group, stored as int in StyleGroup.Alignment; Left is
	/// the default 0.
	/// </summary>
	internal enum Alignment
	{
		Left = 0,
		Center,
		Right
	}
}
