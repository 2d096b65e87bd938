/*
 * Delegate for value-change events, passing the sender and a ValueChangedEventArgs.
 */
namespace PrireRel.CybeTor.Controls
{
	public delegate void ValueChangedEventHandler(object sender, ValueChangedEventArgs e);
}
