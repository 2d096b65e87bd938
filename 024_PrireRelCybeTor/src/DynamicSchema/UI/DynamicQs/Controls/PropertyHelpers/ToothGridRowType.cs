/*
 * Marks a tooth grid row as UpperJaw, LowerJaw or None, which is zero.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	public enum ToothGridRowType
	{
		None = 0,
		UpperJaw = 1,
		LowerJaw = 2,
	}
}
