/*
 * Delegate for schema data requests, passing the sender and a SchemaDataRequestEventArgs.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	public delegate void SchemaDataRequestEventHandler(object sender, SchemaDataRequestEventArgs e);
}
