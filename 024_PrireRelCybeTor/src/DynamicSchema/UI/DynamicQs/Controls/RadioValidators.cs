/*
 * Radio group validation choices: None, OnlyOne or OneOrMore, with None as zero.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	public enum RadioValidators
	{
		None = 0,
		OnlyOne = 1,
		OneOrMore = 2,
	}
}
