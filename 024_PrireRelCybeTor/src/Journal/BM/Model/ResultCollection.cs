/*
 * Holds the results of one intervention, kept sorted by GepjId by the base collection. ItemAdded
 * is raised with that intervention and the new result, and no back link is set on the result.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
	public class ResultCollection : JournalBaseItemCollection
	{
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		public ResultCollection(InterventionItem baseItem) : base(baseItem)
		{
		}

		public event ResultAdded ItemAdded;


		public virtual int Add(ResultItem item)
		{
			return base.Add(item);
		}

		protected override void OnItemAdded(JournalBaseItem item)
		{
			if (ItemAdded != null)
			{
				ItemAdded(this.baseItem as InterventionItem, (ResultItem)item);
			}
		}

		/// <summary>
		/// Count only passes through to the ArrayList count.
		/// </summary>
		public override int Count
		{
			get
			{
				return base.Count;
			}
		}

		public new ResultItem Find(int gepjid)
		{
			return (ResultItem)base.Find(gepjid);
		}

		public new ResultItem this[int idx]
		{
			get
			{
				return (ResultItem)base[idx];
			}
			set
			{
				base[idx] = value;
			}
		}

	}
}
