using System;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View
{
	/// <summary>
	/// Summary description for SchemaDataRequestEventArgs.
	/// </summary>
	public class SchemaDataRequestEventArgs:EventArgs
	{
		/// <summary>
		/// Internal, so only this assembly can fill or read the key and the requested data.
		/// </summary>
		internal object data;
		internal string key;

		public SchemaDataRequestEventArgs()
		{}
	}
}
