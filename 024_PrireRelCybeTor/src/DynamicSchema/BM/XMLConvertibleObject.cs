using System;

namespace PrireRel.CybeTor.DynamicSchema.BM
{
	/// <summary>
	/// Used as a baseclass for objects that need to be serialised into a XML format.
	/// It also supports sorting, to fascilitate sorting objects such as Questions.
	/// (Sortinh on a group might not make sense.
	/// </summary>
	public abstract class XMLConvertibleObject: IComparable
	{
		internal int SortOrder;

		public abstract string ToXML();
		
		protected string Encode(string text)
		{
			// Escape XML chars.
			string txt = text == null ? string.Empty : (string)text.Clone();
			
			// Ampersand must be replaced first, otherwise the ampersands in the entities added for
			// angle brackets would be escaped again.
			txt = txt.Replace("&", "&amp;");
			txt = txt.Replace("<", "&lt;");
			txt = txt.Replace(">", "&gt;");

			return txt;

		}

		/// <summary>
		/// Returns the text unchanged; Encode's entities are not reversed here.
		/// </summary>
		protected string Decode(string text)
		{
			return text;
		}

		// IComparable Member

		/// <summary>
		/// Used to sort 2 XMLConvertibles objects using their internal sortorder.
		/// </summary>
		/// <param name="obj">An XMLConvertibleObject.</param>
		/// <returns>-1, 0 or 1</returns>
		public int CompareTo(object obj)
		{
			// Anything not derived from this class, including null, compares equal, so mixed lists
			// sort without throwing.
			XMLConvertibleObject ob = obj as XMLConvertibleObject;
			
			if(ob != null)
			{
				// Equal SortOrder values give 0, so ties keep no guaranteed order under an
				// unstable sort.
				return this.SortOrder.CompareTo( ob.SortOrder );
			}
			return 0;
		}
	}
}
