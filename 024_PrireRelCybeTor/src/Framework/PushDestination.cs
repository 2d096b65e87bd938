namespace PrireRel.CybeTor.Framework
{
	/// <summary>
	/// Push types (ObjectPushEventArgs.PushType) named after the receiver of the push.
	/// </summary>
	public enum PushDestination
	{
		Tobasco
	}
}
