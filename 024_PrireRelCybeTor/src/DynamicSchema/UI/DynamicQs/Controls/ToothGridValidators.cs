/*
 * Carries the same first four names and values as TextFieldValidators, without CPR.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	public enum ToothGridValidators
	{
		None = 0,
		Numeric = 1,
		Email = 2,
		ToothName = 3,
	}
}
