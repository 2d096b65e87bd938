/*
 * Delegate for size-change events, passing the sender and a SizeChangeEventArgs.
 */
namespace PrireRel.CybeTor.Controls
{
	public delegate void SizeChangeEventHandler(object sender, SizeChangeEventArgs e);
}
