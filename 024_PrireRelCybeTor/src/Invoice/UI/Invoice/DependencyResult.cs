/*
 * Holds the outcome of checking one dependency rule: the main item, the dependents that broke it,
 * and the message built from them.
 */
using System.Collections;

namespace PrireRel.CybeTor.Invoice.UI.Invoice
{
	public class DependencyResult
	{
		/// <summary>
		/// Stays empty when no dependent failed, and Match still adds it to its results.
		/// </summary>
		private string message = string.Empty;
		public string Message
		{
			get { return message; }
			set { message = value; }
		}


		private string mainItem;
		public string MainItem
		{
			get { return mainItem; }
			set { mainItem = value; }
		}


		private ArrayList errornousDependents = new ArrayList();
		public ArrayList ErrornousDependents
		{
			get { return errornousDependents; }
		}

		private ArrayList items = new ArrayList();
		public ArrayList Items
		{
			get { return items; }
		}

	}
}
