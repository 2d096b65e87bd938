/*
 * Declares a serializable PapilObject subtype that adds no members and passes its location and
 * marked flag to the base constructor.
 */
using System;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for DiastemaObject.
	/// </summary>
	[Serializable]
	public class DiastemaObject : PapilObject
	{
		#region Constructors
		public DiastemaObject(string location, bool marked) : base(location, marked) {}

		#endregion
	}
}
