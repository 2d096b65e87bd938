/*
 * Five text field validation choices, 0 to 4, with None as zero and CPR as 4.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	public enum TextFieldValidators
	{
		None = 0,
		Numeric = 1,
		Email = 2,
		ToothName = 3,
		CPR = 4,
	}
}
