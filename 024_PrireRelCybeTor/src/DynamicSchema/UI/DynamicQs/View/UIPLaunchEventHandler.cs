/*
 * Delegate for UIP launch requests, passing the sender and a UIPLaunchRequestEventArgs.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	public delegate void UIPLaunchEventHandler(object sender, UIPLaunchRequestEventArgs args);
}
