/*
 * A delegate separate from the Controls one; unqualified names inside this namespace resolve here
 * first.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
	public delegate void SizeChangeEventHandler(object sender, SizeChangeEventArgs e);
}
