namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Push types of ObjectPushEventArgs that name what the receiving UIP is asked to do.
	/// </summary>
	public static class ObjectPushRequest
	{
		/// <summary>
		/// The receiver reloads its data from the pushed arguments (the type the schema popups push
		/// after saving).
		/// </summary>
		public const int RecievingFunctionProcessNeedsToLoadDataFromNewlyPushedArguments = 1;

		/// <summary>
		/// The sender has saved and is done: the receiver may close it and refresh what lists it.
		/// </summary>
		public const int Close = 2;
	}
}
