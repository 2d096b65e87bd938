namespace PrireRel.ObdeRa.Parent.DL
{
	/// <summary>
	/// The parent's role in a parent-child relation.
	/// </summary>
	public enum ParentType
	{
		Mother,
		Father
	}
}
