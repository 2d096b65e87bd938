/*
 * Extends ICustomAnswerControl with UIP-launch and schema-data request events, and with the
 * LaunchUIPs and InvokeSave calls.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	public interface ICustomAnswerControlEx : ICustomAnswerControl
	{
		event UIPLaunchEventHandler UIPLaunchRequest;
		event SchemaDataRequestEventHandler SchemaDataRequest;

		void LaunchUIPs();

		void InvokeSave();
	}
}
