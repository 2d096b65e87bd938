/*
 * Two combo box validation choices: None, the zero default, and SelectOne.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	public enum ComboValidators
	{
		None = 0,
		SelectOne = 1,
	}
}
